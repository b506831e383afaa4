<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPsyBatchSign
    Inherits DevComponents.DotNetBar.OfficeForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnSign = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlSearch = New DevComponents.DotNetBar.PanelEx()
        Me.lblPeriod = New DevComponents.DotNetBar.LabelX()
        Me.dtiStart = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.lblTilde = New DevComponents.DotNetBar.LabelX()
        Me.dtiEnd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.chkSigned = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lstKinds = New System.Windows.Forms.CheckedListBox()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.btnSign)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(980, 44)
        Me.pnlTop.Style.BackColor1.Color = System.Drawing.Color.AliceBlue
        Me.pnlTop.Style.BackColor2.Color = System.Drawing.Color.AliceBlue
        Me.pnlTop.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(300, 28)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "정신과 일괄 서명"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(760, 9)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(66, 26)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "조회"
        '
        'btnSign
        '
        Me.btnSign.Location = New System.Drawing.Point(832, 9)
        Me.btnSign.Name = "btnSign"
        Me.btnSign.Size = New System.Drawing.Size(66, 26)
        Me.btnSign.TabIndex = 2
        Me.btnSign.Text = "서명"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(904, 9)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(66, 26)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "닫기"
        '
        'pnlSearch
        '
        Me.pnlSearch.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSearch.Controls.Add(Me.lblPeriod)
        Me.pnlSearch.Controls.Add(Me.dtiStart)
        Me.pnlSearch.Controls.Add(Me.lblTilde)
        Me.pnlSearch.Controls.Add(Me.dtiEnd)
        Me.pnlSearch.Controls.Add(Me.chkSigned)
        Me.pnlSearch.Controls.Add(Me.lstKinds)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 44)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(980, 96)
        Me.pnlSearch.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnlSearch.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlSearch.TabIndex = 10
        '
        'lblPeriod
        '
        Me.lblPeriod.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPeriod.Location = New System.Drawing.Point(8, 8)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(40, 24)
        Me.lblPeriod.TabIndex = 11
        Me.lblPeriod.Text = "기간"
        '
        'dtiStart
        '
        Me.dtiStart.AllowEmptyState = False
        Me.dtiStart.CustomFormat = "yyyy-MM-dd"
        Me.dtiStart.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtiStart.Location = New System.Drawing.Point(50, 8)
        Me.dtiStart.Name = "dtiStart"
        Me.dtiStart.Size = New System.Drawing.Size(120, 24)
        Me.dtiStart.TabIndex = 12
        '
        'lblTilde
        '
        Me.lblTilde.Location = New System.Drawing.Point(174, 8)
        Me.lblTilde.Name = "lblTilde"
        Me.lblTilde.Size = New System.Drawing.Size(16, 24)
        Me.lblTilde.TabIndex = 13
        Me.lblTilde.Text = "~"
        '
        'dtiEnd
        '
        Me.dtiEnd.AllowEmptyState = False
        Me.dtiEnd.CustomFormat = "yyyy-MM-dd"
        Me.dtiEnd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtiEnd.Location = New System.Drawing.Point(192, 8)
        Me.dtiEnd.Name = "dtiEnd"
        Me.dtiEnd.Size = New System.Drawing.Size(120, 24)
        Me.dtiEnd.TabIndex = 14
        '
        'chkSigned
        '
        Me.chkSigned.Location = New System.Drawing.Point(330, 8)
        Me.chkSigned.Name = "chkSigned"
        Me.chkSigned.Size = New System.Drawing.Size(140, 24)
        Me.chkSigned.TabIndex = 15
        Me.chkSigned.Text = "서명된 자료"
        '
        'lstKinds
        '
        Me.lstKinds.CheckOnClick = True
        Me.lstKinds.ColumnWidth = 190
        Me.lstKinds.Location = New System.Drawing.Point(8, 38)
        Me.lstKinds.MultiColumn = True
        Me.lstKinds.Name = "lstKinds"
        Me.lstKinds.Size = New System.Drawing.Size(964, 52)
        Me.lstKinds.TabIndex = 16
        '
        'sprList
        '
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Location = New System.Drawing.Point(0, 140)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(980, 520)
        Me.sprList.TabIndex = 20
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ColumnCount = 9
        Me.sprList_Sheet1.RowCount = 0
        Me.sprList_Sheet1.Columns.Get(0).Label = "선택"
        Me.sprList_Sheet1.Columns.Get(0).Tag = "선택"
        Me.sprList_Sheet1.Columns.Get(0).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprList_Sheet1.Columns.Get(0).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(1).Label = "일자"
        Me.sprList_Sheet1.Columns.Get(1).Tag = "일자"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Width = 84.0!
        Me.sprList_Sheet1.Columns.Get(2).Label = "시간"
        Me.sprList_Sheet1.Columns.Get(2).Tag = "시간"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Width = 90.0!
        Me.sprList_Sheet1.Columns.Get(3).Label = "종류"
        Me.sprList_Sheet1.Columns.Get(3).Tag = "종류"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Width = 150.0!
        Me.sprList_Sheet1.Columns.Get(4).Label = "환자명"
        Me.sprList_Sheet1.Columns.Get(4).Tag = "환자명"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(5).Label = "차트"
        Me.sprList_Sheet1.Columns.Get(5).Tag = "차트"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(6).Label = "작성자"
        Me.sprList_Sheet1.Columns.Get(6).Tag = "작성자"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(7).Label = "서명일시"
        Me.sprList_Sheet1.Columns.Get(7).Tag = "서명일시"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Width = 130.0!
        Me.sprList_Sheet1.Columns.Get(8).Label = "서명"
        Me.sprList_Sheet1.Columns.Get(8).Tag = "서명"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).CellType = New FarPoint.Win.Spread.CellType.ImageCellType() With {.Style = FarPoint.Win.RenderStyle.StretchAndScale}
        Me.sprList_Sheet1.Columns.Get(8).Width = 120.0!
        Me.sprList_Sheet1.Rows.Default.Height = 36.0!
        '
        'FrmPsyBatchSign
        '
        Me.ClientSize = New System.Drawing.Size(980, 660)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "FrmPsyBatchSign"
        Me.Text = "정신과 일괄 서명"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSign As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlSearch As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblPeriod As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtiStart As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents lblTilde As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtiEnd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents chkSigned As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents lstKinds As System.Windows.Forms.CheckedListBox
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
