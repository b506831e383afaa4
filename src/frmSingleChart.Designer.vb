<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSingleChart
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.PnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPatient = New DevComponents.DotNetBar.LabelX()
        Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprHistory = New FarPoint.Win.Spread.FpSpread()
        Me.sprHistory_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PnlTop.SuspendLayout()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'PnlTop
        Me.PnlTop.Controls.Add(Me.btnExit)
        Me.PnlTop.Controls.Add(Me.txtCount)
        Me.PnlTop.Controls.Add(Me.LabelX3)
        Me.PnlTop.Controls.Add(Me.btnSearch)
        Me.PnlTop.Controls.Add(Me.dtpEymd)
        Me.PnlTop.Controls.Add(Me.LabelX2)
        Me.PnlTop.Controls.Add(Me.dtpSymd)
        Me.PnlTop.Controls.Add(Me.lblPatient)
        Me.PnlTop.Controls.Add(Me.txtChart)
        Me.PnlTop.Controls.Add(Me.LabelX1)
        Me.PnlTop.Controls.Add(Me.lblTitle)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1000, 66)
        Me.PnlTop.TabIndex = 0
        'lblTitle
        Me.lblTitle.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(8, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(700, 24)
        Me.lblTitle.TabIndex = 0
        'LabelX1
        Me.LabelX1.Location = New System.Drawing.Point(8, 36)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(56, 22)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "차트번호"
        'txtChart
        Me.txtChart.Location = New System.Drawing.Point(66, 36)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.Size = New System.Drawing.Size(80, 22)
        Me.txtChart.TabIndex = 2
        'lblPatient
        Me.lblPatient.Location = New System.Drawing.Point(154, 36)
        Me.lblPatient.Name = "lblPatient"
        Me.lblPatient.Size = New System.Drawing.Size(340, 22)
        Me.lblPatient.TabIndex = 3
        'dtpSymd
        Me.dtpSymd.ButtonDropDown.Visible = True
        Me.dtpSymd.Location = New System.Drawing.Point(500, 36)
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(110, 22)
        Me.dtpSymd.TabIndex = 4
        'LabelX2
        Me.LabelX2.Location = New System.Drawing.Point(612, 36)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(14, 22)
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = "~"
        'dtpEymd
        Me.dtpEymd.ButtonDropDown.Visible = True
        Me.dtpEymd.Location = New System.Drawing.Point(628, 36)
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(110, 22)
        Me.dtpEymd.TabIndex = 6
        'btnSearch
        Me.btnSearch.Location = New System.Drawing.Point(744, 34)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(64, 26)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "조회"
        'LabelX3
        Me.LabelX3.Location = New System.Drawing.Point(814, 36)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(30, 22)
        Me.LabelX3.TabIndex = 8
        Me.LabelX3.Text = "건수"
        'txtCount
        Me.txtCount.Location = New System.Drawing.Point(846, 36)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(50, 22)
        Me.txtCount.TabIndex = 9
        'btnExit
        Me.btnExit.Location = New System.Drawing.Point(916, 34)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 26)
        Me.btnExit.TabIndex = 10
        Me.btnExit.Text = "종료"
        'sprHistory
        Me.sprHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprHistory.Location = New System.Drawing.Point(0, 66)
        Me.sprHistory.Name = "sprHistory"
        Me.sprHistory.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHistory_Sheet1})
        Me.sprHistory.Size = New System.Drawing.Size(1000, 534)
        Me.sprHistory.TabIndex = 1
        'sprHistory_Sheet1
        Me.sprHistory_Sheet1.Reset()
        Me.sprHistory_Sheet1.SheetName = "과거력"
        Me.sprHistory_Sheet1.ColumnCount = 6
        Me.sprHistory_Sheet1.RowCount = 0
        Me.sprHistory_Sheet1.Columns.Get(0).Label = "날짜"
        Me.sprHistory_Sheet1.Columns.Get(0).Width = 84.0!
        Me.sprHistory_Sheet1.Columns.Get(1).Label = "시간"
        Me.sprHistory_Sheet1.Columns.Get(1).Width = 90.0!
        Me.sprHistory_Sheet1.Columns.Get(2).Label = "구분"
        Me.sprHistory_Sheet1.Columns.Get(2).Width = 190.0!
        Me.sprHistory_Sheet1.Columns.Get(3).Label = "주치의"
        Me.sprHistory_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprHistory_Sheet1.Columns.Get(4).Label = "형태"
        Me.sprHistory_Sheet1.Columns.Get(4).Width = 40.0!
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprHistory_Sheet1.Columns.Get(5).CellType = TextCellType1
        Me.sprHistory_Sheet1.Columns.Get(5).Label = "내용"
        Me.sprHistory_Sheet1.Columns.Get(5).Width = 480.0!
        Me.sprHistory_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        'frmSingleChart
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.sprHistory)
        Me.Controls.Add(Me.PnlTop)
        Me.Name = "frmSingleChart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "정신치료 과거력"
        Me.PnlTop.ResumeLayout(False)
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblPatient As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprHistory As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHistory_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
