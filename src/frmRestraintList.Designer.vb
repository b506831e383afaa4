<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestraintList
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
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.dtpSYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.dtpEYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnRelease = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.Controls.Add(Me.dtpSYmd)
        Me.pnlTop.Controls.Add(Me.LabelX2)
        Me.pnlTop.Controls.Add(Me.dtpEYmd)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.btnRelease)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(800, 40)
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
        Me.LabelX1.Text = "작성일자"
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
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(322, 7)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(70, 25)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "조회"
        '
        'btnRelease
        '
        Me.btnRelease.Location = New System.Drawing.Point(398, 7)
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(70, 25)
        Me.btnRelease.TabIndex = 5
        Me.btnRelease.Text = "일괄해제"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(474, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(70, 25)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "닫기"
        '
        'sprList
        '
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Location = New System.Drawing.Point(0, 40)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(800, 460)
        Me.sprList.TabIndex = 7
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ColumnCount = 14
        Me.sprList_Sheet1.RowCount = 0
        Me.sprList_Sheet1.Columns.Get(0).Label = "C"
        Me.sprList_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprList_Sheet1.Columns.Get(0).Width = 30.0!
        Me.sprList_Sheet1.Columns.Get(0).Locked = False
        Me.sprList_Sheet1.Columns.Get(1).Label = "작성일자"
        Me.sprList_Sheet1.Columns.Get(1).Tag = "작성일자"
        Me.sprList_Sheet1.Columns.Get(1).Width = 110.0!
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(2).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(2).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Label = "수진자"
        Me.sprList_Sheet1.Columns.Get(3).Tag = "수진자"
        Me.sprList_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Label = "성"
        Me.sprList_Sheet1.Columns.Get(4).Tag = "성"
        Me.sprList_Sheet1.Columns.Get(4).Width = 30.0!
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Label = "나이"
        Me.sprList_Sheet1.Columns.Get(5).Tag = "나이"
        Me.sprList_Sheet1.Columns.Get(5).Width = 35.0!
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Label = "병실"
        Me.sprList_Sheet1.Columns.Get(6).Tag = "병실"
        Me.sprList_Sheet1.Columns.Get(6).Width = 60.0!
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Label = "시행일시"
        Me.sprList_Sheet1.Columns.Get(7).Tag = "시행일시"
        Me.sprList_Sheet1.Columns.Get(7).Width = 110.0!
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Label = "해제일시"
        Me.sprList_Sheet1.Columns.Get(8).Tag = "해제일시"
        Me.sprList_Sheet1.Columns.Get(8).Width = 110.0!
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Label = "연장"
        Me.sprList_Sheet1.Columns.Get(9).Tag = "연장"
        Me.sprList_Sheet1.Columns.Get(9).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Label = "유형"
        Me.sprList_Sheet1.Columns.Get(10).Tag = "유형"
        Me.sprList_Sheet1.Columns.Get(10).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Visible = False
        Me.sprList_Sheet1.Columns.Get(11).Label = "진료실"
        Me.sprList_Sheet1.Columns.Get(11).Tag = "진료실"
        Me.sprList_Sheet1.Columns.Get(11).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(11).Locked = True
        Me.sprList_Sheet1.Columns.Get(11).Visible = False
        Me.sprList_Sheet1.Columns.Get(12).Label = "입원일자"
        Me.sprList_Sheet1.Columns.Get(12).Tag = "입원일자"
        Me.sprList_Sheet1.Columns.Get(12).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(12).Locked = True
        Me.sprList_Sheet1.Columns.Get(12).Visible = False
        Me.sprList_Sheet1.Columns.Get(13).Label = "auto"
        Me.sprList_Sheet1.Columns.Get(13).Tag = "auto"
        Me.sprList_Sheet1.Columns.Get(13).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(13).Locked = True
        Me.sprList_Sheet1.Columns.Get(13).Visible = False
        Me.sprList_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        '
        'frmRestraintList
        '
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmRestraintList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "격리강박 기록지 일괄확인"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpSYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpEYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnRelease As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
