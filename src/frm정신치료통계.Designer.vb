<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm정신치료통계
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
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.dtpSYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.dtpEYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.chkJinchal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprStat = New FarPoint.Win.Spread.FpSpread()
        Me.sprStat_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprStat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprStat_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.Controls.Add(Me.dtpSYmd)
        Me.pnlTop.Controls.Add(Me.LabelX2)
        Me.pnlTop.Controls.Add(Me.dtpEYmd)
        Me.pnlTop.Controls.Add(Me.chkJinchal)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(760, 40)
        Me.pnlTop.Style.BackColor1.Color = System.Drawing.Color.AliceBlue
        Me.pnlTop.Style.BackColor2.Color = System.Drawing.Color.AliceBlue
        Me.pnlTop.TabIndex = 0
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(8, 8)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(60, 23)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "치료기간"
        '
        'dtpSYmd
        '
        Me.dtpSYmd.ButtonDropDown.Visible = True
        Me.dtpSYmd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpSYmd.CustomFormat = "yyyy-MM-dd"
        Me.dtpSYmd.Location = New System.Drawing.Point(70, 8)
        Me.dtpSYmd.Name = "dtpSYmd"
        Me.dtpSYmd.Size = New System.Drawing.Size(110, 23)
        Me.dtpSYmd.TabIndex = 1
        '
        'LabelX2
        '
        Me.LabelX2.Location = New System.Drawing.Point(184, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(16, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "~"
        '
        'dtpEYmd
        '
        Me.dtpEYmd.ButtonDropDown.Visible = True
        Me.dtpEYmd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpEYmd.CustomFormat = "yyyy-MM-dd"
        Me.dtpEYmd.Location = New System.Drawing.Point(202, 8)
        Me.dtpEYmd.Name = "dtpEYmd"
        Me.dtpEYmd.Size = New System.Drawing.Size(110, 23)
        Me.dtpEYmd.TabIndex = 3
        '
        'chkJinchal
        '
        Me.chkJinchal.Location = New System.Drawing.Point(322, 8)
        Me.chkJinchal.Name = "chkJinchal"
        Me.chkJinchal.Size = New System.Drawing.Size(80, 23)
        Me.chkJinchal.TabIndex = 4
        Me.chkJinchal.Text = "치료자별"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(410, 7)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(70, 25)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "조회"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(486, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(70, 25)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "닫기"
        '
        'sprStat
        '
        Me.sprStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprStat.Location = New System.Drawing.Point(0, 40)
        Me.sprStat.Name = "sprStat"
        Me.sprStat.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprStat_Sheet1})
        Me.sprStat.Size = New System.Drawing.Size(760, 420)
        Me.sprStat.TabIndex = 7
        '
        'sprStat_Sheet1
        '
        Me.sprStat_Sheet1.Reset()
        Me.sprStat_Sheet1.SheetName = "통계"
        Me.sprStat_Sheet1.ColumnCount = 3
        Me.sprStat_Sheet1.RowCount = 0
        Me.sprStat_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'frm정신치료통계
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.sprStat)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frm정신치료통계"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "정신치료 통계"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprStat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprStat_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpSYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpEYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents chkJinchal As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprStat As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprStat_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
