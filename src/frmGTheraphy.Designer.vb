Partial Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGTheraphy))
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.PnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.btnGroup = New DevComponents.DotNetBar.ButtonX()
        Me.btnsubCode = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSubGroup = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnJyAutoSave = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPatientSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnTempSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btnHistory = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHistoryPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDel = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnPreview = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPrinterSet = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnBatchSign = New DevExpress.XtraEditors.SimpleButton()
        Me.sprTarget = New FarPoint.Win.Spread.FpSpread()
        Me.sprTarget_전체 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.tabList = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_전체 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_진료 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbWard = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSGroup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSWard = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtSeek = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprHis = New FarPoint.Win.Spread.FpSpread()
        Me.sprHis_과거력조회 = New FarPoint.Win.Spread.SheetView()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.lblPList = New System.Windows.Forms.Label()
        Me.cmbPList = New System.Windows.Forms.ComboBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chk전문치료여부 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtCount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dtpYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.cmbSort = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkNotDuplicate = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlChart = New System.Windows.Forms.Panel()
        Me.btnSContentSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnSContent = New DevComponents.DotNetBar.ButtonX()
        Me.btnSelect = New DevComponents.DotNetBar.ButtonX()
        Me.btnAdd = New DevComponents.DotNetBar.ButtonX()
        Me.btnChartHis = New DevComponents.DotNetBar.ButtonX()
        Me.txtSContent = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.txtSexAge = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.pnlBody = New System.Windows.Forms.Panel()
        Me.btnContentSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnContent = New DevComponents.DotNetBar.ButtonX()
        Me.btnPlaceSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnPlace = New DevComponents.DotNetBar.ButtonX()
        Me.btnThemeSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnTheme = New DevComponents.DotNetBar.ButtonX()
        Me.cmbGroup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.OptGroup2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optGroup1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtContent = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.txtPlace = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.txtTheme = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblProgTitle = New DevComponents.DotNetBar.LabelX()
        Me.txtProgram = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txtHost = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.cmbJinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.dtpEtime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpStime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.ctmsList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.전체추가 = New System.Windows.Forms.ToolStripMenuItem()
        Me.선택추가 = New System.Windows.Forms.ToolStripMenuItem()
        Me.과거력보기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctmsTarget = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.전체삭제 = New System.Windows.Forms.ToolStripMenuItem()
        Me.선택삭제 = New System.Windows.Forms.ToolStripMenuItem()
        Me.과거력보기Tar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctmsHistory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.엑셀저장 = New System.Windows.Forms.ToolStripMenuItem()
        Me.열위치변경 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlTitle.SuspendLayout()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sprTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTarget_전체, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_전체, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_진료, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.sprHis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHis_과거력조회, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChart.SuspendLayout()
        Me.pnlBody.SuspendLayout()
        CType(Me.dtpEtime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpStime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmsList.SuspendLayout()
        Me.ctmsTarget.SuspendLayout()
        Me.ctmsHistory.SuspendLayout()
        Me.SuspendLayout()
        'PnlTitle
        Me.PnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.PnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PnlTitle.Controls.Add(Me.btnGroup)
        Me.PnlTitle.Controls.Add(Me.btnPatientSearch)
        Me.PnlTitle.Controls.Add(Me.btnTempSave)
        Me.PnlTitle.Controls.Add(Me.btnSave)
        Me.PnlTitle.Controls.Add(Me.MenuBar)
        Me.PnlTitle.Controls.Add(Me.btnDel)
        Me.PnlTitle.Controls.Add(Me.btnCancel)
        Me.PnlTitle.Controls.Add(Me.btnPrint)
        Me.PnlTitle.Controls.Add(Me.btnPrinterSet)
        Me.PnlTitle.Controls.Add(Me.btnExit)
        Me.PnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.PnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.PnlTitle.Name = "PnlTitle"
        Me.PnlTitle.Size = New System.Drawing.Size(1264, 37)
        Me.PnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PnlTitle.Style.Font = New System.Drawing.Font("맑은 고딕", 15.0!, System.Drawing.FontStyle.Bold)
        Me.PnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PnlTitle.Style.GradientAngle = 90
        Me.PnlTitle.TabIndex = 54
        Me.PnlTitle.Text = "집단 정신치료 기록지"
        'btnGroup
        Me.btnGroup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGroup.AutoExpandOnClick = True
        Me.btnGroup.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGroup.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnGroup.CustomColorName = "MyColors1"
        Me.btnGroup.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnGroup.EnableMarkup = False
        Me.btnGroup.Location = New System.Drawing.Point(558, 0)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.Size = New System.Drawing.Size(106, 37)
        Me.btnGroup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnGroup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnsubCode, Me.btnSubGroup, Me.BtnJyAutoSave})
        Me.btnGroup.Symbol = Global.Microsoft.VisualBasic.ChrW(61451)
        Me.btnGroup.SymbolSize = 13.0!
        Me.btnGroup.TabIndex = 233
        Me.btnGroup.Text = "기초자료"
        Me.btnGroup.TextColor = System.Drawing.Color.Black
        'btnsubCode
        Me.btnsubCode.GlobalItem = False
        Me.btnsubCode.Name = "btnsubCode"
        Me.btnsubCode.Text = "코드등록"
        'btnSubGroup
        Me.btnSubGroup.GlobalItem = False
        Me.btnSubGroup.Name = "btnSubGroup"
        Me.btnSubGroup.Text = "입원환자그룹등록"
        'BtnJyAutoSave
        Me.BtnJyAutoSave.GlobalItem = False
        Me.BtnJyAutoSave.Name = "BtnJyAutoSave"
        Me.BtnJyAutoSave.Text = "JY일괄DC"
        'btnPatientSearch
        Me.btnPatientSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPatientSearch.BackColor = System.Drawing.Color.Transparent
        Me.btnPatientSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPatientSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnPatientSearch.CustomColorName = "MyColors1"
        Me.btnPatientSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPatientSearch.EnableMarkup = False
        Me.btnPatientSearch.Location = New System.Drawing.Point(664, 0)
        Me.btnPatientSearch.Name = "btnPatientSearch"
        Me.btnPatientSearch.Size = New System.Drawing.Size(95, 37)
        Me.btnPatientSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPatientSearch.SubItemsExpandWidth = 0
        Me.btnPatientSearch.Symbol = Global.Microsoft.VisualBasic.ChrW(61447)
        Me.btnPatientSearch.SymbolSize = 13.0!
        Me.btnPatientSearch.TabIndex = 232
        Me.btnPatientSearch.Text = "환자별조회"
        Me.btnPatientSearch.TextColor = System.Drawing.Color.Black
        'btnTempSave
        Me.btnTempSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnTempSave.BackColor = System.Drawing.Color.Transparent
        Me.btnTempSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTempSave.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btnTempSave.CustomColorName = "MyColors1"
        Me.btnTempSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTempSave.EnableMarkup = False
        Me.btnTempSave.Location = New System.Drawing.Point(759, 0)
        Me.btnTempSave.Name = "btnTempSave"
        Me.btnTempSave.Size = New System.Drawing.Size(85, 37)
        Me.btnTempSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnTempSave.SubItemsExpandWidth = 0
        Me.btnTempSave.Symbol = Global.Microsoft.VisualBasic.ChrW(61639)
        Me.btnTempSave.SymbolColor = System.Drawing.Color.DarkOrchid
        Me.btnTempSave.SymbolSize = 13.0!
        Me.btnTempSave.TabIndex = 231
        Me.btnTempSave.Tag = "1"
        Me.btnTempSave.Text = "임시저장"
        Me.btnTempSave.TextColor = System.Drawing.Color.Black
        'btnSave
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnSave.CustomColorName = "MyColors1"
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSave.EnableMarkup = False
        Me.btnSave.Location = New System.Drawing.Point(844, 0)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 37)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.SubItemsExpandWidth = 0
        Me.btnSave.Symbol = Global.Microsoft.VisualBasic.ChrW(61639)
        Me.btnSave.SymbolColor = System.Drawing.Color.Blue
        Me.btnSave.SymbolSize = 13.0!
        Me.btnSave.TabIndex = 227
        Me.btnSave.Tag = "0"
        Me.btnSave.Text = "저장"
        Me.btnSave.TextColor = System.Drawing.Color.Black
        'MenuBar
        Me.MenuBar.AntiAlias = True
        Me.MenuBar.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.MenuBar.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.MenuBar.IsMaximized = False
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnHistory})
        Me.MenuBar.Location = New System.Drawing.Point(279, 7)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(273, 27)
        Me.MenuBar.Stretch = True
        Me.MenuBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.MenuBar.TabIndex = 230
        Me.MenuBar.TabStop = False
        Me.MenuBar.Text = "ContextMenuBar1"
        'btnHistory
        Me.btnHistory.AutoExpandOnClick = True
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnHistoryPrint})
        Me.btnHistory.Text = "과거력메뉴"
        'btnHistoryPrint
        Me.btnHistoryPrint.Name = "btnHistoryPrint"
        Me.btnHistoryPrint.Text = "출력"
        'btnDel
        Me.btnDel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDel.BackColor = System.Drawing.Color.Transparent
        Me.btnDel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnDel.CustomColorName = "MyColors1"
        Me.btnDel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDel.EnableMarkup = False
        Me.btnDel.Location = New System.Drawing.Point(914, 0)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(70, 37)
        Me.btnDel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDel.SubItemsExpandWidth = 0
        Me.btnDel.Symbol = Global.Microsoft.VisualBasic.ChrW(61460)
        Me.btnDel.SymbolSize = 13.0!
        Me.btnDel.TabIndex = 226
        Me.btnDel.Text = "삭제"
        Me.btnDel.TextColor = System.Drawing.Color.Black
        'btnCancel
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnCancel.CustomColorName = "MyColors1"
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.EnableMarkup = False
        Me.btnCancel.Location = New System.Drawing.Point(984, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 37)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.SubItemsExpandWidth = 0
        Me.btnCancel.Symbol = Global.Microsoft.VisualBasic.ChrW(61470)
        Me.btnCancel.SymbolSize = 13.0!
        Me.btnCancel.TabIndex = 225
        Me.btnCancel.Text = "취소"
        Me.btnCancel.TextColor = System.Drawing.Color.Black
        'btnPrint
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnPrint.CustomColorName = "MyColors1"
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrint.EnableMarkup = False
        Me.btnPrint.Location = New System.Drawing.Point(1054, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(70, 37)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPreview})
        Me.btnPrint.Symbol = Global.Microsoft.VisualBasic.ChrW(61487)
        Me.btnPrint.SymbolSize = 13.0!
        Me.btnPrint.TabIndex = 224
        Me.btnPrint.Text = "출력"
        Me.btnPrint.TextColor = System.Drawing.Color.Black
        'btnPreview
        Me.btnPreview.GlobalItem = False
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Text = "미리보기"
        'btnPrinterSet
        Me.btnPrinterSet.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrinterSet.BackColor = System.Drawing.Color.Transparent
        Me.btnPrinterSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPrinterSet.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnPrinterSet.CustomColorName = "MyColors1"
        Me.btnPrinterSet.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrinterSet.EnableMarkup = False
        Me.btnPrinterSet.Location = New System.Drawing.Point(1124, 0)
        Me.btnPrinterSet.Name = "btnPrinterSet"
        Me.btnPrinterSet.Size = New System.Drawing.Size(70, 37)
        Me.btnPrinterSet.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrinterSet.SubItemsExpandWidth = 0
        Me.btnPrinterSet.Symbol = Global.Microsoft.VisualBasic.ChrW(61459)
        Me.btnPrinterSet.SymbolSize = 13.0!
        Me.btnPrinterSet.TabIndex = 223
        Me.btnPrinterSet.Text = "프린터설정"
        Me.btnPrinterSet.TextColor = System.Drawing.Color.Black
        Me.btnPrinterSet.Visible = False
        'btnExit
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnExit.CustomColorName = "MyColors1"
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.EnableMarkup = False
        Me.btnExit.Location = New System.Drawing.Point(1194, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(70, 37)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.SubItemsExpandWidth = 0
        Me.btnExit.Symbol = Global.Microsoft.VisualBasic.ChrW(61457)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 13.0!
        Me.btnExit.TabIndex = 222
        Me.btnExit.Text = "종료"
        Me.btnExit.TextColor = System.Drawing.Color.Black
        'pnlLeft
        Me.pnlLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLeft.Controls.Add(Me.Panel3)
        Me.pnlLeft.Controls.Add(Me.Splitter1)
        Me.pnlLeft.Controls.Add(Me.tabList)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 37)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(527, 824)
        Me.pnlLeft.TabIndex = 55
        'Panel3
        Me.Panel3.Controls.Add(Me.btnBatchSign)
        Me.Panel3.Controls.Add(Me.sprTarget)
        Me.Panel3.Controls.Add(Me.LabelX4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 363)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(525, 459)
        Me.Panel3.TabIndex = 6
        'btnBatchSign
        Me.btnBatchSign.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBatchSign.Location = New System.Drawing.Point(447, 0)
        Me.btnBatchSign.Name = "btnBatchSign"
        Me.btnBatchSign.Size = New System.Drawing.Size(75, 20)
        Me.btnBatchSign.TabIndex = 59
        Me.btnBatchSign.Text = "일괄서명"
        Me.btnBatchSign.Visible = False
        'sprTarget
        Me.sprTarget.AccessibleDescription = "sprTarget, 전체, Row 0, Column 0, "
        Me.sprTarget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprTarget.Dock = System.Windows.Forms.DockStyle.Fill
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprTarget.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprTarget.HorizontalScrollBar.Name = ""
        Me.sprTarget.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprTarget.Location = New System.Drawing.Point(0, 22)
        Me.sprTarget.Name = "sprTarget"
        Me.sprTarget.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTarget_전체})
        Me.sprTarget.Size = New System.Drawing.Size(525, 437)
        Me.sprTarget.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprTarget.TabIndex = 58
        Me.sprTarget.TabStripInsertTab = False
        Me.sprTarget.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprTarget.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprTarget.VerticalScrollBar.Name = ""
        Me.sprTarget.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprTarget_전체.Reset()
        Me.sprTarget_전체.SheetName = "전체"
        Me.sprTarget_전체.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTarget_전체.ColumnCount = 17
        Me.sprTarget_전체.RowCount = 1
        Me.sprTarget_전체.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprTarget_전체.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTarget_전체.ColumnFooter.DefaultStyle.Locked = False
        Me.sprTarget_전체.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprTarget_전체.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTarget_전체.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTarget_전체.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprTarget_전체.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprTarget_전체.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTarget_전체.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 2).Value = "내용"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 3).Value = "차트번호"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 4).Value = "입원일자"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 5).Value = "성"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 6).Value = "나이"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 7).Value = "병실"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 8).Value = "코드"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 9).Value = "명칭"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 10).Value = "JyAuto"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 11).Value = "RTF"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 12).Value = "Auto"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 13).Value = "pgAuto"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 14).Value = "사업"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 15).Value = "Dup"
        Me.sprTarget_전체.ColumnHeader.Cells.Get(0, 16).Value = "nsAuto"
        Me.sprTarget_전체.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTarget_전체.ColumnHeader.DefaultStyle.Locked = False
        Me.sprTarget_전체.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprTarget_전체.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTarget_전체.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprTarget_전체.Columns.Get(0).Label = "C"
        Me.sprTarget_전체.Columns.Get(0).Locked = True
        Me.sprTarget_전체.Columns.Get(0).Tag = "C"
        Me.sprTarget_전체.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(0).Width = 19.0!
        Me.sprTarget_전체.Columns.Get(1).CellType = TextCellType1
        Me.sprTarget_전체.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprTarget_전체.Columns.Get(1).Label = "수진자명"
        Me.sprTarget_전체.Columns.Get(1).Locked = True
        Me.sprTarget_전체.Columns.Get(1).Tag = "수진자명"
        Me.sprTarget_전체.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprTarget_전체.Columns.Get(1).Width = 79.0!
        TextCellType2.MaxLength = 3000
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprTarget_전체.Columns.Get(2).CellType = TextCellType2
        Me.sprTarget_전체.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(2).ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.sprTarget_전체.Columns.Get(2).Label = "내용"
        Me.sprTarget_전체.Columns.Get(2).Locked = False
        Me.sprTarget_전체.Columns.Get(2).Tag = "내용"
        Me.sprTarget_전체.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprTarget_전체.Columns.Get(2).Width = 312.0!
        Me.sprTarget_전체.Columns.Get(3).CellType = TextCellType3
        Me.sprTarget_전체.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprTarget_전체.Columns.Get(3).Label = "차트번호"
        Me.sprTarget_전체.Columns.Get(3).Locked = True
        Me.sprTarget_전체.Columns.Get(3).Tag = "차트번호"
        Me.sprTarget_전체.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(4).CellType = TextCellType4
        Me.sprTarget_전체.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprTarget_전체.Columns.Get(4).Label = "입원일자"
        Me.sprTarget_전체.Columns.Get(4).Locked = True
        Me.sprTarget_전체.Columns.Get(4).Tag = "입원일자"
        Me.sprTarget_전체.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(4).Width = 65.0!
        Me.sprTarget_전체.Columns.Get(5).CellType = TextCellType5
        Me.sprTarget_전체.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprTarget_전체.Columns.Get(5).Label = "성"
        Me.sprTarget_전체.Columns.Get(5).Locked = True
        Me.sprTarget_전체.Columns.Get(5).Tag = "성"
        Me.sprTarget_전체.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(5).Width = 30.0!
        Me.sprTarget_전체.Columns.Get(6).CellType = TextCellType6
        Me.sprTarget_전체.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(6).Label = "나이"
        Me.sprTarget_전체.Columns.Get(6).Locked = True
        Me.sprTarget_전체.Columns.Get(6).Tag = "나이"
        Me.sprTarget_전체.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(6).Width = 30.0!
        Me.sprTarget_전체.Columns.Get(7).CellType = TextCellType7
        Me.sprTarget_전체.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprTarget_전체.Columns.Get(7).Label = "병실"
        Me.sprTarget_전체.Columns.Get(7).Locked = True
        Me.sprTarget_전체.Columns.Get(7).Tag = "병실"
        Me.sprTarget_전체.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(7).Width = 104.0!
        Me.sprTarget_전체.Columns.Get(8).CellType = TextCellType8
        Me.sprTarget_전체.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(8).Label = "코드"
        Me.sprTarget_전체.Columns.Get(8).Locked = True
        Me.sprTarget_전체.Columns.Get(8).Tag = "코드"
        Me.sprTarget_전체.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(9).CellType = TextCellType9
        Me.sprTarget_전체.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(9).Label = "명칭"
        Me.sprTarget_전체.Columns.Get(9).Locked = True
        Me.sprTarget_전체.Columns.Get(9).Tag = "명칭"
        Me.sprTarget_전체.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(9).Width = 184.0!
        Me.sprTarget_전체.Columns.Get(10).CellType = TextCellType10
        Me.sprTarget_전체.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(10).Label = "JyAuto"
        Me.sprTarget_전체.Columns.Get(10).Locked = True
        Me.sprTarget_전체.Columns.Get(10).Tag = "jyauto"
        Me.sprTarget_전체.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(11).CellType = TextCellType11
        Me.sprTarget_전체.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(11).Label = "RTF"
        Me.sprTarget_전체.Columns.Get(11).Locked = True
        Me.sprTarget_전체.Columns.Get(11).Tag = "rtf"
        Me.sprTarget_전체.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(11).Width = 193.0!
        Me.sprTarget_전체.Columns.Get(12).CellType = TextCellType12
        Me.sprTarget_전체.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(12).Label = "Auto"
        Me.sprTarget_전체.Columns.Get(12).Locked = True
        Me.sprTarget_전체.Columns.Get(12).Tag = "Auto"
        Me.sprTarget_전체.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(13).CellType = TextCellType13
        Me.sprTarget_전체.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(13).Label = "pgAuto"
        Me.sprTarget_전체.Columns.Get(13).Locked = True
        Me.sprTarget_전체.Columns.Get(13).Tag = "pgAuto"
        Me.sprTarget_전체.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(14).CellType = TextCellType14
        Me.sprTarget_전체.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(14).Label = "사업"
        Me.sprTarget_전체.Columns.Get(14).Locked = True
        Me.sprTarget_전체.Columns.Get(14).Tag = "사업"
        Me.sprTarget_전체.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(15).CellType = TextCellType15
        Me.sprTarget_전체.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(15).Label = "Dup"
        Me.sprTarget_전체.Columns.Get(15).Locked = True
        Me.sprTarget_전체.Columns.Get(15).Tag = "dup"
        Me.sprTarget_전체.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.Columns.Get(16).CellType = TextCellType16
        Me.sprTarget_전체.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTarget_전체.Columns.Get(16).Label = "nsAuto"
        Me.sprTarget_전체.Columns.Get(16).Locked = True
        Me.sprTarget_전체.Columns.Get(16).Tag = "nsauto"
        Me.sprTarget_전체.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprTarget_전체.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.DefaultStyle.Locked = False
        Me.sprTarget_전체.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprTarget_전체.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTarget_전체.FilterBar.DefaultStyle.Locked = False
        Me.sprTarget_전체.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprTarget_전체.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTarget_전체.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTarget_전체.FilterBarHeaderStyle.Locked = False
        Me.sprTarget_전체.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprTarget_전체.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTarget_전체.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.RowHeader.Columns.Default.Resizable = False
        Me.sprTarget_전체.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTarget_전체.RowHeader.DefaultStyle.Locked = False
        Me.sprTarget_전체.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprTarget_전체.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTarget_전체.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprTarget_전체.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTarget_전체.SheetCornerStyle.Locked = False
        Me.sprTarget_전체.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprTarget_전체.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTarget_전체.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprTarget_전체.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'LabelX4
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX4.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX4.ForeColor = System.Drawing.Color.Maroon
        Me.LabelX4.Location = New System.Drawing.Point(0, 0)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(525, 22)
        Me.LabelX4.TabIndex = 0
        Me.LabelX4.Text = "대상환자"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Far
        'Splitter1
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 361)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(525, 2)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        'tabList
        Me.tabList.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.tabList.CanReorderTabs = True
        Me.tabList.ColorScheme.TabBackground = System.Drawing.Color.Transparent
        Me.tabList.ColorScheme.TabBackground2 = System.Drawing.Color.Transparent
        Me.tabList.ColorScheme.TabItemBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(249, Byte), Integer)), 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(248, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(245, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer)), 1.0!)})
        Me.tabList.ColorScheme.TabItemHotBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(235, Byte), Integer)), 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(168, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(89, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(141, Byte), Integer)), 1.0!)})
        Me.tabList.ColorScheme.TabItemSelectedBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.White, 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 1.0!)})
        Me.tabList.Controls.Add(Me.TabControlPanel1)
        Me.tabList.Controls.Add(Me.TabControlPanel2)
        Me.tabList.Controls.Add(Me.lblPList)
        Me.tabList.Controls.Add(Me.cmbPList)
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabList.Location = New System.Drawing.Point(0, 0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabList.SelectedTabIndex = 0
        Me.tabList.Size = New System.Drawing.Size(525, 361)
        Me.tabList.Style = DevComponents.DotNetBar.eTabStripStyle.Office2010Backstage
        Me.tabList.TabIndex = 0
        Me.tabList.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tabList.Tabs.Add(Me.TabItem1)
        Me.tabList.Tabs.Add(Me.TabItem2)
        Me.tabList.Text = "TabControl1"
        'TabControlPanel1
        Me.TabControlPanel1.Controls.Add(Me.sprList)
        Me.TabControlPanel1.Controls.Add(Me.Panel2)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(525, 336)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        'sprList
        Me.sprList.AccessibleDescription = "sprList, 진료, Row 0, Column 0, "
        Me.sprList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprList.Location = New System.Drawing.Point(1, 29)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_전체, Me.sprList_진료})
        Me.sprList.Size = New System.Drawing.Size(523, 306)
        Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprList.TabIndex = 48
        Me.sprList.TabStripInsertTab = False
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprList_전체.Reset()
        Me.sprList_전체.SheetName = "진료"
        Me.sprList_전체.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_전체.ColumnCount = 11
        Me.sprList_전체.RowCount = 1
        Me.sprList_전체.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_전체.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_전체.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_전체.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprList_전체.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_전체.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_전체.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_전체.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprList_전체.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_전체.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 1).Value = "환자성명"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 2).Value = "성"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 3).Value = "나이"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 4).Value = "차트번호"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 5).Value = "유형"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 6).Value = "병실"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 7).Value = "그룹"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 8).Value = "입원일자"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 9).Value = "사업"
        Me.sprList_전체.ColumnHeader.Cells.Get(0, 10).Value = "진찰"
        Me.sprList_전체.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_전체.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_전체.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprList_전체.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_전체.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprList_전체.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(0).Label = "C"
        Me.sprList_전체.Columns.Get(0).Tag = "C"
        Me.sprList_전체.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(0).Width = 19.0!
        Me.sprList_전체.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_전체.Columns.Get(1).Label = "환자성명"
        Me.sprList_전체.Columns.Get(1).Locked = True
        Me.sprList_전체.Columns.Get(1).Tag = "환자성명"
        Me.sprList_전체.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(1).Width = 80.0!
        Me.sprList_전체.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(2).Label = "성"
        Me.sprList_전체.Columns.Get(2).Locked = True
        Me.sprList_전체.Columns.Get(2).Tag = "성"
        Me.sprList_전체.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(2).Width = 30.0!
        Me.sprList_전체.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(3).Label = "나이"
        Me.sprList_전체.Columns.Get(3).Locked = True
        Me.sprList_전체.Columns.Get(3).Tag = "나이"
        Me.sprList_전체.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(3).Width = 40.0!
        Me.sprList_전체.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(4).Label = "차트번호"
        Me.sprList_전체.Columns.Get(4).Locked = True
        Me.sprList_전체.Columns.Get(4).Tag = "차트번호"
        Me.sprList_전체.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(4).Width = 70.0!
        Me.sprList_전체.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(5).Label = "유형"
        Me.sprList_전체.Columns.Get(5).Locked = True
        Me.sprList_전체.Columns.Get(5).Tag = "유형"
        Me.sprList_전체.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(5).Width = 50.0!
        Me.sprList_전체.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(6).Label = "병실"
        Me.sprList_전체.Columns.Get(6).Locked = True
        Me.sprList_전체.Columns.Get(6).Tag = "병실"
        Me.sprList_전체.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(6).Width = 90.0!
        Me.sprList_전체.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(7).Label = "그룹"
        Me.sprList_전체.Columns.Get(7).Locked = True
        Me.sprList_전체.Columns.Get(7).Tag = "그룹"
        Me.sprList_전체.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(8).CellType = TextCellType17
        Me.sprList_전체.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_전체.Columns.Get(8).Label = "입원일자"
        Me.sprList_전체.Columns.Get(8).Locked = True
        Me.sprList_전체.Columns.Get(8).Tag = "입원일자"
        Me.sprList_전체.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(8).Width = 86.0!
        Me.sprList_전체.Columns.Get(9).CellType = TextCellType18
        Me.sprList_전체.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_전체.Columns.Get(9).Label = "사업"
        Me.sprList_전체.Columns.Get(9).Locked = True
        Me.sprList_전체.Columns.Get(9).Tag = "사업"
        Me.sprList_전체.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(9).Width = 44.0!
        Me.sprList_전체.Columns.Get(10).CellType = TextCellType19
        Me.sprList_전체.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_전체.Columns.Get(10).Label = "진찰"
        Me.sprList_전체.Columns.Get(10).Locked = True
        Me.sprList_전체.Columns.Get(10).Tag = "진찰"
        Me.sprList_전체.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_전체.Columns.Get(10).Width = 44.0!
        Me.sprList_전체.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.DefaultStyle.Locked = False
        Me.sprList_전체.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_전체.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_전체.FilterBar.DefaultStyle.Locked = False
        Me.sprList_전체.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprList_전체.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_전체.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_전체.FilterBarHeaderStyle.Locked = False
        Me.sprList_전체.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprList_전체.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_전체.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.RowHeader.Columns.Default.Resizable = False
        Me.sprList_전체.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_전체.RowHeader.DefaultStyle.Locked = False
        Me.sprList_전체.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprList_전체.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_전체.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_전체.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_전체.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_전체.SheetCornerStyle.Locked = False
        Me.sprList_전체.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprList_전체.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_전체.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_전체.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprList_진료.Reset()
        Me.sprList_진료.SheetName = "전체"
        Me.sprList_진료.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_진료.ColumnCount = 11
        Me.sprList_진료.RowCount = 1
        Me.sprList_진료.ActiveColumnIndex = 1
        Me.sprList_진료.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_진료.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_진료.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprList_진료.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_진료.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprList_진료.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 1).Value = "환자성명"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 2).Value = "성"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 3).Value = "나이"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 4).Value = "차트번호"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 5).Value = "유형"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 6).Value = "병실"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 7).Value = "그룹"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 8).Value = "입원일자"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 9).Value = "사업"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 10).Value = "진찰"
        Me.sprList_진료.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_진료.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprList_진료.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.Columns.Get(0).CellType = CheckBoxCellType2
        Me.sprList_진료.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(0).Label = "C"
        Me.sprList_진료.Columns.Get(0).Tag = "C"
        Me.sprList_진료.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(0).Width = 19.0!
        Me.sprList_진료.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_진료.Columns.Get(1).Label = "환자성명"
        Me.sprList_진료.Columns.Get(1).Locked = True
        Me.sprList_진료.Columns.Get(1).Tag = "환자성명"
        Me.sprList_진료.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(1).Width = 80.0!
        Me.sprList_진료.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(2).Label = "성"
        Me.sprList_진료.Columns.Get(2).Locked = True
        Me.sprList_진료.Columns.Get(2).Tag = "성"
        Me.sprList_진료.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(2).Width = 30.0!
        Me.sprList_진료.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(3).Label = "나이"
        Me.sprList_진료.Columns.Get(3).Locked = True
        Me.sprList_진료.Columns.Get(3).Tag = "나이"
        Me.sprList_진료.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(3).Width = 40.0!
        Me.sprList_진료.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(4).Label = "차트번호"
        Me.sprList_진료.Columns.Get(4).Locked = True
        Me.sprList_진료.Columns.Get(4).Tag = "차트번호"
        Me.sprList_진료.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(4).Width = 70.0!
        Me.sprList_진료.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(5).Label = "유형"
        Me.sprList_진료.Columns.Get(5).Locked = True
        Me.sprList_진료.Columns.Get(5).Tag = "유형"
        Me.sprList_진료.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(5).Width = 50.0!
        Me.sprList_진료.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(6).Label = "병실"
        Me.sprList_진료.Columns.Get(6).Locked = True
        Me.sprList_진료.Columns.Get(6).Tag = "병실"
        Me.sprList_진료.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(6).Width = 90.0!
        Me.sprList_진료.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(7).Label = "그룹"
        Me.sprList_진료.Columns.Get(7).Locked = True
        Me.sprList_진료.Columns.Get(7).Tag = "그룹"
        Me.sprList_진료.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(8).CellType = TextCellType20
        Me.sprList_진료.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(8).Label = "입원일자"
        Me.sprList_진료.Columns.Get(8).Locked = True
        Me.sprList_진료.Columns.Get(8).Tag = "입원일자"
        Me.sprList_진료.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(8).Width = 86.0!
        Me.sprList_진료.Columns.Get(9).CellType = TextCellType21
        Me.sprList_진료.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_진료.Columns.Get(9).Label = "사업"
        Me.sprList_진료.Columns.Get(9).Locked = True
        Me.sprList_진료.Columns.Get(9).Tag = "사업"
        Me.sprList_진료.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(9).Width = 44.0!
        Me.sprList_진료.Columns.Get(10).CellType = TextCellType22
        Me.sprList_진료.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_진료.Columns.Get(10).Label = "진찰"
        Me.sprList_진료.Columns.Get(10).Locked = True
        Me.sprList_진료.Columns.Get(10).Tag = "진찰"
        Me.sprList_진료.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(10).Width = 44.0!
        Me.sprList_진료.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.DefaultStyle.Locked = False
        Me.sprList_진료.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_진료.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.FilterBar.DefaultStyle.Locked = False
        Me.sprList_진료.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprList_진료.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.FilterBarHeaderStyle.Locked = False
        Me.sprList_진료.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprList_진료.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.RowHeader.Columns.Default.Resizable = False
        Me.sprList_진료.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.RowHeader.DefaultStyle.Locked = False
        Me.sprList_진료.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprList_진료.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.SheetCornerStyle.Locked = False
        Me.sprList_진료.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprList_진료.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprList_진료.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmbWard)
        Me.Panel2.Controls.Add(Me.LabelX12)
        Me.Panel2.Controls.Add(Me.cmbSGroup)
        Me.Panel2.Controls.Add(Me.LabelX3)
        Me.Panel2.Controls.Add(Me.cmbSWard)
        Me.Panel2.Controls.Add(Me.txtSeek)
        Me.Panel2.Controls.Add(Me.LabelX1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(523, 28)
        Me.Panel2.TabIndex = 0
        'cmbWard
        Me.cmbWard.DisplayMember = "Text"
        Me.cmbWard.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWard.FormattingEnabled = True
        Me.cmbWard.ItemHeight = 16
        Me.cmbWard.Location = New System.Drawing.Point(181, 4)
        Me.cmbWard.Name = "cmbWard"
        Me.cmbWard.Size = New System.Drawing.Size(97, 22)
        Me.cmbWard.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbWard.TabIndex = 7
        'LabelX12
        Me.LabelX12.AutoSize = True
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX12.Location = New System.Drawing.Point(116, 6)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(62, 18)
        Me.LabelX12.TabIndex = 6
        Me.LabelX12.Text = "병동/병실"
        'cmbSGroup
        Me.cmbSGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSGroup.DisplayMember = "Text"
        Me.cmbSGroup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSGroup.DropDownWidth = 200
        Me.cmbSGroup.FormattingEnabled = True
        Me.cmbSGroup.ItemHeight = 16
        Me.cmbSGroup.Location = New System.Drawing.Point(421, 4)
        Me.cmbSGroup.Name = "cmbSGroup"
        Me.cmbSGroup.Size = New System.Drawing.Size(98, 22)
        Me.cmbSGroup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbSGroup.TabIndex = 5
        'LabelX3
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(384, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(31, 18)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "그룹"
        'cmbSWard
        Me.cmbSWard.DisplayMember = "Text"
        Me.cmbSWard.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSWard.FormattingEnabled = True
        Me.cmbSWard.ItemHeight = 16
        Me.cmbSWard.Location = New System.Drawing.Point(280, 4)
        Me.cmbSWard.Name = "cmbSWard"
        Me.cmbSWard.Size = New System.Drawing.Size(97, 22)
        Me.cmbSWard.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbSWard.TabIndex = 3
        'txtSeek
        Me.txtSeek.Border.Class = "TextBoxBorder"
        Me.txtSeek.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSeek.Location = New System.Drawing.Point(44, 4)
        Me.txtSeek.Name = "txtSeek"
        Me.txtSeek.PreventEnterBeep = True
        Me.txtSeek.Size = New System.Drawing.Size(69, 21)
        Me.txtSeek.TabIndex = 1
        'LabelX1
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(10, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(31, 18)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "조회"
        'TabItem1
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "환자리스트"
        'TabControlPanel2
        Me.TabControlPanel2.Controls.Add(Me.sprHis)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(525, 336)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.TabItem2
        'sprHis
        Me.sprHis.AccessibleDescription = "sprHis, 과거력조회, Row 0, Column 0"
        Me.sprHis.AccessibleName = "cspPsyTheraphy.frmGTheraphy.sprHis"
        Me.sprHis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprHis.Location = New System.Drawing.Point(1, 1)
        Me.sprHis.Name = "sprHis"
        Me.sprHis.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHis_과거력조회})
        Me.sprHis.Size = New System.Drawing.Size(523, 334)
        Me.sprHis.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprHis.TabIndex = 49
        Me.sprHis.TabStripInsertTab = False
        Me.sprHis.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprHis_과거력조회.Reset()
        Me.sprHis_과거력조회.SheetName = "과거력조회"
        Me.sprHis_과거력조회.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHis_과거력조회.ColumnCount = 9
        Me.sprHis_과거력조회.RowCount = 1
        Me.sprHis_과거력조회.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprHis_과거력조회.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHis_과거력조회.ColumnFooter.DefaultStyle.Locked = False
        Me.sprHis_과거력조회.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprHis_과거력조회.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHis_과거력조회.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHis_과거력조회.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprHis_과거력조회.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprHis_과거력조회.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHis_과거력조회.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 1).Value = "주제"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 2).Value = "장소"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 3).Value = "진료실"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 4).Value = "진행자"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 5).Value = "보조진행자"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 6).Value = "전문"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 7).Value = "Auto"
        Me.sprHis_과거력조회.ColumnHeader.Cells.Get(0, 8).Value = "저장구분"
        Me.sprHis_과거력조회.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHis_과거력조회.ColumnHeader.DefaultStyle.Locked = False
        Me.sprHis_과거력조회.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprHis_과거력조회.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHis_과거력조회.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.Columns.Get(0).CellType = TextCellType23
        Me.sprHis_과거력조회.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(0).Label = "날짜"
        Me.sprHis_과거력조회.Columns.Get(0).Locked = True
        Me.sprHis_과거력조회.Columns.Get(0).Tag = "날짜"
        Me.sprHis_과거력조회.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(0).Width = 96.0!
        Me.sprHis_과거력조회.Columns.Get(1).CellType = TextCellType24
        Me.sprHis_과거력조회.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_과거력조회.Columns.Get(1).Label = "주제"
        Me.sprHis_과거력조회.Columns.Get(1).Locked = True
        Me.sprHis_과거력조회.Columns.Get(1).Tag = "주제"
        Me.sprHis_과거력조회.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(1).Width = 200.0!
        Me.sprHis_과거력조회.Columns.Get(2).CellType = TextCellType25
        Me.sprHis_과거력조회.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_과거력조회.Columns.Get(2).Label = "장소"
        Me.sprHis_과거력조회.Columns.Get(2).Locked = True
        Me.sprHis_과거력조회.Columns.Get(2).Tag = "장소"
        Me.sprHis_과거력조회.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(2).Width = 150.0!
        Me.sprHis_과거력조회.Columns.Get(3).CellType = TextCellType26
        Me.sprHis_과거력조회.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_과거력조회.Columns.Get(3).Label = "진료실"
        Me.sprHis_과거력조회.Columns.Get(3).Locked = True
        Me.sprHis_과거력조회.Columns.Get(3).Tag = "진료실"
        Me.sprHis_과거력조회.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(3).Width = 100.0!
        Me.sprHis_과거력조회.Columns.Get(4).CellType = TextCellType27
        Me.sprHis_과거력조회.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(4).Label = "진행자"
        Me.sprHis_과거력조회.Columns.Get(4).Locked = True
        Me.sprHis_과거력조회.Columns.Get(4).Tag = "진행자"
        Me.sprHis_과거력조회.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(4).Width = 100.0!
        Me.sprHis_과거력조회.Columns.Get(5).CellType = TextCellType28
        Me.sprHis_과거력조회.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_과거력조회.Columns.Get(5).Label = "보조진행자"
        Me.sprHis_과거력조회.Columns.Get(5).Locked = True
        Me.sprHis_과거력조회.Columns.Get(5).Tag = "보조진행자"
        Me.sprHis_과거력조회.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(5).Width = 100.0!
        CheckBoxCellType3.Picture.False = CType(resources.GetObject("resource.False"), System.Drawing.Image)
        CheckBoxCellType3.Picture.FalseDisabled = CType(resources.GetObject("resource.FalseDisabled"), System.Drawing.Image)
        CheckBoxCellType3.Picture.FalsePressed = CType(resources.GetObject("resource.FalsePressed"), System.Drawing.Image)
        CheckBoxCellType3.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        CheckBoxCellType3.Picture.TrueDisabled = CType(resources.GetObject("resource.TrueDisabled"), System.Drawing.Image)
        CheckBoxCellType3.Picture.TruePressed = CType(resources.GetObject("resource.TruePressed"), System.Drawing.Image)
        Me.sprHis_과거력조회.Columns.Get(6).CellType = CheckBoxCellType3
        Me.sprHis_과거력조회.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(6).Label = "전문"
        Me.sprHis_과거력조회.Columns.Get(6).Locked = True
        Me.sprHis_과거력조회.Columns.Get(6).Tag = "전문"
        Me.sprHis_과거력조회.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(6).Width = 31.0!
        Me.sprHis_과거력조회.Columns.Get(7).CellType = TextCellType29
        Me.sprHis_과거력조회.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHis_과거력조회.Columns.Get(7).Label = "Auto"
        Me.sprHis_과거력조회.Columns.Get(7).Locked = True
        Me.sprHis_과거력조회.Columns.Get(7).Tag = "Auto"
        Me.sprHis_과거력조회.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHis_과거력조회.Columns.Get(7).Width = 46.0!
        Me.sprHis_과거력조회.Columns.Get(8).Label = "저장구분"
        Me.sprHis_과거력조회.Columns.Get(8).Tag = "저장구분"
        Me.sprHis_과거력조회.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.DefaultStyle.Locked = False
        Me.sprHis_과거력조회.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprHis_과거력조회.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHis_과거력조회.FilterBar.DefaultStyle.Locked = False
        Me.sprHis_과거력조회.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprHis_과거력조회.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHis_과거력조회.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHis_과거력조회.FilterBarHeaderStyle.Locked = False
        Me.sprHis_과거력조회.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprHis_과거력조회.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHis_과거력조회.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprHis_과거력조회.Protect = True
        Me.sprHis_과거력조회.RowHeader.Columns.Default.Resizable = False
        Me.sprHis_과거력조회.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHis_과거력조회.RowHeader.DefaultStyle.Locked = False
        Me.sprHis_과거력조회.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprHis_과거력조회.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHis_과거력조회.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHis_과거력조회.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHis_과거력조회.SheetCornerStyle.Locked = False
        Me.sprHis_과거력조회.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprHis_과거력조회.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHis_과거력조회.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprHis_과거력조회.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'TabItem2
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "과거력조회"
        'lblPList
        Me.lblPList.AutoSize = True
        Me.lblPList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblPList.Location = New System.Drawing.Point(361, 5)
        Me.lblPList.Name = "lblPList"
        Me.lblPList.Size = New System.Drawing.Size(57, 12)
        Me.lblPList.TabIndex = 10
        Me.lblPList.Text = "작성구분"
        'cmbPList
        Me.cmbPList.FormattingEnabled = True
        Me.cmbPList.Location = New System.Drawing.Point(422, 2)
        Me.cmbPList.Name = "cmbPList"
        Me.cmbPList.Size = New System.Drawing.Size(100, 20)
        Me.cmbPList.TabIndex = 9
        Me.cmbPList.Visible = False
        'Splitter2
        Me.Splitter2.Location = New System.Drawing.Point(527, 37)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(2, 824)
        Me.Splitter2.TabIndex = 56
        Me.Splitter2.TabStop = False
        'Panel4
        Me.Panel4.Controls.Add(Me.chk전문치료여부)
        Me.Panel4.Controls.Add(Me.LabelX7)
        Me.Panel4.Controls.Add(Me.LabelX6)
        Me.Panel4.Controls.Add(Me.LabelX5)
        Me.Panel4.Controls.Add(Me.txtCount)
        Me.Panel4.Controls.Add(Me.dtpYmd)
        Me.Panel4.Controls.Add(Me.cmbSort)
        Me.Panel4.Controls.Add(Me.chkNotDuplicate)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(529, 37)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(735, 37)
        Me.Panel4.TabIndex = 57
        'chk전문치료여부
        Me.chk전문치료여부.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk전문치료여부.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk전문치료여부.Location = New System.Drawing.Point(619, 11)
        Me.chk전문치료여부.Name = "chk전문치료여부"
        Me.chk전문치료여부.Size = New System.Drawing.Size(100, 14)
        Me.chk전문치료여부.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chk전문치료여부.TabIndex = 104
        Me.chk전문치료여부.Text = "전문치료여부"
        'LabelX7
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.Location = New System.Drawing.Point(344, 10)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(34, 19)
        Me.LabelX7.TabIndex = 103
        Me.LabelX7.Text = "정렬"
        'LabelX6
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.Location = New System.Drawing.Point(215, 10)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(47, 19)
        Me.LabelX6.TabIndex = 102
        Me.LabelX6.Text = "환자수"
        'LabelX5
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(6, 10)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(61, 19)
        Me.LabelX5.TabIndex = 101
        Me.LabelX5.Text = "작성일자"
        'txtCount
        Me.txtCount.BackColor = System.Drawing.Color.White
        Me.txtCount.Border.Class = "TextBoxBorder"
        Me.txtCount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCount.DisabledBackColor = System.Drawing.Color.White
        Me.txtCount.ForeColor = System.Drawing.Color.Black
        Me.txtCount.Location = New System.Drawing.Point(268, 8)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.PreventEnterBeep = True
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(70, 21)
        Me.txtCount.TabIndex = 100
        Me.txtCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'dtpYmd
        Me.dtpYmd.AllowEmptyState = False
        Me.dtpYmd.AutoAdvance = True
        Me.dtpYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpYmd.ButtonDropDown.Visible = True
        Me.dtpYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpYmd.IsPopupCalendarOpen = False
        Me.dtpYmd.Location = New System.Drawing.Point(73, 8)
        Me.dtpYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYmd.MonthCalendar.ClearButtonVisible = True
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.DisplayMonth = New Date(2018, 11, 1, 0, 0, 0, 0)
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpYmd.Name = "dtpYmd"
        Me.dtpYmd.Size = New System.Drawing.Size(136, 21)
        Me.dtpYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.dtpYmd.TabIndex = 99
        Me.dtpYmd.Value = New Date(2019, 9, 21, 15, 19, 46, 624)
        'cmbSort
        Me.cmbSort.DisplayMember = "Text"
        Me.cmbSort.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSort.ForeColor = System.Drawing.Color.Black
        Me.cmbSort.FormattingEnabled = True
        Me.cmbSort.ItemHeight = 15
        Me.cmbSort.Location = New System.Drawing.Point(384, 8)
        Me.cmbSort.Name = "cmbSort"
        Me.cmbSort.Size = New System.Drawing.Size(123, 21)
        Me.cmbSort.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbSort.TabIndex = 98
        'chkNotDuplicate
        Me.chkNotDuplicate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNotDuplicate.Checked = True
        Me.chkNotDuplicate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNotDuplicate.CheckValue = "Y"
        Me.chkNotDuplicate.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkNotDuplicate.Location = New System.Drawing.Point(513, 11)
        Me.chkNotDuplicate.Name = "chkNotDuplicate"
        Me.chkNotDuplicate.Size = New System.Drawing.Size(100, 14)
        Me.chkNotDuplicate.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chkNotDuplicate.TabIndex = 96
        Me.chkNotDuplicate.Text = "오더중복체크"
        Me.chkNotDuplicate.TextColor = System.Drawing.Color.Red
        'pnlChart
        Me.pnlChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlChart.Controls.Add(Me.btnSContentSave)
        Me.pnlChart.Controls.Add(Me.btnSContent)
        Me.pnlChart.Controls.Add(Me.btnSelect)
        Me.pnlChart.Controls.Add(Me.btnAdd)
        Me.pnlChart.Controls.Add(Me.btnChartHis)
        Me.pnlChart.Controls.Add(Me.txtSContent)
        Me.pnlChart.Controls.Add(Me.LabelX18)
        Me.pnlChart.Controls.Add(Me.txtSexAge)
        Me.pnlChart.Controls.Add(Me.LabelX17)
        Me.pnlChart.Controls.Add(Me.txtSuname)
        Me.pnlChart.Controls.Add(Me.LabelX16)
        Me.pnlChart.Controls.Add(Me.txtChart)
        Me.pnlChart.Controls.Add(Me.LabelX15)
        Me.pnlChart.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlChart.Location = New System.Drawing.Point(529, 743)
        Me.pnlChart.Name = "pnlChart"
        Me.pnlChart.Size = New System.Drawing.Size(735, 118)
        Me.pnlChart.TabIndex = 124
        'btnSContentSave
        Me.btnSContentSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSContentSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSContentSave.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnSContentSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSContentSave.Location = New System.Drawing.Point(667, 3)
        Me.btnSContentSave.Name = "btnSContentSave"
        Me.btnSContentSave.Size = New System.Drawing.Size(61, 24)
        Me.btnSContentSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnSContentSave.TabIndex = 155
        Me.btnSContentSave.Text = "상태저장"
        Me.btnSContentSave.TextColor = System.Drawing.Color.White
        'btnSContent
        Me.btnSContent.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSContent.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnSContent.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSContent.Location = New System.Drawing.Point(603, 3)
        Me.btnSContent.Name = "btnSContent"
        Me.btnSContent.Size = New System.Drawing.Size(61, 24)
        Me.btnSContent.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnSContent.TabIndex = 154
        Me.btnSContent.Text = "상태조회"
        Me.btnSContent.TextColor = System.Drawing.Color.White
        'btnSelect
        Me.btnSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSelect.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSelect.Location = New System.Drawing.Point(667, 87)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(61, 24)
        Me.btnSelect.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnSelect.TabIndex = 153
        Me.btnSelect.Text = "선택적용"
        Me.btnSelect.TextColor = System.Drawing.Color.White
        'btnAdd
        Me.btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnAdd.Location = New System.Drawing.Point(667, 60)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(61, 24)
        Me.btnAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnAdd.TabIndex = 152
        Me.btnAdd.Text = "적용"
        Me.btnAdd.TextColor = System.Drawing.Color.White
        'btnChartHis
        Me.btnChartHis.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnChartHis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChartHis.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnChartHis.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnChartHis.Location = New System.Drawing.Point(667, 33)
        Me.btnChartHis.Name = "btnChartHis"
        Me.btnChartHis.Size = New System.Drawing.Size(61, 24)
        Me.btnChartHis.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnChartHis.TabIndex = 151
        Me.btnChartHis.Text = "과거내역"
        Me.btnChartHis.TextColor = System.Drawing.Color.White
        'txtSContent
        Me.txtSContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSContent.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtSContent.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSContent.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtSContent.Location = New System.Drawing.Point(73, 33)
        Me.txtSContent.Name = "txtSContent"
        Me.txtSContent.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fn" &
    "il\fcharset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc" &
    "1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtSContent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtSContent.Size = New System.Drawing.Size(590, 76)
        Me.txtSContent.TabIndex = 142
        'LabelX18
        Me.LabelX18.AutoSize = True
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX18.Location = New System.Drawing.Point(6, 33)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(61, 19)
        Me.LabelX18.TabIndex = 141
        Me.LabelX18.Text = "환자상태"
        'txtSexAge
        Me.txtSexAge.Border.Class = "TextBoxBorder"
        Me.txtSexAge.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSexAge.Location = New System.Drawing.Point(405, 6)
        Me.txtSexAge.Name = "txtSexAge"
        Me.txtSexAge.PreventEnterBeep = True
        Me.txtSexAge.ReadOnly = True
        Me.txtSexAge.Size = New System.Drawing.Size(49, 21)
        Me.txtSexAge.TabIndex = 138
        'LabelX17
        Me.LabelX17.AutoSize = True
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX17.Location = New System.Drawing.Point(346, 8)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(53, 19)
        Me.LabelX17.TabIndex = 137
        Me.LabelX17.Text = "성/나이"
        'txtSuname
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Location = New System.Drawing.Point(243, 6)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.ReadOnly = True
        Me.txtSuname.Size = New System.Drawing.Size(97, 21)
        Me.txtSuname.TabIndex = 136
        'LabelX16
        Me.LabelX16.AutoSize = True
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX16.Location = New System.Drawing.Point(176, 8)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(61, 19)
        Me.LabelX16.TabIndex = 135
        Me.LabelX16.Text = "수진자명"
        'txtChart
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Location = New System.Drawing.Point(73, 6)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.ReadOnly = True
        Me.txtChart.Size = New System.Drawing.Size(97, 21)
        Me.txtChart.TabIndex = 134
        'LabelX15
        Me.LabelX15.AutoSize = True
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX15.Location = New System.Drawing.Point(6, 8)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(61, 19)
        Me.LabelX15.TabIndex = 128
        Me.LabelX15.Text = "차트번호"
        'pnlBody
        Me.pnlBody.Controls.Add(Me.btnContentSave)
        Me.pnlBody.Controls.Add(Me.btnContent)
        Me.pnlBody.Controls.Add(Me.btnPlaceSave)
        Me.pnlBody.Controls.Add(Me.btnPlace)
        Me.pnlBody.Controls.Add(Me.btnThemeSave)
        Me.pnlBody.Controls.Add(Me.btnTheme)
        Me.pnlBody.Controls.Add(Me.cmbGroup)
        Me.pnlBody.Controls.Add(Me.OptGroup2)
        Me.pnlBody.Controls.Add(Me.optGroup1)
        Me.pnlBody.Controls.Add(Me.txtContent)
        Me.pnlBody.Controls.Add(Me.LabelX14)
        Me.pnlBody.Controls.Add(Me.txtPlace)
        Me.pnlBody.Controls.Add(Me.LabelX13)
        Me.pnlBody.Controls.Add(Me.txtTheme)
        Me.pnlBody.Controls.Add(Me.lblProgTitle)
        Me.pnlBody.Controls.Add(Me.txtProgram)
        Me.pnlBody.Controls.Add(Me.LabelX11)
        Me.pnlBody.Controls.Add(Me.txtHost)
        Me.pnlBody.Controls.Add(Me.LabelX10)
        Me.pnlBody.Controls.Add(Me.cmbJinchal)
        Me.pnlBody.Controls.Add(Me.LabelX9)
        Me.pnlBody.Controls.Add(Me.dtpEtime)
        Me.pnlBody.Controls.Add(Me.dtpStime)
        Me.pnlBody.Controls.Add(Me.LabelX8)
        Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBody.Location = New System.Drawing.Point(529, 74)
        Me.pnlBody.Name = "pnlBody"
        Me.pnlBody.Size = New System.Drawing.Size(735, 669)
        Me.pnlBody.TabIndex = 125
        'btnContentSave
        Me.btnContentSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnContentSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContentSave.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnContentSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnContentSave.Location = New System.Drawing.Point(669, 230)
        Me.btnContentSave.Name = "btnContentSave"
        Me.btnContentSave.Size = New System.Drawing.Size(61, 24)
        Me.btnContentSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnContentSave.TabIndex = 150
        Me.btnContentSave.Text = "내용저장"
        Me.btnContentSave.TextColor = System.Drawing.Color.White
        'btnContent
        Me.btnContent.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContent.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnContent.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnContent.Location = New System.Drawing.Point(669, 202)
        Me.btnContent.Name = "btnContent"
        Me.btnContent.Size = New System.Drawing.Size(61, 24)
        Me.btnContent.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnContent.TabIndex = 149
        Me.btnContent.Text = "내용조회"
        Me.btnContent.TextColor = System.Drawing.Color.White
        'btnPlaceSave
        Me.btnPlaceSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPlaceSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlaceSave.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnPlaceSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnPlaceSave.Location = New System.Drawing.Point(669, 158)
        Me.btnPlaceSave.Name = "btnPlaceSave"
        Me.btnPlaceSave.Size = New System.Drawing.Size(61, 24)
        Me.btnPlaceSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnPlaceSave.TabIndex = 148
        Me.btnPlaceSave.Text = "장소저장"
        Me.btnPlaceSave.TextColor = System.Drawing.Color.White
        'btnPlace
        Me.btnPlace.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlace.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnPlace.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnPlace.Location = New System.Drawing.Point(669, 130)
        Me.btnPlace.Name = "btnPlace"
        Me.btnPlace.Size = New System.Drawing.Size(61, 24)
        Me.btnPlace.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnPlace.TabIndex = 147
        Me.btnPlace.Text = "장소조회"
        Me.btnPlace.TextColor = System.Drawing.Color.White
        'btnThemeSave
        Me.btnThemeSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnThemeSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThemeSave.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnThemeSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnThemeSave.Location = New System.Drawing.Point(669, 86)
        Me.btnThemeSave.Name = "btnThemeSave"
        Me.btnThemeSave.Size = New System.Drawing.Size(61, 24)
        Me.btnThemeSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnThemeSave.TabIndex = 146
        Me.btnThemeSave.Text = "주제저장"
        Me.btnThemeSave.TextColor = System.Drawing.Color.White
        'btnTheme
        Me.btnTheme.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnTheme.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTheme.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnTheme.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnTheme.Location = New System.Drawing.Point(669, 58)
        Me.btnTheme.Name = "btnTheme"
        Me.btnTheme.Size = New System.Drawing.Size(61, 24)
        Me.btnTheme.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnTheme.TabIndex = 145
        Me.btnTheme.Text = "주제조회"
        Me.btnTheme.TextColor = System.Drawing.Color.White
        'cmbGroup
        Me.cmbGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGroup.DisplayMember = "Text"
        Me.cmbGroup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGroup.ForeColor = System.Drawing.Color.Black
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.ItemHeight = 15
        Me.cmbGroup.Location = New System.Drawing.Point(591, 6)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(74, 21)
        Me.cmbGroup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbGroup.TabIndex = 144
        'OptGroup2
        Me.OptGroup2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptGroup2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptGroup2.Location = New System.Drawing.Point(534, 6)
        Me.OptGroup2.Name = "OptGroup2"
        Me.OptGroup2.Size = New System.Drawing.Size(51, 21)
        Me.OptGroup2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.OptGroup2.TabIndex = 143
        Me.OptGroup2.Text = "병동"
        'optGroup1
        Me.optGroup1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optGroup1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optGroup1.Location = New System.Drawing.Point(477, 6)
        Me.optGroup1.Name = "optGroup1"
        Me.optGroup1.Size = New System.Drawing.Size(51, 21)
        Me.optGroup1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optGroup1.TabIndex = 142
        Me.optGroup1.Text = "그룹"
        'txtContent
        Me.txtContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContent.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtContent.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtContent.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtContent.Location = New System.Drawing.Point(73, 202)
        Me.txtContent.Name = "txtContent"
        Me.txtContent.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fn" &
    "il\fcharset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc" &
    "1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtContent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtContent.Size = New System.Drawing.Size(593, 459)
        Me.txtContent.TabIndex = 141
        Me.txtContent.Tag = "F2"
        'LabelX14
        Me.LabelX14.AutoSize = True
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.Location = New System.Drawing.Point(6, 219)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(61, 34)
        Me.LabelX14.TabIndex = 140
        Me.LabelX14.Text = "프로그램" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "세부내용"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        'txtPlace
        Me.txtPlace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlace.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtPlace.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPlace.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtPlace.Location = New System.Drawing.Point(73, 130)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fn" &
    "il\fcharset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc" &
    "1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtPlace.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtPlace.Size = New System.Drawing.Size(592, 69)
        Me.txtPlace.TabIndex = 139
        Me.txtPlace.Tag = "F1"
        'LabelX13
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.Location = New System.Drawing.Point(33, 130)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(34, 19)
        Me.LabelX13.TabIndex = 138
        Me.LabelX13.Text = "장소"
        'txtTheme
        Me.txtTheme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTheme.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtTheme.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtTheme.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtTheme.Location = New System.Drawing.Point(73, 58)
        Me.txtTheme.Name = "txtTheme"
        Me.txtTheme.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fn" &
    "il\fcharset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc" &
    "1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtTheme.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtTheme.Size = New System.Drawing.Size(592, 69)
        Me.txtTheme.TabIndex = 137
        Me.txtTheme.Tag = "F3"
        'lblProgTitle
        Me.lblProgTitle.AutoSize = True
        Me.lblProgTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblProgTitle.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblProgTitle.Location = New System.Drawing.Point(6, 61)
        Me.lblProgTitle.Name = "lblProgTitle"
        Me.lblProgTitle.Size = New System.Drawing.Size(61, 34)
        Me.lblProgTitle.TabIndex = 136
        Me.lblProgTitle.Text = "프로그램" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "주제"
        Me.lblProgTitle.TextAlignment = System.Drawing.StringAlignment.Far
        'txtProgram
        Me.txtProgram.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProgram.Border.Class = "TextBoxBorder"
        Me.txtProgram.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtProgram.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtProgram.Location = New System.Drawing.Point(333, 32)
        Me.txtProgram.Name = "txtProgram"
        Me.txtProgram.PreventEnterBeep = True
        Me.txtProgram.Size = New System.Drawing.Size(332, 21)
        Me.txtProgram.TabIndex = 135
        'LabelX11
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.Location = New System.Drawing.Point(266, 34)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(61, 19)
        Me.LabelX11.TabIndex = 134
        Me.LabelX11.Text = "프로그램"
        'txtHost
        Me.txtHost.Border.Class = "TextBoxBorder"
        Me.txtHost.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtHost.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtHost.Location = New System.Drawing.Point(73, 32)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.PreventEnterBeep = True
        Me.txtHost.Size = New System.Drawing.Size(156, 21)
        Me.txtHost.TabIndex = 133
        'LabelX10
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.Location = New System.Drawing.Point(20, 34)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(47, 19)
        Me.LabelX10.TabIndex = 132
        Me.LabelX10.Text = "진행자"
        'cmbJinchal
        Me.cmbJinchal.DisplayMember = "Text"
        Me.cmbJinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJinchal.ForeColor = System.Drawing.Color.Black
        Me.cmbJinchal.FormattingEnabled = True
        Me.cmbJinchal.ItemHeight = 15
        Me.cmbJinchal.Location = New System.Drawing.Point(333, 6)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.Size = New System.Drawing.Size(116, 21)
        Me.cmbJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbJinchal.TabIndex = 131
        'LabelX9
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.Location = New System.Drawing.Point(235, 8)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(92, 19)
        Me.LabelX9.TabIndex = 130
        Me.LabelX9.Text = "정신과 전문의"
        'dtpEtime
        Me.dtpEtime.AllowEmptyState = False
        Me.dtpEtime.AutoAdvance = True
        Me.dtpEtime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEtime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEtime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEtime.CustomFormat = "HH:mm"
        Me.dtpEtime.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpEtime.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpEtime.IsPopupCalendarOpen = False
        Me.dtpEtime.Location = New System.Drawing.Point(154, 6)
        Me.dtpEtime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEtime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEtime.MonthCalendar.ClearButtonVisible = True
        Me.dtpEtime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEtime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEtime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEtime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEtime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEtime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEtime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEtime.MonthCalendar.DisplayMonth = New Date(2019, 6, 1, 0, 0, 0, 0)
        Me.dtpEtime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEtime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEtime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEtime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEtime.MonthCalendar.TodayButtonVisible = True
        Me.dtpEtime.Name = "dtpEtime"
        Me.dtpEtime.Size = New System.Drawing.Size(75, 21)
        Me.dtpEtime.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.dtpEtime.TabIndex = 129
        Me.dtpEtime.Value = New Date(2019, 9, 21, 15, 19, 46, 794)
        'dtpStime
        Me.dtpStime.AllowEmptyState = False
        Me.dtpStime.AutoAdvance = True
        Me.dtpStime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpStime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpStime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpStime.CustomFormat = "HH:mm"
        Me.dtpStime.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpStime.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpStime.IsPopupCalendarOpen = False
        Me.dtpStime.Location = New System.Drawing.Point(73, 6)
        Me.dtpStime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpStime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpStime.MonthCalendar.ClearButtonVisible = True
        Me.dtpStime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpStime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpStime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpStime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpStime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpStime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpStime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpStime.MonthCalendar.DisplayMonth = New Date(2019, 6, 1, 0, 0, 0, 0)
        Me.dtpStime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpStime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpStime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpStime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpStime.MonthCalendar.TodayButtonVisible = True
        Me.dtpStime.Name = "dtpStime"
        Me.dtpStime.Size = New System.Drawing.Size(75, 21)
        Me.dtpStime.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.dtpStime.TabIndex = 128
        Me.dtpStime.Value = New Date(2019, 9, 21, 15, 19, 46, 846)
        'LabelX8
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.Location = New System.Drawing.Point(6, 8)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(61, 19)
        Me.LabelX8.TabIndex = 127
        Me.LabelX8.Text = "시행시간"
        'ctmsList
        Me.ctmsList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.전체추가, Me.선택추가, Me.과거력보기})
        Me.ctmsList.Name = "ctms"
        Me.ctmsList.Size = New System.Drawing.Size(135, 70)
        '전체추가
        Me.전체추가.Name = "전체추가"
        Me.전체추가.Size = New System.Drawing.Size(134, 22)
        Me.전체추가.Text = "전체추가"
        '선택추가
        Me.선택추가.Name = "선택추가"
        Me.선택추가.Size = New System.Drawing.Size(134, 22)
        Me.선택추가.Text = "선택추가"
        '과거력보기
        Me.과거력보기.Name = "과거력보기"
        Me.과거력보기.Size = New System.Drawing.Size(134, 22)
        Me.과거력보기.Text = "과거력보기"
        'ctmsTarget
        Me.ctmsTarget.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.전체삭제, Me.선택삭제, Me.과거력보기Tar})
        Me.ctmsTarget.Name = "ctms"
        Me.ctmsTarget.Size = New System.Drawing.Size(135, 70)
        '전체삭제
        Me.전체삭제.Name = "전체삭제"
        Me.전체삭제.Size = New System.Drawing.Size(134, 22)
        Me.전체삭제.Text = "전체삭제"
        '선택삭제
        Me.선택삭제.Name = "선택삭제"
        Me.선택삭제.Size = New System.Drawing.Size(134, 22)
        Me.선택삭제.Text = "선택삭제"
        '과거력보기Tar
        Me.과거력보기Tar.Name = "과거력보기Tar"
        Me.과거력보기Tar.Size = New System.Drawing.Size(134, 22)
        Me.과거력보기Tar.Text = "과거력보기"
        'ctmsHistory
        Me.ctmsHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.엑셀저장, Me.열위치변경})
        Me.ctmsHistory.Name = "ctmsHistory"
        Me.ctmsHistory.Size = New System.Drawing.Size(139, 48)
        '엑셀저장
        Me.엑셀저장.Name = "엑셀저장"
        Me.엑셀저장.Size = New System.Drawing.Size(138, 22)
        Me.엑셀저장.Text = "엑셀저장"
        '열위치변경
        Me.열위치변경.Name = "열위치변경"
        Me.열위치변경.Size = New System.Drawing.Size(138, 22)
        Me.열위치변경.Text = "열위치 변경"
        'frmGTheraphy
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1264, 861)
        Me.Controls.Add(Me.pnlBody)
        Me.Controls.Add(Me.pnlChart)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.PnlTitle)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGTheraphy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "집단 정신치료 기록지"
        Me.PnlTitle.ResumeLayout(False)
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.sprTarget, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTarget_전체, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.tabList.PerformLayout()
        Me.TabControlPanel1.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_전체, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_진료, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.sprHis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHis_과거력조회, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChart.ResumeLayout(False)
        Me.pnlChart.PerformLayout()
        Me.pnlBody.ResumeLayout(False)
        Me.pnlBody.PerformLayout()
        CType(Me.dtpEtime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpStime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmsList.ResumeLayout(False)
        Me.ctmsTarget.ResumeLayout(False)
        Me.ctmsHistory.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
