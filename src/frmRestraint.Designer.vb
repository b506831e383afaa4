Partial Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRestraint))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnAllConf = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnNew = New DevComponents.DotNetBar.ButtonX()
        Me.btnModify = New DevComponents.DotNetBar.ButtonX()
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlLeft = New DevComponents.DotNetBar.PanelEx()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnl_L_02 = New DevComponents.DotNetBar.PanelEx()
        Me.pnlSayuM = New DevExpress.XtraEditors.PanelControl()
        Me.pnlSayuMSpr = New DevExpress.XtraEditors.PanelControl()
        Me.sprSayu = New FarPoint.Win.Spread.FpSpread(FarPoint.Win.Spread.LegacyBehaviors.None, resources.GetObject("pnlSayuMSpr.Controls"))
        Me.sprSayu_Sheet1 = Me.sprSayu.GetSheet(0)
        Me.pnlSayuMTop = New DevExpress.XtraEditors.PanelControl()
        Me.btnSayuAdd = New System.Windows.Forms.Button()
        Me.sprHistory = New FarPoint.Win.Spread.FpSpread()
        Me.CMS_history = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.기록지반복ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprHistory_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlLbar02 = New DevComponents.DotNetBar.PanelEx()
        Me.swbSayuM = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.lblNurseCode = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.pnl_L_01 = New DevComponents.DotNetBar.PanelEx()
        Me.txtPsearch = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlLbar01 = New DevComponents.DotNetBar.PanelEx()
        Me.dtpIbdate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx10 = New DevComponents.DotNetBar.PanelEx()
        Me.cmbcondition = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.cmbListSearch = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.pnlRight = New DevComponents.DotNetBar.PanelEx()
        Me.pnl_R_02 = New DevComponents.DotNetBar.PanelEx()
        Me.TabC = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.pnlNS = New DevComponents.DotNetBar.PanelEx()
        Me.chkAlls = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNSmsg01 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNSmsg02 = New DevExpress.XtraEditors.CheckEdit()
        Me.btnR2Save = New System.Windows.Forms.Button()
        Me.btnR2Search = New System.Windows.Forms.Button()
        Me.btnR1Save = New System.Windows.Forms.Button()
        Me.btnR1Search = New System.Windows.Forms.Button()
        Me.PanelEx15 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx16 = New DevComponents.DotNetBar.PanelEx()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuMonitor = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSymdInput = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEymdInput = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDeleteAll = New DevComponents.DotNetBar.ButtonItem()
        Me.sprRecord = New FarPoint.Win.Spread.FpSpread()
        Me.sprRecord_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx13 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx14 = New DevComponents.DotNetBar.PanelEx()
        Me.Rtb_ExtReason = New System.Windows.Forms.RichTextBox()
        Me.PanelEx11 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx12 = New DevComponents.DotNetBar.PanelEx()
        Me.Rtb_detailReason = New System.Windows.Forms.RichTextBox()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.PanelEx9 = New DevComponents.DotNetBar.PanelEx()
        Me.panel_kind = New DevComponents.DotNetBar.PanelEx()
        Me.chk_kind03 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelEx21 = New DevComponents.DotNetBar.PanelEx()
        Me.chk_kind02_01_B = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind02_01_A = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.chk_kind02_01_C = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind02_01_D = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.chk_kind02_01_E = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txt_kind02_01_EText = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.chk_kind01_01 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind02_04 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind02_03 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind02_02 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind02_01 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind02 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_kind01 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx8 = New DevComponents.DotNetBar.PanelEx()
        Me.chk_Reason07 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Reason06 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Reason05 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Reason04 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Reason03 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Reason02 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Reason01 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx()
        Me.lblHjNow = New DevComponents.DotNetBar.LabelX()
        Me.lblHjx = New DevComponents.DotNetBar.LabelX()
        Me.lblRliSearch = New DevComponents.DotNetBar.LabelX()
        Me.lblRlpSearch = New DevComponents.DotNetBar.LabelX()
        Me.dtpRlTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.lblRlpSdel = New DevComponents.DotNetBar.LabelX()
        Me.lblRliSdel = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx20 = New DevComponents.DotNetBar.PanelEx()
        Me.pb_RlpSign = New System.Windows.Forms.PictureBox()
        Me.PanelEx19 = New DevComponents.DotNetBar.PanelEx()
        Me.pb_RliSign = New System.Windows.Forms.PictureBox()
        Me.txtRlpp2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtRlpp1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblRlpSign = New DevComponents.DotNetBar.LabelX()
        Me.lblRliSign = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.txtRlperformer = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dtpRlYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.txtRlindicator = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.lblShNow = New DevComponents.DotNetBar.LabelX()
        Me.lblshx = New DevComponents.DotNetBar.LabelX()
        Me.lblEfiSearch = New DevComponents.DotNetBar.LabelX()
        Me.lblefpSearch = New DevComponents.DotNetBar.LabelX()
        Me.dtpEfTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.lblefpSdel = New DevComponents.DotNetBar.LabelX()
        Me.lblEfiSdel = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx18 = New DevComponents.DotNetBar.PanelEx()
        Me.pb_efpSign = New System.Windows.Forms.PictureBox()
        Me.PanelEx17 = New DevComponents.DotNetBar.PanelEx()
        Me.pb_efisign = New System.Windows.Forms.PictureBox()
        Me.txtEfpp2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblefpSign = New DevComponents.DotNetBar.LabelX()
        Me.lblEfiSign = New DevComponents.DotNetBar.LabelX()
        Me.lbldoTime = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.txtEfpp1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.txtEfperformer = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dtpEfYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.txtEfindicator = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lbldoDay = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.txtPsAuto = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtbscode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtibymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtjinchal = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtyuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnSearchsk = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txtDiagnosis = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtAge = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtSex = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_R_01 = New DevComponents.DotNetBar.PanelEx()
        Me.chkSugaBool = New DevExpress.XtraEditors.CheckEdit()
        Me.lblAuto = New System.Windows.Forms.Label()
        Me.dtpWrTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.dtpWrYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.chkExtension = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlTop.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnl_L_02.SuspendLayout()
        CType(Me.pnlSayuM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSayuM.SuspendLayout()
        CType(Me.pnlSayuMSpr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSayuMSpr.SuspendLayout()
        CType(Me.sprSayu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSayuMTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSayuMTop.SuspendLayout()
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_history.SuspendLayout()
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLbar02.SuspendLayout()
        Me.pnl_L_01.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLbar01.SuspendLayout()
        CType(Me.dtpIbdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx10.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnl_R_02.SuspendLayout()
        CType(Me.TabC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.pnlNS.SuspendLayout()
        CType(Me.chkAlls.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNSmsg01.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNSmsg02.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx16.SuspendLayout()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprRecord_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx14.SuspendLayout()
        Me.PanelEx12.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.panel_kind.SuspendLayout()
        Me.PanelEx21.SuspendLayout()
        Me.PanelEx8.SuspendLayout()
        Me.PanelEx6.SuspendLayout()
        CType(Me.dtpRlTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx20.SuspendLayout()
        CType(Me.pb_RlpSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx19.SuspendLayout()
        CType(Me.pb_RliSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpRlYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx4.SuspendLayout()
        CType(Me.dtpEfTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx18.SuspendLayout()
        CType(Me.pb_efpSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx17.SuspendLayout()
        CType(Me.pb_efisign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEfYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.pnl_R_01.SuspendLayout()
        CType(Me.chkSugaBool.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpWrTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpWrYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.btnAllConf)
        Me.pnlTop.Controls.Add(Me.btnSave)
        Me.pnlTop.Controls.Add(Me.btnNew)
        Me.pnlTop.Controls.Add(Me.btnModify)
        Me.pnlTop.Controls.Add(Me.btnDelete)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1281, 35)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 0
        '
        'btnAllConf
        '
        Me.btnAllConf.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAllConf.BackColor = System.Drawing.Color.Salmon
        Me.btnAllConf.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnAllConf.CustomColorName = "MyColors1"
        Me.btnAllConf.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnAllConf.Image = CType(resources.GetObject("btnAllConf.Image"), System.Drawing.Image)
        Me.btnAllConf.Location = New System.Drawing.Point(585, 1)
        Me.btnAllConf.Name = "btnAllConf"
        Me.btnAllConf.Size = New System.Drawing.Size(102, 33)
        Me.btnAllConf.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnAllConf.SymbolColor = System.Drawing.Color.White
        Me.btnAllConf.TabIndex = 14
        Me.btnAllConf.TabStop = False
        Me.btnAllConf.Text = "일괄확인"
        Me.btnAllConf.TextColor = System.Drawing.Color.White
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSave.CustomColorName = "MyColors1"
        Me.btnSave.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(811, 1)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(93, 33)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnSave.SymbolColor = System.Drawing.Color.White
        Me.btnSave.TabIndex = 13
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "새로저장"
        Me.btnSave.TextColor = System.Drawing.Color.White
        '
        'btnNew
        '
        Me.btnNew.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnNew.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnNew.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnNew.CustomColorName = "MyColors1"
        Me.btnNew.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.Location = New System.Drawing.Point(708, 1)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(102, 33)
        Me.btnNew.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnNew.SymbolColor = System.Drawing.Color.White
        Me.btnNew.TabIndex = 12
        Me.btnNew.TabStop = False
        Me.btnNew.Text = "새로작성"
        Me.btnNew.TextColor = System.Drawing.Color.White
        '
        'btnModify
        '
        Me.btnModify.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnModify.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnModify.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnModify.CustomColorName = "MyColors1"
        Me.btnModify.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnModify.Image = CType(resources.GetObject("btnModify.Image"), System.Drawing.Image)
        Me.btnModify.Location = New System.Drawing.Point(905, 1)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(93, 33)
        Me.btnModify.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnModify.SymbolColor = System.Drawing.Color.White
        Me.btnModify.TabIndex = 10
        Me.btnModify.TabStop = False
        Me.btnModify.Text = "수정저장"
        Me.btnModify.TextColor = System.Drawing.Color.White
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDelete.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnDelete.CustomColorName = "MyColors1"
        Me.btnDelete.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(999, 1)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(93, 33)
        Me.btnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnDelete.SymbolColor = System.Drawing.Color.White
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "삭제"
        Me.btnDelete.TextColor = System.Drawing.Color.White
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.CustomColorName = "MyColors1"
        Me.btnExit.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(1187, 1)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 33)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnExit.SymbolColor = System.Drawing.Color.White
        Me.btnExit.TabIndex = 9
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "종료"
        Me.btnExit.TextColor = System.Drawing.Color.White
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.CustomColorName = "MyColors1"
        Me.btnPrint.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(1093, 1)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(93, 33)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnPrint.SymbolColor = System.Drawing.Color.White
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.TabStop = False
        Me.btnPrint.Text = "출력"
        Me.btnPrint.TextColor = System.Drawing.Color.White
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("맑은 고딕", 15.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.Location = New System.Drawing.Point(6, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(266, 23)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "격리 · 강박 기록지"
        '
        'pnlLeft
        '
        Me.pnlLeft.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlLeft.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlLeft.Controls.Add(Me.Splitter1)
        Me.pnlLeft.Controls.Add(Me.pnl_L_02)
        Me.pnlLeft.Controls.Add(Me.pnl_L_01)
        Me.pnlLeft.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 35)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(411, 826)
        Me.pnlLeft.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlLeft.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlLeft.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlLeft.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlLeft.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlLeft.Style.GradientAngle = 90
        Me.pnlLeft.TabIndex = 7
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 533)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(411, 3)
        Me.Splitter1.TabIndex = 14
        Me.Splitter1.TabStop = False
        '
        'pnl_L_02
        '
        Me.pnl_L_02.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_L_02.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_L_02.Controls.Add(Me.pnlSayuM)
        Me.pnl_L_02.Controls.Add(Me.sprHistory)
        Me.pnl_L_02.Controls.Add(Me.pnlLbar02)
        Me.pnl_L_02.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_L_02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_L_02.Location = New System.Drawing.Point(0, 533)
        Me.pnl_L_02.Name = "pnl_L_02"
        Me.pnl_L_02.Size = New System.Drawing.Size(411, 293)
        Me.pnl_L_02.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_L_02.Style.BackColor1.Color = System.Drawing.Color.AliceBlue
        Me.pnl_L_02.Style.BackColor2.Color = System.Drawing.Color.AliceBlue
        Me.pnl_L_02.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_L_02.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_L_02.Style.GradientAngle = 90
        Me.pnl_L_02.TabIndex = 7
        '
        'pnlSayuM
        '
        Me.pnlSayuM.Controls.Add(Me.pnlSayuMSpr)
        Me.pnlSayuM.Controls.Add(Me.pnlSayuMTop)
        Me.pnlSayuM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSayuM.Location = New System.Drawing.Point(0, 40)
        Me.pnlSayuM.Name = "pnlSayuM"
        Me.pnlSayuM.Size = New System.Drawing.Size(411, 253)
        Me.pnlSayuM.TabIndex = 9
        Me.pnlSayuM.Visible = False
        '
        'pnlSayuMSpr
        '
        Me.pnlSayuMSpr.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlSayuMSpr.Controls.Add(Me.sprSayu)
        Me.pnlSayuMSpr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSayuMSpr.Location = New System.Drawing.Point(2, 35)
        Me.pnlSayuMSpr.Name = "pnlSayuMSpr"
        Me.pnlSayuMSpr.Size = New System.Drawing.Size(407, 216)
        Me.pnlSayuMSpr.TabIndex = 1
        '
        'sprSayu
        '
        Me.sprSayu.AccessibleDescription = "Book1, Sheet1, Row 0, Column 0"
        Me.sprSayu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSayu.Font = New System.Drawing.Font("맑은 고딕", 11.0!)
        Me.sprSayu.Location = New System.Drawing.Point(0, 0)
        Me.sprSayu.Name = "sprSayu"
        Me.sprSayu.Size = New System.Drawing.Size(407, 216)
        Me.sprSayu.TabIndex = 0
        '
        'pnlSayuMTop
        '
        Me.pnlSayuMTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlSayuMTop.Controls.Add(Me.btnSayuAdd)
        Me.pnlSayuMTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSayuMTop.Location = New System.Drawing.Point(2, 2)
        Me.pnlSayuMTop.Name = "pnlSayuMTop"
        Me.pnlSayuMTop.Size = New System.Drawing.Size(407, 33)
        Me.pnlSayuMTop.TabIndex = 0
        '
        'btnSayuAdd
        '
        Me.btnSayuAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSayuAdd.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSayuAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSayuAdd.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSayuAdd.ForeColor = System.Drawing.Color.White
        Me.btnSayuAdd.Location = New System.Drawing.Point(12, 4)
        Me.btnSayuAdd.Name = "btnSayuAdd"
        Me.btnSayuAdd.Size = New System.Drawing.Size(81, 25)
        Me.btnSayuAdd.TabIndex = 59
        Me.btnSayuAdd.Text = "사유 등록"
        Me.btnSayuAdd.UseVisualStyleBackColor = False
        '
        'sprHistory
        '
        Me.sprHistory.AccessibleDescription = ""
        Me.sprHistory.ContextMenuStrip = Me.CMS_history
        Me.sprHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprHistory.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprHistory.Location = New System.Drawing.Point(0, 40)
        Me.sprHistory.Name = "sprHistory"
        Me.sprHistory.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHistory_Sheet1})
        Me.sprHistory.Size = New System.Drawing.Size(411, 253)
        Me.sprHistory.TabIndex = 5
        Me.sprHistory.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CMS_history
        '
        Me.CMS_history.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.기록지반복ToolStripMenuItem})
        Me.CMS_history.Name = "CMS_history"
        Me.CMS_history.Size = New System.Drawing.Size(139, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(138, 22)
        Me.ToolStripMenuItem1.Text = "기록지 삭제"
        '
        '기록지반복ToolStripMenuItem
        '
        Me.기록지반복ToolStripMenuItem.Name = "기록지반복ToolStripMenuItem"
        Me.기록지반복ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.기록지반복ToolStripMenuItem.Text = "기록지 반복"
        '
        'sprHistory_Sheet1
        '
        Me.sprHistory_Sheet1.Reset()
        Me.sprHistory_Sheet1.SheetName = "Sheet1"
        Me.sprHistory_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHistory_Sheet1.ColumnCount = 6
        Me.sprHistory_Sheet1.RowCount = 0
        Me.sprHistory_Sheet1.ActiveColumnIndex = -1
        Me.sprHistory_Sheet1.ActiveRowIndex = -1
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprHistory_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "작성날짜"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "작성시간"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "상태"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "시행시간"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "해제시간"
        Me.sprHistory_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "auto"
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(0).Label = "작성날짜"
        Me.sprHistory_Sheet1.Columns.Get(0).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(0).Tag = "작성날짜"
        Me.sprHistory_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(0).Width = 75.0!
        Me.sprHistory_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(1).Label = "작성시간"
        Me.sprHistory_Sheet1.Columns.Get(1).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(1).Tag = "작성시간"
        Me.sprHistory_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(1).Width = 75.0!
        Me.sprHistory_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(2).Label = "상태"
        Me.sprHistory_Sheet1.Columns.Get(2).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(2).Tag = "상태"
        Me.sprHistory_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(2).Width = 68.0!
        Me.sprHistory_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(3).Label = "시행시간"
        Me.sprHistory_Sheet1.Columns.Get(3).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(3).Tag = "시행시간"
        Me.sprHistory_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(3).Width = 75.0!
        Me.sprHistory_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(4).Label = "해제시간"
        Me.sprHistory_Sheet1.Columns.Get(4).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(4).Tag = "해제시간"
        Me.sprHistory_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.Columns.Get(4).Width = 75.0!
        Me.sprHistory_Sheet1.Columns.Get(5).Label = "auto"
        Me.sprHistory_Sheet1.Columns.Get(5).Locked = True
        Me.sprHistory_Sheet1.Columns.Get(5).Tag = "auto"
        Me.sprHistory_Sheet1.Columns.Get(5).Width = 39.0!
        Me.sprHistory_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprHistory_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprHistory_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprHistory_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprHistory_Sheet1.RowHeader.Visible = False
        Me.sprHistory_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprHistory_Sheet1.SheetCornerStyle.Locked = False
        Me.sprHistory_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHistory_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlLbar02
        '
        Me.pnlLbar02.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlLbar02.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlLbar02.Controls.Add(Me.swbSayuM)
        Me.pnlLbar02.Controls.Add(Me.lblNurseCode)
        Me.pnlLbar02.Controls.Add(Me.LabelX3)
        Me.pnlLbar02.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlLbar02.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLbar02.Location = New System.Drawing.Point(0, 0)
        Me.pnlLbar02.Name = "pnlLbar02"
        Me.pnlLbar02.Size = New System.Drawing.Size(411, 40)
        Me.pnlLbar02.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlLbar02.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.pnlLbar02.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.pnlLbar02.Style.Border = DevComponents.DotNetBar.eBorderType.Sunken
        Me.pnlLbar02.Style.BorderColor.Color = System.Drawing.Color.White
        Me.pnlLbar02.Style.BorderSide = CType((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
        Me.pnlLbar02.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlLbar02.Style.GradientAngle = 90
        Me.pnlLbar02.TabIndex = 4
        '
        'swbSayuM
        '
        Me.swbSayuM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.swbSayuM.Location = New System.Drawing.Point(347, 11)
        Me.swbSayuM.Name = "swbSayuM"
        Me.swbSayuM.Size = New System.Drawing.Size(56, 21)
        Me.swbSayuM.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.swbSayuM.SwitchWidth = 26
        Me.swbSayuM.TabIndex = 94
        '
        'lblNurseCode
        '
        Me.lblNurseCode.AutoSize = True
        Me.lblNurseCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblNurseCode.FontBold = True
        Me.lblNurseCode.ForeColor = System.Drawing.Color.Blue
        Me.lblNurseCode.Location = New System.Drawing.Point(204, 13)
        Me.lblNurseCode.Name = "lblNurseCode"
        Me.lblNurseCode.Size = New System.Drawing.Size(150, 18)
        Me.lblNurseCode.Symbol = ChrW(&HF0DA)
        Me.lblNurseCode.SymbolSize = 10.0!
        Me.lblNurseCode.TabIndex = 95
        Me.lblNurseCode.Text = "등록된 모니터링 사유"
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("맑은 고딕", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX3.Location = New System.Drawing.Point(14, 9)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(146, 23)
        Me.LabelX3.TabIndex = 1
        Me.LabelX3.Text = "환자별 서식 과거력"
        '
        'pnl_L_01
        '
        Me.pnl_L_01.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_L_01.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_L_01.Controls.Add(Me.txtPsearch)
        Me.pnl_L_01.Controls.Add(Me.sprList)
        Me.pnl_L_01.Controls.Add(Me.pnlLbar01)
        Me.pnl_L_01.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_L_01.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_L_01.Location = New System.Drawing.Point(0, 0)
        Me.pnl_L_01.Name = "pnl_L_01"
        Me.pnl_L_01.Size = New System.Drawing.Size(411, 533)
        Me.pnl_L_01.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_L_01.Style.BackColor1.Color = System.Drawing.Color.AliceBlue
        Me.pnl_L_01.Style.BackColor2.Color = System.Drawing.Color.AliceBlue
        Me.pnl_L_01.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_L_01.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_L_01.Style.GradientAngle = 90
        Me.pnl_L_01.TabIndex = 0
        '
        'txtPsearch
        '
        Me.txtPsearch.Border.Class = "TextBoxBorder"
        Me.txtPsearch.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPsearch.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtPsearch.Location = New System.Drawing.Point(72, 89)
        Me.txtPsearch.Name = "txtPsearch"
        Me.txtPsearch.PreventEnterBeep = True
        Me.txtPsearch.Size = New System.Drawing.Size(63, 21)
        Me.txtPsearch.TabIndex = 8
        Me.txtPsearch.Visible = False
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = ""
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Location = New System.Drawing.Point(0, 65)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(411, 468)
        Me.sprList.TabIndex = 4
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 9
        Me.sprList_Sheet1.RowCount = 0
        Me.sprList_Sheet1.ActiveColumnIndex = -1
        Me.sprList_Sheet1.ActiveRowIndex = -1
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "수진자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "성"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "나이"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "병실"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "입원일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "진료실"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "사업자"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(1).Label = "수진자"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "수진자"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 75.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "성"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "성"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 19.0!
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Label = "나이"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "나이"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 32.0!
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "병실"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "병실"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 44.0!
        Me.sprList_Sheet1.Columns.Get(5).Label = "입원일자"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "입원일자"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 69.0!
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Label = "유형"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "유형"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Label = "진료실"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "진료실"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 43.0!
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Label = "사업자"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Tag = "사업자"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        InitializeMonitoringTab()
        InitializeKindsAndReasons()
        InitializeEffectAndRelease()
        InitializePatientPanel()
    End Sub
End Class
