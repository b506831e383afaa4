<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPsyList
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
        Me.optAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optSingle = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optGroup = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtCount = New DevComponents.DotNetBar.Controls.TextBoxX()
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
        Me.pnlTop.Controls.Add(Me.optAll)
        Me.pnlTop.Controls.Add(Me.optSingle)
        Me.pnlTop.Controls.Add(Me.optGroup)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.LabelX3)
        Me.pnlTop.Controls.Add(Me.txtCount)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(860, 40)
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
        Me.LabelX1.Text = "치료일자"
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
        'optAll
        '
        Me.optAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optAll.Location = New System.Drawing.Point(322, 8)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(52, 23)
        Me.optAll.TabIndex = 4
        Me.optAll.Text = "전체"
        '
        'optSingle
        '
        Me.optSingle.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optSingle.Location = New System.Drawing.Point(376, 8)
        Me.optSingle.Name = "optSingle"
        Me.optSingle.Size = New System.Drawing.Size(52, 23)
        Me.optSingle.TabIndex = 5
        Me.optSingle.Text = "개인"
        '
        'optGroup
        '
        Me.optGroup.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optGroup.Location = New System.Drawing.Point(430, 8)
        Me.optGroup.Name = "optGroup"
        Me.optGroup.Size = New System.Drawing.Size(52, 23)
        Me.optGroup.TabIndex = 6
        Me.optGroup.Text = "집단"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(490, 7)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(70, 25)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "조회"
        '
        'LabelX3
        '
        Me.LabelX3.Location = New System.Drawing.Point(570, 8)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(30, 23)
        Me.LabelX3.TabIndex = 8
        Me.LabelX3.Text = "건수"
        '
        'txtCount
        '
        Me.txtCount.Location = New System.Drawing.Point(602, 8)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(50, 23)
        Me.txtCount.TabIndex = 9
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(770, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(70, 25)
        Me.btnExit.TabIndex = 10
        Me.btnExit.Text = "닫기"
        '
        'sprList
        '
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Location = New System.Drawing.Point(0, 40)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(860, 520)
        Me.sprList.TabIndex = 11
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ColumnCount = 15
        Me.sprList_Sheet1.RowCount = 0
        Me.sprList_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprList_Sheet1.Columns.Get(0).Tag = "구분"
        Me.sprList_Sheet1.Columns.Get(0).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Label = "일자"
        Me.sprList_Sheet1.Columns.Get(1).Tag = "일자"
        Me.sprList_Sheet1.Columns.Get(1).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Label = "시간"
        Me.sprList_Sheet1.Columns.Get(2).Tag = "시간"
        Me.sprList_Sheet1.Columns.Get(2).Width = 90.0!
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Label = "치료명"
        Me.sprList_Sheet1.Columns.Get(3).Tag = "치료명"
        Me.sprList_Sheet1.Columns.Get(3).Width = 170.0!
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(4).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Label = "수진자/주제"
        Me.sprList_Sheet1.Columns.Get(5).Tag = "수진자"
        Me.sprList_Sheet1.Columns.Get(5).Width = 120.0!
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Label = "성/나이"
        Me.sprList_Sheet1.Columns.Get(6).Tag = "성/나이"
        Me.sprList_Sheet1.Columns.Get(6).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Label = "병실"
        Me.sprList_Sheet1.Columns.Get(7).Tag = "병실"
        Me.sprList_Sheet1.Columns.Get(7).Width = 60.0!
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Label = "인원"
        Me.sprList_Sheet1.Columns.Get(8).Tag = "인원"
        Me.sprList_Sheet1.Columns.Get(8).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Label = "치료자"
        Me.sprList_Sheet1.Columns.Get(9).Tag = "치료자"
        Me.sprList_Sheet1.Columns.Get(9).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Label = "kind"
        Me.sprList_Sheet1.Columns.Get(10).Tag = "kind"
        Me.sprList_Sheet1.Columns.Get(10).Width = 30.0!
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Visible = False
        Me.sprList_Sheet1.Columns.Get(11).Label = "code"
        Me.sprList_Sheet1.Columns.Get(11).Tag = "code"
        Me.sprList_Sheet1.Columns.Get(11).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(11).Locked = True
        Me.sprList_Sheet1.Columns.Get(11).Visible = False
        Me.sprList_Sheet1.Columns.Get(12).Label = "ymd"
        Me.sprList_Sheet1.Columns.Get(12).Tag = "ymd"
        Me.sprList_Sheet1.Columns.Get(12).Width = 60.0!
        Me.sprList_Sheet1.Columns.Get(12).Locked = True
        Me.sprList_Sheet1.Columns.Get(12).Visible = False
        Me.sprList_Sheet1.Columns.Get(13).Label = "weibgu"
        Me.sprList_Sheet1.Columns.Get(13).Tag = "weibgu"
        Me.sprList_Sheet1.Columns.Get(13).Width = 30.0!
        Me.sprList_Sheet1.Columns.Get(13).Locked = True
        Me.sprList_Sheet1.Columns.Get(13).Visible = False
        Me.sprList_Sheet1.Columns.Get(14).Label = "jinchal"
        Me.sprList_Sheet1.Columns.Get(14).Tag = "jinchal"
        Me.sprList_Sheet1.Columns.Get(14).Width = 30.0!
        Me.sprList_Sheet1.Columns.Get(14).Locked = True
        Me.sprList_Sheet1.Columns.Get(14).Visible = False
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        '
        'frmPsyList
        '
        Me.ClientSize = New System.Drawing.Size(860, 560)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmPsyList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "정신치료 기록지 목록"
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
    Friend WithEvents optAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optSingle As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optGroup As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
