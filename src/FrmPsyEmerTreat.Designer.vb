<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPsyEmerTreat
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
        Me.btnNew = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnHistory = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprHistory = New FarPoint.Win.Spread.FpSpread()
        Me.sprHistory_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlMain = New DevComponents.DotNetBar.PanelEx()
        Me.lblPatient = New DevComponents.DotNetBar.LabelX()
        Me.lblPatient2 = New DevComponents.DotNetBar.LabelX()
        Me.lblYmd = New DevComponents.DotNetBar.LabelX()
        Me.dtiYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.lblJindan = New DevComponents.DotNetBar.LabelX()
        Me.btnA1Search = New DevComponents.DotNetBar.ButtonX()
        Me.btnA1Insert = New DevComponents.DotNetBar.ButtonX()
        Me.txtJindan = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblJungsang = New DevComponents.DotNetBar.LabelX()
        Me.btnA2Search = New DevComponents.DotNetBar.ButtonX()
        Me.btnA2Insert = New DevComponents.DotNetBar.ButtonX()
        Me.txtJungsang = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblSayu = New DevComponents.DotNetBar.LabelX()
        Me.btnA3Search = New DevComponents.DotNetBar.ButtonX()
        Me.btnA3Insert = New DevComponents.DotNetBar.ButtonX()
        Me.txtSayu = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblCtime = New DevComponents.DotNetBar.LabelX()
        Me.txtSTime = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblTilde = New DevComponents.DotNetBar.LabelX()
        Me.txtETime = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJisija = New DevComponents.DotNetBar.LabelX()
        Me.txtJisija = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblJisijaName = New DevComponents.DotNetBar.LabelX()
        Me.picJisija = New System.Windows.Forms.PictureBox()
        Me.lblSuhengja = New DevComponents.DotNetBar.LabelX()
        Me.txtSuhengja = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSuhengjaName = New DevComponents.DotNetBar.LabelX()
        Me.picSuhengja = New System.Windows.Forms.PictureBox()
        Me.lblSign = New DevComponents.DotNetBar.LabelX()
        Me.txtSign = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSignName = New DevComponents.DotNetBar.LabelX()
        Me.picSign = New System.Windows.Forms.PictureBox()
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.btnNew)
        Me.pnlTop.Controls.Add(Me.btnSave)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.btnDelete)
        Me.pnlTop.Controls.Add(Me.btnHistory)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1030, 44)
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
        Me.lblTitle.Text = "정신과 응급치료기록지"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(520, 9)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(66, 26)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "조회"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(592, 9)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(66, 26)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "신규"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(664, 9)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(66, 26)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "저장"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(736, 9)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(66, 26)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "출력"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(808, 9)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(66, 26)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "삭제"
        '
        'btnHistory
        '
        Me.btnHistory.Location = New System.Drawing.Point(880, 9)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(66, 26)
        Me.btnHistory.TabIndex = 6
        Me.btnHistory.Text = "이력"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(952, 9)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(66, 26)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "닫기"
        '
        'sprHistory
        '
        Me.sprHistory.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprHistory.Location = New System.Drawing.Point(0, 44)
        Me.sprHistory.Name = "sprHistory"
        Me.sprHistory.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHistory_Sheet1})
        Me.sprHistory.Size = New System.Drawing.Size(300, 716)
        Me.sprHistory.TabIndex = 20
        '
        'sprHistory_Sheet1
        '
        Me.sprHistory_Sheet1.Reset()
        Me.sprHistory_Sheet1.SheetName = "Sheet1"
        Me.sprHistory_Sheet1.ColumnCount = 4
        Me.sprHistory_Sheet1.RowCount = 0
        Me.sprHistory_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprHistory_Sheet1.Columns.Get(0).Label = "일자"
        Me.sprHistory_Sheet1.Columns.Get(0).Tag = "일자"
        Me.sprHistory_Sheet1.Columns.Get(0).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(0).Width = 80.0!
        Me.sprHistory_Sheet1.Columns.Get(1).Label = "진단명"
        Me.sprHistory_Sheet1.Columns.Get(1).Tag = "진단명"
        Me.sprHistory_Sheet1.Columns.Get(1).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(1).Width = 140.0!
        Me.sprHistory_Sheet1.Columns.Get(2).Label = "작성자"
        Me.sprHistory_Sheet1.Columns.Get(2).Tag = "작성자"
        Me.sprHistory_Sheet1.Columns.Get(2).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(2).Width = 60.0!
        Me.sprHistory_Sheet1.Columns.Get(3).Label = "auto"
        Me.sprHistory_Sheet1.Columns.Get(3).Tag = "auto"
        Me.sprHistory_Sheet1.Columns.Get(3).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(3).Visible = False
        '
        'pnlMain
        '
        Me.pnlMain.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMain.Controls.Add(Me.lblPatient)
        Me.pnlMain.Controls.Add(Me.lblPatient2)
        Me.pnlMain.Controls.Add(Me.lblYmd)
        Me.pnlMain.Controls.Add(Me.dtiYmd)
        Me.pnlMain.Controls.Add(Me.lblJindan)
        Me.pnlMain.Controls.Add(Me.btnA1Search)
        Me.pnlMain.Controls.Add(Me.btnA1Insert)
        Me.pnlMain.Controls.Add(Me.txtJindan)
        Me.pnlMain.Controls.Add(Me.lblJungsang)
        Me.pnlMain.Controls.Add(Me.btnA2Search)
        Me.pnlMain.Controls.Add(Me.btnA2Insert)
        Me.pnlMain.Controls.Add(Me.txtJungsang)
        Me.pnlMain.Controls.Add(Me.lblSayu)
        Me.pnlMain.Controls.Add(Me.btnA3Search)
        Me.pnlMain.Controls.Add(Me.btnA3Insert)
        Me.pnlMain.Controls.Add(Me.txtSayu)
        Me.pnlMain.Controls.Add(Me.lblCtime)
        Me.pnlMain.Controls.Add(Me.txtSTime)
        Me.pnlMain.Controls.Add(Me.lblTilde)
        Me.pnlMain.Controls.Add(Me.txtETime)
        Me.pnlMain.Controls.Add(Me.lblJisija)
        Me.pnlMain.Controls.Add(Me.txtJisija)
        Me.pnlMain.Controls.Add(Me.lblJisijaName)
        Me.pnlMain.Controls.Add(Me.picJisija)
        Me.pnlMain.Controls.Add(Me.lblSuhengja)
        Me.pnlMain.Controls.Add(Me.txtSuhengja)
        Me.pnlMain.Controls.Add(Me.lblSuhengjaName)
        Me.pnlMain.Controls.Add(Me.picSuhengja)
        Me.pnlMain.Controls.Add(Me.lblSign)
        Me.pnlMain.Controls.Add(Me.txtSign)
        Me.pnlMain.Controls.Add(Me.lblSignName)
        Me.pnlMain.Controls.Add(Me.picSign)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(300, 44)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(730, 716)
        Me.pnlMain.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnlMain.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlMain.TabIndex = 21
        '
        'lblPatient
        '
        Me.lblPatient.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPatient.Location = New System.Drawing.Point(8, 8)
        Me.lblPatient.Name = "lblPatient"
        Me.lblPatient.Size = New System.Drawing.Size(710, 22)
        Me.lblPatient.TabIndex = 8
        '
        'lblPatient2
        '
        Me.lblPatient2.Location = New System.Drawing.Point(8, 32)
        Me.lblPatient2.Name = "lblPatient2"
        Me.lblPatient2.Size = New System.Drawing.Size(710, 22)
        Me.lblPatient2.TabIndex = 9
        '
        'lblYmd
        '
        Me.lblYmd.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblYmd.Location = New System.Drawing.Point(8, 64)
        Me.lblYmd.Name = "lblYmd"
        Me.lblYmd.Size = New System.Drawing.Size(80, 24)
        Me.lblYmd.TabIndex = 10
        Me.lblYmd.Text = "일자"
        '
        'dtiYmd
        '
        Me.dtiYmd.AllowEmptyState = False
        Me.dtiYmd.CustomFormat = "yyyy-MM-dd"
        Me.dtiYmd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtiYmd.Location = New System.Drawing.Point(90, 64)
        Me.dtiYmd.Name = "dtiYmd"
        Me.dtiYmd.Size = New System.Drawing.Size(130, 24)
        Me.dtiYmd.TabIndex = 11
        '
        'lblJindan
        '
        Me.lblJindan.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblJindan.Location = New System.Drawing.Point(8, 94)
        Me.lblJindan.Name = "lblJindan"
        Me.lblJindan.Size = New System.Drawing.Size(200, 24)
        Me.lblJindan.TabIndex = 12
        Me.lblJindan.Text = "진단명"
        '
        'btnA1Search
        '
        Me.btnA1Search.Location = New System.Drawing.Point(560, 93)
        Me.btnA1Search.Name = "btnA1Search"
        Me.btnA1Search.Size = New System.Drawing.Size(70, 24)
        Me.btnA1Search.TabIndex = 13
        Me.btnA1Search.Tag = "A1"
        Me.btnA1Search.Text = "코드조회"
        '
        'btnA1Insert
        '
        Me.btnA1Insert.Location = New System.Drawing.Point(634, 93)
        Me.btnA1Insert.Name = "btnA1Insert"
        Me.btnA1Insert.Size = New System.Drawing.Size(70, 24)
        Me.btnA1Insert.TabIndex = 14
        Me.btnA1Insert.Tag = "A1"
        Me.btnA1Insert.Text = "코드등록"
        '
        'txtJindan
        '
        Me.txtJindan.Location = New System.Drawing.Point(8, 120)
        Me.txtJindan.Name = "txtJindan"
        Me.txtJindan.Size = New System.Drawing.Size(696, 110)
        Me.txtJindan.TabIndex = 15
        Me.txtJindan.Tag = "A1"
        '
        'lblJungsang
        '
        Me.lblJungsang.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblJungsang.Location = New System.Drawing.Point(8, 236)
        Me.lblJungsang.Name = "lblJungsang"
        Me.lblJungsang.Size = New System.Drawing.Size(200, 24)
        Me.lblJungsang.TabIndex = 16
        Me.lblJungsang.Text = "현증상"
        '
        'btnA2Search
        '
        Me.btnA2Search.Location = New System.Drawing.Point(560, 235)
        Me.btnA2Search.Name = "btnA2Search"
        Me.btnA2Search.Size = New System.Drawing.Size(70, 24)
        Me.btnA2Search.TabIndex = 17
        Me.btnA2Search.Tag = "A2"
        Me.btnA2Search.Text = "코드조회"
        '
        'btnA2Insert
        '
        Me.btnA2Insert.Location = New System.Drawing.Point(634, 235)
        Me.btnA2Insert.Name = "btnA2Insert"
        Me.btnA2Insert.Size = New System.Drawing.Size(70, 24)
        Me.btnA2Insert.TabIndex = 18
        Me.btnA2Insert.Tag = "A2"
        Me.btnA2Insert.Text = "코드등록"
        '
        'txtJungsang
        '
        Me.txtJungsang.Location = New System.Drawing.Point(8, 262)
        Me.txtJungsang.Name = "txtJungsang"
        Me.txtJungsang.Size = New System.Drawing.Size(696, 130)
        Me.txtJungsang.TabIndex = 19
        Me.txtJungsang.Tag = "A2"
        '
        'lblSayu
        '
        Me.lblSayu.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblSayu.Location = New System.Drawing.Point(8, 398)
        Me.lblSayu.Name = "lblSayu"
        Me.lblSayu.Size = New System.Drawing.Size(200, 24)
        Me.lblSayu.TabIndex = 20
        Me.lblSayu.Text = "응급처치사유"
        '
        'btnA3Search
        '
        Me.btnA3Search.Location = New System.Drawing.Point(560, 397)
        Me.btnA3Search.Name = "btnA3Search"
        Me.btnA3Search.Size = New System.Drawing.Size(70, 24)
        Me.btnA3Search.TabIndex = 21
        Me.btnA3Search.Tag = "A3"
        Me.btnA3Search.Text = "코드조회"
        '
        'btnA3Insert
        '
        Me.btnA3Insert.Location = New System.Drawing.Point(634, 397)
        Me.btnA3Insert.Name = "btnA3Insert"
        Me.btnA3Insert.Size = New System.Drawing.Size(70, 24)
        Me.btnA3Insert.TabIndex = 22
        Me.btnA3Insert.Tag = "A3"
        Me.btnA3Insert.Text = "코드등록"
        '
        'txtSayu
        '
        Me.txtSayu.Location = New System.Drawing.Point(8, 424)
        Me.txtSayu.Name = "txtSayu"
        Me.txtSayu.Size = New System.Drawing.Size(696, 130)
        Me.txtSayu.TabIndex = 23
        Me.txtSayu.Tag = "A3"
        '
        'lblCtime
        '
        Me.lblCtime.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblCtime.Location = New System.Drawing.Point(8, 566)
        Me.lblCtime.Name = "lblCtime"
        Me.lblCtime.Size = New System.Drawing.Size(80, 24)
        Me.lblCtime.TabIndex = 24
        Me.lblCtime.Text = "처치시간"
        '
        'txtSTime
        '
        Me.txtSTime.Location = New System.Drawing.Point(90, 566)
        Me.txtSTime.MaxLength = 4
        Me.txtSTime.Name = "txtSTime"
        Me.txtSTime.Size = New System.Drawing.Size(60, 24)
        Me.txtSTime.TabIndex = 25
        '
        'lblTilde
        '
        Me.lblTilde.Location = New System.Drawing.Point(154, 566)
        Me.lblTilde.Name = "lblTilde"
        Me.lblTilde.Size = New System.Drawing.Size(16, 24)
        Me.lblTilde.TabIndex = 26
        Me.lblTilde.Text = "~"
        '
        'txtETime
        '
        Me.txtETime.Location = New System.Drawing.Point(172, 566)
        Me.txtETime.MaxLength = 4
        Me.txtETime.Name = "txtETime"
        Me.txtETime.Size = New System.Drawing.Size(60, 24)
        Me.txtETime.TabIndex = 27
        '
        'lblJisija
        '
        Me.lblJisija.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblJisija.Location = New System.Drawing.Point(8, 600)
        Me.lblJisija.Name = "lblJisija"
        Me.lblJisija.Size = New System.Drawing.Size(66, 24)
        Me.lblJisija.TabIndex = 28
        Me.lblJisija.Text = "지시자"
        '
        'txtJisija
        '
        Me.txtJisija.Location = New System.Drawing.Point(76, 600)
        Me.txtJisija.Name = "txtJisija"
        Me.txtJisija.Size = New System.Drawing.Size(80, 24)
        Me.txtJisija.TabIndex = 29
        '
        'lblJisijaName
        '
        Me.lblJisijaName.Location = New System.Drawing.Point(160, 600)
        Me.lblJisijaName.Name = "lblJisijaName"
        Me.lblJisijaName.Size = New System.Drawing.Size(70, 24)
        Me.lblJisijaName.TabIndex = 30
        '
        'picJisija
        '
        Me.picJisija.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picJisija.Location = New System.Drawing.Point(8, 628)
        Me.picJisija.Name = "picJisija"
        Me.picJisija.Size = New System.Drawing.Size(222, 70)
        Me.picJisija.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picJisija.TabIndex = 31
        Me.picJisija.TabStop = False
        '
        'lblSuhengja
        '
        Me.lblSuhengja.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblSuhengja.Location = New System.Drawing.Point(240, 600)
        Me.lblSuhengja.Name = "lblSuhengja"
        Me.lblSuhengja.Size = New System.Drawing.Size(66, 24)
        Me.lblSuhengja.TabIndex = 32
        Me.lblSuhengja.Text = "수행자"
        '
        'txtSuhengja
        '
        Me.txtSuhengja.Location = New System.Drawing.Point(308, 600)
        Me.txtSuhengja.Name = "txtSuhengja"
        Me.txtSuhengja.Size = New System.Drawing.Size(80, 24)
        Me.txtSuhengja.TabIndex = 33
        '
        'lblSuhengjaName
        '
        Me.lblSuhengjaName.Location = New System.Drawing.Point(392, 600)
        Me.lblSuhengjaName.Name = "lblSuhengjaName"
        Me.lblSuhengjaName.Size = New System.Drawing.Size(70, 24)
        Me.lblSuhengjaName.TabIndex = 34
        '
        'picSuhengja
        '
        Me.picSuhengja.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSuhengja.Location = New System.Drawing.Point(240, 628)
        Me.picSuhengja.Name = "picSuhengja"
        Me.picSuhengja.Size = New System.Drawing.Size(222, 70)
        Me.picSuhengja.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSuhengja.TabIndex = 35
        Me.picSuhengja.TabStop = False
        '
        'lblSign
        '
        Me.lblSign.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblSign.Location = New System.Drawing.Point(472, 600)
        Me.lblSign.Name = "lblSign"
        Me.lblSign.Size = New System.Drawing.Size(66, 24)
        Me.lblSign.TabIndex = 36
        Me.lblSign.Text = "담당의사"
        '
        'txtSign
        '
        Me.txtSign.Location = New System.Drawing.Point(540, 600)
        Me.txtSign.Name = "txtSign"
        Me.txtSign.Size = New System.Drawing.Size(80, 24)
        Me.txtSign.TabIndex = 37
        '
        'lblSignName
        '
        Me.lblSignName.Location = New System.Drawing.Point(624, 600)
        Me.lblSignName.Name = "lblSignName"
        Me.lblSignName.Size = New System.Drawing.Size(70, 24)
        Me.lblSignName.TabIndex = 38
        '
        'picSign
        '
        Me.picSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSign.Location = New System.Drawing.Point(472, 628)
        Me.picSign.Name = "picSign"
        Me.picSign.Size = New System.Drawing.Size(222, 70)
        Me.picSign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSign.TabIndex = 39
        Me.picSign.TabStop = False
        '
        'FrmPsyEmerTreat
        '
        Me.ClientSize = New System.Drawing.Size(1030, 760)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.sprHistory)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "FrmPsyEmerTreat"
        Me.Text = "정신과 응급치료기록지"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnNew As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnHistory As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprHistory As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHistory_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlMain As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblPatient As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblPatient2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYmd As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtiYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents lblJindan As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnA1Search As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnA1Insert As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtJindan As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblJungsang As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnA2Search As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnA2Insert As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtJungsang As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblSayu As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnA3Search As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnA3Insert As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtSayu As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblCtime As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSTime As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblTilde As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtETime As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJisija As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtJisija As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblJisijaName As DevComponents.DotNetBar.LabelX
    Friend WithEvents picJisija As System.Windows.Forms.PictureBox
    Friend WithEvents lblSuhengja As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSuhengja As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSuhengjaName As DevComponents.DotNetBar.LabelX
    Friend WithEvents picSuhengja As System.Windows.Forms.PictureBox
    Friend WithEvents lblSign As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSign As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSignName As DevComponents.DotNetBar.LabelX
    Friend WithEvents picSign As System.Windows.Forms.PictureBox
End Class
