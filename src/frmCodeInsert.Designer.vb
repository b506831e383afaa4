<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCodeInsert
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCodeInsert))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnDel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.txtCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lblGubun = New DevComponents.DotNetBar.LabelX()
        Me.cmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btnJo = New DevComponents.DotNetBar.ButtonX()
        Me.txtJo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.PanelEx1.SuspendLayout
        Me.SuspendLayout
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btnCancel)
        Me.PanelEx1.Controls.Add(Me.btnDel)
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.btnSave)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(386, 37)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 327
        Me.PanelEx1.Tag = "-a"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnCancel.Font = New System.Drawing.Font("돋움", 9!)
        Me.btnCancel.Location = New System.Drawing.Point(258, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.btnCancel.Size = New System.Drawing.Size(60, 29)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF01E)
        Me.btnCancel.SymbolSize = 15!
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Tag = "-a"
        Me.btnCancel.Text = "취소(&C)"
        '
        'btnDel
        '
        Me.btnDel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnDel.Font = New System.Drawing.Font("돋움", 9!)
        Me.btnDel.Location = New System.Drawing.Point(194, 4)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.btnDel.Size = New System.Drawing.Size(60, 29)
        Me.btnDel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDel.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF014)
        Me.btnDel.SymbolSize = 15!
        Me.btnDel.TabIndex = 18
        Me.btnDel.Tag = "-a"
        Me.btnDel.Text = "삭제(&D)"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnExit.Font = New System.Drawing.Font("돋움", 9!)
        Me.btnExit.Location = New System.Drawing.Point(322, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.btnExit.Size = New System.Drawing.Size(60, 29)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15!
        Me.btnExit.TabIndex = 20
        Me.btnExit.Tag = "-a"
        Me.btnExit.Text = "종료(&X)"
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSave.Font = New System.Drawing.Font("돋움", 9!)
        Me.btnSave.Location = New System.Drawing.Point(130, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(5)
        Me.btnSave.Size = New System.Drawing.Size(60, 29)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0C7)
        Me.btnSave.SymbolSize = 15!
        Me.btnSave.TabIndex = 17
        Me.btnSave.Tag = "-a"
        Me.btnSave.Text = "저장(&S)"
        '
        'txtCode
        '
        Me.txtCode.Border.Class = "TextBoxBorder"
        Me.txtCode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCode.DisabledBackColor = System.Drawing.Color.White
        Me.txtCode.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129,Byte))
        Me.txtCode.Location = New System.Drawing.Point(89, 70)
        Me.txtCode.MaxLength = 10
        Me.txtCode.Name = "txtCode"
        Me.txtCode.PreventEnterBeep = true
        Me.txtCode.Size = New System.Drawing.Size(127, 22)
        Me.txtCode.TabIndex = 332
        Me.txtCode.Tag = ""
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(12, 71)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(74, 22)
        Me.LabelX1.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10!
        Me.LabelX1.TabIndex = 329
        Me.LabelX1.Tag = "-h-t"
        Me.LabelX1.Text = "코     드"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblGubun
        '
        Me.lblGubun.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.lblGubun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGubun.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblGubun.ForeColor = System.Drawing.Color.Black
        Me.lblGubun.Location = New System.Drawing.Point(12, 43)
        Me.lblGubun.Name = "lblGubun"
        Me.lblGubun.Size = New System.Drawing.Size(74, 22)
        Me.lblGubun.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.lblGubun.SymbolSize = 10!
        Me.lblGubun.TabIndex = 328
        Me.lblGubun.Tag = "-h-t"
        Me.lblGubun.Text = "구    분"
        Me.lblGubun.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbGubun
        '
        Me.cmbGubun.DisplayMember = "Text"
        Me.cmbGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGubun.FormattingEnabled = true
        Me.cmbGubun.ItemHeight = 15
        Me.cmbGubun.Location = New System.Drawing.Point(90, 42)
        Me.cmbGubun.Name = "cmbGubun"
        Me.cmbGubun.Size = New System.Drawing.Size(183, 21)
        Me.cmbGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbGubun.TabIndex = 331
        '
        'btnJo
        '
        Me.btnJo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnJo.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnJo.Location = New System.Drawing.Point(220, 69)
        Me.btnJo.Name = "btnJo"
        Me.btnJo.Size = New System.Drawing.Size(53, 22)
        Me.btnJo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnJo.TabIndex = 332
        Me.btnJo.Text = "조회"
        '
        'txtJo
        '
        '
        '
        '
        Me.txtJo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtJo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJo.Location = New System.Drawing.Point(8, 102)
        Me.txtJo.Name = "txtJo"
        Me.txtJo.Rtf = "{\rtf1\ansi\ansicpg949\deff0\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\fcharset12"& _ 
    "9 \'b1\'bc\'b8\'b2;}}"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"\viewkind4\uc1\pard\lang1042\f0\fs18\par"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"}"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtJo.Size = New System.Drawing.Size(373, 163)
        Me.txtJo.TabIndex = 333
        '
        'frmCodeInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 272)
        Me.Controls.Add(Me.txtJo)
        Me.Controls.Add(Me.btnJo)
        Me.Controls.Add(Me.cmbGubun)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.lblGubun)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = true
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmCodeInsert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "서식코드등록"
        Me.PanelEx1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtCode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblGubun As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents btnJo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtJo As DevComponents.DotNetBar.Controls.RichTextBoxEx
End Class
