Partial Class MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIMain))
        Dim MCountryCombo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grd_Unassigned_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim shd_Today_DesignTimeLayout As Janus.Windows.Schedule.ScheduleLayout = New Janus.Windows.Schedule.ScheduleLayout()
        Dim grd_Deadlines_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.RibbonStatusBar1 = New Janus.Windows.Ribbon.RibbonStatusBar()
        Me.lbl_StatusUser = New Janus.Windows.Ribbon.LabelCommand()
        Me.bt_StatusLogin = New Janus.Windows.Ribbon.ButtonCommand()
        Me.cmdDownloadCheck = New Janus.Windows.Ribbon.LabelCommand()
        Me.lblVersion = New Janus.Windows.Ribbon.LabelCommand()
        Me.Ribbon1 = New Janus.Windows.Ribbon.Ribbon()
        Me.bst_History = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl1 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_Document1 = New System.Windows.Forms.Button()
        Me.bt_Document5 = New System.Windows.Forms.Button()
        Me.bt_Document4 = New System.Windows.Forms.Button()
        Me.bt_Document3 = New System.Windows.Forms.Button()
        Me.bt_Document2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlUser = New System.Windows.Forms.Panel()
        Me.bt_ClientHistory1 = New System.Windows.Forms.Button()
        Me.bt_ClientHistory5 = New System.Windows.Forms.Button()
        Me.bt_ClientHistory4 = New System.Windows.Forms.Button()
        Me.bt_ClientHistory3 = New System.Windows.Forms.Button()
        Me.bt_ClientHistory2 = New System.Windows.Forms.Button()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.bst_Settings = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl2 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.lbl_SoftSettings5 = New System.Windows.Forms.Label()
        Me.lbl_SoftSettings4 = New System.Windows.Forms.Label()
        Me.lbl_SoftSettings3 = New System.Windows.Forms.Label()
        Me.lbl_SoftSettings2 = New System.Windows.Forms.Label()
        Me.lbl_SoftSettings1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.gp_Info2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.bt_Agreement = New Janus.Windows.EditControls.UIButton()
        Me.lbl_InfoSoftware5 = New System.Windows.Forms.Label()
        Me.lbl_InfoSoftware4 = New System.Windows.Forms.Label()
        Me.lbl_InfoSoftware3 = New System.Windows.Forms.Label()
        Me.bt_SoftwareInformation = New Janus.Windows.EditControls.UIButton()
        Me.lbl_InfoSoftware2 = New System.Windows.Forms.Label()
        Me.lbl_InfoSoftware1 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.bst_Backup = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl3 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.opt_RestoreAttached = New System.Windows.Forms.RadioButton()
        Me.opt_RestoreMerged = New System.Windows.Forms.RadioButton()
        Me.opt_RestoreTemplate = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.bt_Restore = New Janus.Windows.EditControls.UIButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.opt_BackupAttached = New System.Windows.Forms.RadioButton()
        Me.opt_BackupMerged = New System.Windows.Forms.RadioButton()
        Me.opt_BackupTemplate = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bt_Backup = New Janus.Windows.EditControls.UIButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.bt_FullRestore = New Janus.Windows.EditControls.UIButton()
        Me.bt_FullBackup = New Janus.Windows.EditControls.UIButton()
        Me.lblBackupRestore = New System.Windows.Forms.Label()
        Me.bst_PracticeDetails = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl4 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.bt_PresenterSave = New Janus.Windows.EditControls.UIButton()
        Me.bt_PresenterEdit = New Janus.Windows.EditControls.UIButton()
        Me.gp_General = New System.Windows.Forms.GroupBox()
        Me.MCountryCombo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.tb_County = New System.Windows.Forms.TextBox()
        Me.tb_Fax = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tb_Postcode = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tb_Email = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tb_Phone = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tb_PresenterName = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tb_PostTown = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tb_Add2 = New System.Windows.Forms.TextBox()
        Me.tb_Add1 = New System.Windows.Forms.TextBox()
        Me.lb_OfficerServiceAddress = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.bst_Registrations = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl5 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.bst_Users = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl6 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grp_User_DayShift = New System.Windows.Forms.GroupBox()
        Me.cb_User_rdo_Friday = New System.Windows.Forms.RadioButton()
        Me.cb_User_rdo_Leave = New System.Windows.Forms.RadioButton()
        Me.lbl_User_DayShift = New System.Windows.Forms.Label()
        Me.lnk_BRAROZOOpenSpace = New System.Windows.Forms.LinkLabel()
        Me.lbl_TestMaxMessage = New System.Windows.Forms.Label()
        Me.btn_TestBRAROZOCredentials = New System.Windows.Forms.Button()
        Me.tb_OSPassword = New System.Windows.Forms.TextBox()
        Me.tb_OSUsername = New System.Windows.Forms.TextBox()
        Me.lblOSPass = New System.Windows.Forms.Label()
        Me.lblOSName = New System.Windows.Forms.Label()
        Me.lblOpenspaceHeader = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cb_User_rdo_Workflow = New System.Windows.Forms.RadioButton()
        Me.cb_User_rdo_StartNow = New System.Windows.Forms.RadioButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.clb_User_OtherUsers = New System.Windows.Forms.CheckedListBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btn_UserDescriptions = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btn_UserOptionsSave = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn_User_Password = New System.Windows.Forms.Button()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.lblPasswordHeader = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cb_User_Printer = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cbo_User_CommStatus = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cbo_User_CommDirection = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cbo_User_CommType = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cbo_User_SavePrompting = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tb_User_NotesNum = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cb_User_NotesTree = New System.Windows.Forms.CheckBox()
        Me.cb_User_TodaysTasks = New System.Windows.Forms.CheckBox()
        Me.grpInitialView = New System.Windows.Forms.GroupBox()
        Me.rb_User_Comms = New System.Windows.Forms.RadioButton()
        Me.rb_User_Reports = New System.Windows.Forms.RadioButton()
        Me.rb_User_Timesheets = New System.Windows.Forms.RadioButton()
        Me.rb_User_Billing = New System.Windows.Forms.RadioButton()
        Me.rb_User_Clients = New System.Windows.Forms.RadioButton()
        Me.rb_User_Tasks = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.bt_Help = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bsbtn_LogMeIn = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bt_Options = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bt_Registration = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Support = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl8 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btn_Export = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lbl_ZIPCloudTax = New System.Windows.Forms.Label()
        Me.btn_ImportZIPCloud = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btn_ImportCSVCustom = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btn_ImportCSVBrarozo = New System.Windows.Forms.Button()
        Me.lbl_ImportComp = New System.Windows.Forms.Label()
        Me.lbl_ImportIndy = New System.Windows.Forms.Label()
        Me.lbl_ImportLanviria = New System.Windows.Forms.Label()
        Me.lbl_ImportXML = New System.Windows.Forms.Label()
        Me.lbl_ImportCSV = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btn_ImportXML = New System.Windows.Forms.Button()
        Me.btn_ImportLanviria = New System.Windows.Forms.Button()
        Me.btn_ImportComp = New System.Windows.Forms.Button()
        Me.btn_ImportIndy = New System.Windows.Forms.Button()
        Me.btn_ImportCSVLanviria = New System.Windows.Forms.Button()
        Me.bt_Exit = New Janus.Windows.Ribbon.ButtonCommand()
        Me.il_OtherMods = New System.Windows.Forms.ImageList(Me.components)
        Me.rbtClients = New Janus.Windows.Ribbon.RibbonTab()
        Me.rGrp_ModulesC = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbtn_TaxC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_TrustsC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_CTaxC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_AccPlusC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_AccProdC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_PayrollC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_P11DC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_VATF = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbt_Tasks = New Janus.Windows.Ribbon.RibbonTab()
        Me.rtabCommunications = New Janus.Windows.Ribbon.RibbonTab()
        Me.rbtTimesheets = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonTab2 = New Janus.Windows.Ribbon.RibbonTab()
        Me.rbtBilling = New Janus.Windows.Ribbon.RibbonTab()
        Me.ribTab_Reports = New Janus.Windows.Ribbon.RibbonTab()
        Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand4 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.BackstageTabControl7 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.BackstageTab1 = New Janus.Windows.Ribbon.BackstageTab()
        Me.hlpProvider = New System.Windows.Forms.HelpProvider()
        Me.MainPanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pnl_Unassinged = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnl_UnassingedContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grd_Unassigned = New Janus.Windows.GridEX.GridEX()
        Me.pnl_Today = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnl_TodayContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.shd_Today = New Janus.Windows.Schedule.Schedule()
        Me.img_Tasks = New System.Windows.Forms.ImageList(Me.components)
        Me.pnl_Deadlines = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnl_DeadlinesContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grd_Deadlines = New Janus.Windows.GridEX.GridEX()
        Me.uiPanelTasks = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.pnl_Search = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnlSearchContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.EditBox1 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.pnl_OrderBy = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.SyncWorker = New System.ComponentModel.BackgroundWorker()
        Me.SyncTimer = New System.Windows.Forms.Timer(Me.components)
        Me.UpdateCheck = New System.ComponentModel.BackgroundWorker()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.RibbonGroup2 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.RibbonGroup3 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.UpgradeWorker = New System.ComponentModel.BackgroundWorker()
        Me.bg_ShowReminder = New System.ComponentModel.BackgroundWorker()
        Me.ReminderTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ep_Main = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageTabControl1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlUser.SuspendLayout()
        Me.BackstageTabControl2.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gp_Info2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_Info2.SuspendLayout()
        Me.BackstageTabControl3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.BackstageTabControl4.SuspendLayout()
        Me.gp_General.SuspendLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageTabControl6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grp_User_DayShift.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpInitialView.SuspendLayout()
        Me.BackstageTabControl8.SuspendLayout()
        CType(Me.MainPanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl_Unassinged, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Unassinged.SuspendLayout()
        Me.pnl_UnassingedContainer.SuspendLayout()
        CType(Me.grd_Unassigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl_Today, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Today.SuspendLayout()
        Me.pnl_TodayContainer.SuspendLayout()
        CType(Me.shd_Today, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl_Deadlines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Deadlines.SuspendLayout()
        Me.pnl_DeadlinesContainer.SuspendLayout()
        CType(Me.grd_Deadlines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelTasks.SuspendLayout()
        CType(Me.pnl_Search, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Search.SuspendLayout()
        Me.pnlSearchContainer.SuspendLayout()
        CType(Me.pnl_OrderBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.lbl_StatusUser, Me.bt_StatusLogin})
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 627)
        Me.RibbonStatusBar1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.RightPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.cmdDownloadCheck, Me.lblVersion})
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1308, 32)
        Me.RibbonStatusBar1.SuperTipComponent.AutoPopDelay = 2000
        Me.RibbonStatusBar1.SuperTipComponent.ImageList = Nothing
        Me.RibbonStatusBar1.TabIndex = 0
        Me.RibbonStatusBar1.Text = "RibbonStatusBar1"
        '
        'lbl_StatusUser
        '
        Me.lbl_StatusUser.Key = "LabelCommand1"
        Me.lbl_StatusUser.Name = "lbl_StatusUser"
        Me.lbl_StatusUser.Text = "Logged in user : "
        '
        'bt_StatusLogin
        '
        Me.bt_StatusLogin.Key = "ButtonCommand1"
        Me.bt_StatusLogin.Name = "bt_StatusLogin"
        Me.bt_StatusLogin.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_StatusLogin.Style = Janus.Windows.Ribbon.CommandStyle.TextOnly
        Me.bt_StatusLogin.Text = "Logoff"
        '
        'cmdDownloadCheck
        '
        Me.cmdDownloadCheck.Description = "A New Update is available"
        Me.cmdDownloadCheck.Image = CType(resources.GetObject("cmdDownloadCheck.Image"), System.Drawing.Image)
        Me.cmdDownloadCheck.Key = "CmdCheck"
        Me.cmdDownloadCheck.Name = "cmdDownloadCheck"
        Me.cmdDownloadCheck.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.cmdDownloadCheck.Text = "A New Update is available"
        Me.cmdDownloadCheck.Visible = False
        '
        'lblVersion
        '
        Me.lblVersion.Key = "lblversion"
        Me.lblVersion.Name = "lblVersion"
        '
        'Ribbon1
        '
        Me.Ribbon1.AllowMinimize = False
        Me.Ribbon1.BackstageCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.bst_History, Me.bst_Settings, Me.bst_Backup, Me.bst_PracticeDetails, Me.bst_Registrations, Me.bst_Users, Me.bt_Help, Me.bsbtn_LogMeIn, Me.bt_Options, Me.bt_Registration, Me.btn_Support, Me.bt_Exit})
        Me.Ribbon1.BackstageMenuData = resources.GetString("Ribbon1.BackstageMenuData")
        Me.Ribbon1.EnableGlassEffect = False
        Me.Ribbon1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon1.HelpButton.Key = "HelpButton"
        Me.Ribbon1.HelpButton.Visible = True
        Me.Ribbon1.ImageList = Me.il_OtherMods
        Me.Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Ribbon1.MinimizeOnDoubleClick = False
        Me.Ribbon1.Name = "Ribbon1"
        Me.Ribbon1.QuickAccessCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.bt_Options, Me.bsbtn_LogMeIn})
        Me.Ribbon1.Size = New System.Drawing.Size(1308, 145)
        Me.Ribbon1.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon1.SuperTipComponent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon1.SuperTipComponent.ImageList = Me.il_OtherMods
        Me.Ribbon1.TabIndex = 1
        Me.Ribbon1.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rbtClients, Me.rbt_Tasks, Me.rtabCommunications, Me.rbtTimesheets, Me.RibbonTab2, Me.rbtBilling, Me.ribTab_Reports})
        Me.Ribbon1.Text = ""
        Me.Ribbon1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'bst_History
        '
        Me.bst_History.Font = Nothing
        Me.bst_History.Image = CType(resources.GetObject("bst_History.Image"), System.Drawing.Image)
        Me.bst_History.Key = "BackstageTab1"
        Me.bst_History.Name = "bst_History"
        Me.bst_History.TabPage = Me.BackstageTabControl1
        Me.bst_History.Text = "History"
        '
        'BackstageTabControl1
        '
        Me.BackstageTabControl1.Controls.Add(Me.Label5)
        Me.BackstageTabControl1.Controls.Add(Me.Panel1)
        Me.BackstageTabControl1.Controls.Add(Me.Label3)
        Me.BackstageTabControl1.Controls.Add(Me.Label2)
        Me.BackstageTabControl1.Controls.Add(Me.pnlUser)
        Me.BackstageTabControl1.Controls.Add(Me.lblInfo)
        Me.BackstageTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl1.Name = "BackstageTabControl1"
        Me.BackstageTabControl1.Size = New System.Drawing.Size(1105, 601)
        Me.BackstageTabControl1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(43, 402)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 17)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Document History"
        Me.Label5.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.bt_Document1)
        Me.Panel1.Controls.Add(Me.bt_Document5)
        Me.Panel1.Controls.Add(Me.bt_Document4)
        Me.Panel1.Controls.Add(Me.bt_Document3)
        Me.Panel1.Controls.Add(Me.bt_Document2)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(43, 432)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(826, 249)
        Me.Panel1.TabIndex = 43
        Me.Panel1.Visible = False
        '
        'bt_Document1
        '
        Me.bt_Document1.Location = New System.Drawing.Point(19, 22)
        Me.bt_Document1.Name = "bt_Document1"
        Me.bt_Document1.Size = New System.Drawing.Size(506, 39)
        Me.bt_Document1.TabIndex = 76
        Me.bt_Document1.Text = "Doc1"
        Me.bt_Document1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_Document1.UseVisualStyleBackColor = True
        Me.bt_Document1.Visible = False
        '
        'bt_Document5
        '
        Me.bt_Document5.Location = New System.Drawing.Point(19, 182)
        Me.bt_Document5.Name = "bt_Document5"
        Me.bt_Document5.Size = New System.Drawing.Size(506, 39)
        Me.bt_Document5.TabIndex = 74
        Me.bt_Document5.Text = "Doc5"
        Me.bt_Document5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_Document5.UseVisualStyleBackColor = True
        Me.bt_Document5.Visible = False
        '
        'bt_Document4
        '
        Me.bt_Document4.Location = New System.Drawing.Point(19, 142)
        Me.bt_Document4.Name = "bt_Document4"
        Me.bt_Document4.Size = New System.Drawing.Size(506, 39)
        Me.bt_Document4.TabIndex = 73
        Me.bt_Document4.Text = "Doc4"
        Me.bt_Document4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_Document4.UseVisualStyleBackColor = True
        Me.bt_Document4.Visible = False
        '
        'bt_Document3
        '
        Me.bt_Document3.Location = New System.Drawing.Point(19, 102)
        Me.bt_Document3.Name = "bt_Document3"
        Me.bt_Document3.Size = New System.Drawing.Size(506, 39)
        Me.bt_Document3.TabIndex = 72
        Me.bt_Document3.Text = "Doc3"
        Me.bt_Document3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_Document3.UseVisualStyleBackColor = True
        Me.bt_Document3.Visible = False
        '
        'bt_Document2
        '
        Me.bt_Document2.Location = New System.Drawing.Point(19, 62)
        Me.bt_Document2.Name = "bt_Document2"
        Me.bt_Document2.Size = New System.Drawing.Size(506, 39)
        Me.bt_Document2.TabIndex = 71
        Me.bt_Document2.Text = "Doc2"
        Me.bt_Document2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_Document2.UseVisualStyleBackColor = True
        Me.bt_Document2.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(14, 698)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(531, 19)
        Me.Label6.TabIndex = 69
        Me.Label6.Tag = "                                     "
        Me.Label6.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Location = New System.Drawing.Point(43, 373)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(531, 19)
        Me.Label3.TabIndex = 42
        Me.Label3.Tag = "                                     "
        Me.Label3.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(42, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 17)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Client History"
        '
        'pnlUser
        '
        Me.pnlUser.Controls.Add(Me.bt_ClientHistory1)
        Me.pnlUser.Controls.Add(Me.bt_ClientHistory5)
        Me.pnlUser.Controls.Add(Me.bt_ClientHistory4)
        Me.pnlUser.Controls.Add(Me.bt_ClientHistory3)
        Me.pnlUser.Controls.Add(Me.bt_ClientHistory2)
        Me.pnlUser.Controls.Add(Me.Label88)
        Me.pnlUser.Location = New System.Drawing.Point(41, 125)
        Me.pnlUser.Name = "pnlUser"
        Me.pnlUser.Size = New System.Drawing.Size(825, 245)
        Me.pnlUser.TabIndex = 40
        '
        'bt_ClientHistory1
        '
        Me.bt_ClientHistory1.Location = New System.Drawing.Point(19, 22)
        Me.bt_ClientHistory1.Name = "bt_ClientHistory1"
        Me.bt_ClientHistory1.Size = New System.Drawing.Size(506, 39)
        Me.bt_ClientHistory1.TabIndex = 76
        Me.bt_ClientHistory1.Text = "Client 1"
        Me.bt_ClientHistory1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_ClientHistory1.UseVisualStyleBackColor = True
        Me.bt_ClientHistory1.Visible = False
        '
        'bt_ClientHistory5
        '
        Me.bt_ClientHistory5.Location = New System.Drawing.Point(19, 182)
        Me.bt_ClientHistory5.Name = "bt_ClientHistory5"
        Me.bt_ClientHistory5.Size = New System.Drawing.Size(506, 39)
        Me.bt_ClientHistory5.TabIndex = 74
        Me.bt_ClientHistory5.Text = "Client 5"
        Me.bt_ClientHistory5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_ClientHistory5.UseVisualStyleBackColor = True
        Me.bt_ClientHistory5.Visible = False
        '
        'bt_ClientHistory4
        '
        Me.bt_ClientHistory4.Location = New System.Drawing.Point(19, 142)
        Me.bt_ClientHistory4.Name = "bt_ClientHistory4"
        Me.bt_ClientHistory4.Size = New System.Drawing.Size(506, 39)
        Me.bt_ClientHistory4.TabIndex = 73
        Me.bt_ClientHistory4.Text = "Client 4"
        Me.bt_ClientHistory4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_ClientHistory4.UseVisualStyleBackColor = True
        Me.bt_ClientHistory4.Visible = False
        '
        'bt_ClientHistory3
        '
        Me.bt_ClientHistory3.Location = New System.Drawing.Point(19, 102)
        Me.bt_ClientHistory3.Name = "bt_ClientHistory3"
        Me.bt_ClientHistory3.Size = New System.Drawing.Size(506, 39)
        Me.bt_ClientHistory3.TabIndex = 72
        Me.bt_ClientHistory3.Text = "Client 3"
        Me.bt_ClientHistory3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_ClientHistory3.UseVisualStyleBackColor = True
        Me.bt_ClientHistory3.Visible = False
        '
        'bt_ClientHistory2
        '
        Me.bt_ClientHistory2.Location = New System.Drawing.Point(19, 62)
        Me.bt_ClientHistory2.Name = "bt_ClientHistory2"
        Me.bt_ClientHistory2.Size = New System.Drawing.Size(506, 39)
        Me.bt_ClientHistory2.TabIndex = 71
        Me.bt_ClientHistory2.Text = "Client 2"
        Me.bt_ClientHistory2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_ClientHistory2.UseVisualStyleBackColor = True
        Me.bt_ClientHistory2.Visible = False
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(14, 698)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(531, 19)
        Me.Label88.TabIndex = 69
        Me.Label88.Tag = "                                     "
        Me.Label88.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(40, 24)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(71, 25)
        Me.lblInfo.TabIndex = 24
        Me.lblInfo.Text = "History"
        '
        'bst_Settings
        '
        Me.bst_Settings.Font = Nothing
        Me.bst_Settings.Image = CType(resources.GetObject("bst_Settings.Image"), System.Drawing.Image)
        Me.bst_Settings.Key = "BackstageTab2"
        Me.bst_Settings.Name = "bst_Settings"
        Me.bst_Settings.TabPage = Me.BackstageTabControl2
        Me.bst_Settings.Text = "Software Information"
        '
        'BackstageTabControl2
        '
        Me.BackstageTabControl2.Controls.Add(Me.UiGroupBox1)
        Me.BackstageTabControl2.Controls.Add(Me.gp_Info2)
        Me.BackstageTabControl2.Controls.Add(Me.Label23)
        Me.BackstageTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl2.Name = "BackstageTabControl2"
        Me.BackstageTabControl2.Size = New System.Drawing.Size(1105, 601)
        Me.BackstageTabControl2.TabIndex = 0
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.lbl_SoftSettings5)
        Me.UiGroupBox1.Controls.Add(Me.lbl_SoftSettings4)
        Me.UiGroupBox1.Controls.Add(Me.lbl_SoftSettings3)
        Me.UiGroupBox1.Controls.Add(Me.lbl_SoftSettings2)
        Me.UiGroupBox1.Controls.Add(Me.lbl_SoftSettings1)
        Me.UiGroupBox1.Controls.Add(Me.Label27)
        Me.UiGroupBox1.Location = New System.Drawing.Point(53, 311)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(832, 231)
        Me.UiGroupBox1.TabIndex = 41
        '
        'lbl_SoftSettings5
        '
        Me.lbl_SoftSettings5.Location = New System.Drawing.Point(39, 141)
        Me.lbl_SoftSettings5.Name = "lbl_SoftSettings5"
        Me.lbl_SoftSettings5.Size = New System.Drawing.Size(736, 20)
        Me.lbl_SoftSettings5.TabIndex = 45
        Me.lbl_SoftSettings5.Text = "Location"
        '
        'lbl_SoftSettings4
        '
        Me.lbl_SoftSettings4.Location = New System.Drawing.Point(39, 121)
        Me.lbl_SoftSettings4.Name = "lbl_SoftSettings4"
        Me.lbl_SoftSettings4.Size = New System.Drawing.Size(715, 20)
        Me.lbl_SoftSettings4.TabIndex = 44
        Me.lbl_SoftSettings4.Text = "Location"
        '
        'lbl_SoftSettings3
        '
        Me.lbl_SoftSettings3.Location = New System.Drawing.Point(39, 101)
        Me.lbl_SoftSettings3.Name = "lbl_SoftSettings3"
        Me.lbl_SoftSettings3.Size = New System.Drawing.Size(697, 20)
        Me.lbl_SoftSettings3.TabIndex = 43
        Me.lbl_SoftSettings3.Text = "Location"
        '
        'lbl_SoftSettings2
        '
        Me.lbl_SoftSettings2.Location = New System.Drawing.Point(39, 81)
        Me.lbl_SoftSettings2.Name = "lbl_SoftSettings2"
        Me.lbl_SoftSettings2.Size = New System.Drawing.Size(697, 20)
        Me.lbl_SoftSettings2.TabIndex = 41
        Me.lbl_SoftSettings2.Text = "Location"
        '
        'lbl_SoftSettings1
        '
        Me.lbl_SoftSettings1.Location = New System.Drawing.Point(39, 61)
        Me.lbl_SoftSettings1.Name = "lbl_SoftSettings1"
        Me.lbl_SoftSettings1.Size = New System.Drawing.Size(697, 20)
        Me.lbl_SoftSettings1.TabIndex = 40
        Me.lbl_SoftSettings1.Text = "Location"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(28, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(116, 17)
        Me.Label27.TabIndex = 39
        Me.Label27.Text = "Software Settings"
        '
        'gp_Info2
        '
        Me.gp_Info2.Controls.Add(Me.bt_Agreement)
        Me.gp_Info2.Controls.Add(Me.lbl_InfoSoftware5)
        Me.gp_Info2.Controls.Add(Me.lbl_InfoSoftware4)
        Me.gp_Info2.Controls.Add(Me.lbl_InfoSoftware3)
        Me.gp_Info2.Controls.Add(Me.bt_SoftwareInformation)
        Me.gp_Info2.Controls.Add(Me.lbl_InfoSoftware2)
        Me.gp_Info2.Controls.Add(Me.lbl_InfoSoftware1)
        Me.gp_Info2.Controls.Add(Me.label4)
        Me.gp_Info2.Location = New System.Drawing.Point(53, 60)
        Me.gp_Info2.Name = "gp_Info2"
        Me.gp_Info2.Size = New System.Drawing.Size(832, 231)
        Me.gp_Info2.TabIndex = 40
        '
        'bt_Agreement
        '
        Me.bt_Agreement.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_Agreement.ImageSize = New System.Drawing.Size(30, 30)
        Me.bt_Agreement.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_Agreement.Location = New System.Drawing.Point(158, 178)
        Me.bt_Agreement.Name = "bt_Agreement"
        Me.bt_Agreement.Size = New System.Drawing.Size(121, 35)
        Me.bt_Agreement.TabIndex = 46
        Me.bt_Agreement.Text = "Software Agreement"
        '
        'lbl_InfoSoftware5
        '
        Me.lbl_InfoSoftware5.Location = New System.Drawing.Point(39, 141)
        Me.lbl_InfoSoftware5.Name = "lbl_InfoSoftware5"
        Me.lbl_InfoSoftware5.Size = New System.Drawing.Size(257, 20)
        Me.lbl_InfoSoftware5.TabIndex = 45
        Me.lbl_InfoSoftware5.Text = "Location"
        '
        'lbl_InfoSoftware4
        '
        Me.lbl_InfoSoftware4.Location = New System.Drawing.Point(39, 121)
        Me.lbl_InfoSoftware4.Name = "lbl_InfoSoftware4"
        Me.lbl_InfoSoftware4.Size = New System.Drawing.Size(257, 20)
        Me.lbl_InfoSoftware4.TabIndex = 44
        Me.lbl_InfoSoftware4.Text = "Location"
        '
        'lbl_InfoSoftware3
        '
        Me.lbl_InfoSoftware3.Location = New System.Drawing.Point(39, 101)
        Me.lbl_InfoSoftware3.Name = "lbl_InfoSoftware3"
        Me.lbl_InfoSoftware3.Size = New System.Drawing.Size(257, 20)
        Me.lbl_InfoSoftware3.TabIndex = 43
        Me.lbl_InfoSoftware3.Text = "Location"
        '
        'bt_SoftwareInformation
        '
        Me.bt_SoftwareInformation.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_SoftwareInformation.ImageSize = New System.Drawing.Size(30, 30)
        Me.bt_SoftwareInformation.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_SoftwareInformation.Location = New System.Drawing.Point(31, 178)
        Me.bt_SoftwareInformation.Name = "bt_SoftwareInformation"
        Me.bt_SoftwareInformation.Size = New System.Drawing.Size(121, 35)
        Me.bt_SoftwareInformation.TabIndex = 42
        Me.bt_SoftwareInformation.Text = "System Information"
        '
        'lbl_InfoSoftware2
        '
        Me.lbl_InfoSoftware2.Location = New System.Drawing.Point(39, 81)
        Me.lbl_InfoSoftware2.Name = "lbl_InfoSoftware2"
        Me.lbl_InfoSoftware2.Size = New System.Drawing.Size(257, 20)
        Me.lbl_InfoSoftware2.TabIndex = 41
        Me.lbl_InfoSoftware2.Text = "Location"
        '
        'lbl_InfoSoftware1
        '
        Me.lbl_InfoSoftware1.Location = New System.Drawing.Point(39, 61)
        Me.lbl_InfoSoftware1.Name = "lbl_InfoSoftware1"
        Me.lbl_InfoSoftware1.Size = New System.Drawing.Size(257, 20)
        Me.lbl_InfoSoftware1.TabIndex = 40
        Me.lbl_InfoSoftware1.Text = "Version No..."
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(28, 24)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(109, 17)
        Me.label4.TabIndex = 39
        Me.label4.Text = "Software Details"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(40, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(148, 25)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Software Details"
        '
        'bst_Backup
        '
        Me.bst_Backup.Font = Nothing
        Me.bst_Backup.Image = CType(resources.GetObject("bst_Backup.Image"), System.Drawing.Image)
        Me.bst_Backup.Key = "BackstageTab3"
        Me.bst_Backup.Name = "bst_Backup"
        Me.bst_Backup.TabPage = Me.BackstageTabControl3
        Me.bst_Backup.Text = "Backup/Restore"
        '
        'BackstageTabControl3
        '
        Me.BackstageTabControl3.Controls.Add(Me.GroupBox3)
        Me.BackstageTabControl3.Controls.Add(Me.GroupBox2)
        Me.BackstageTabControl3.Controls.Add(Me.GroupBox1)
        Me.BackstageTabControl3.Controls.Add(Me.lblBackupRestore)
        Me.BackstageTabControl3.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl3.Name = "BackstageTabControl3"
        Me.BackstageTabControl3.Size = New System.Drawing.Size(1105, 601)
        Me.BackstageTabControl3.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.opt_RestoreAttached)
        Me.GroupBox3.Controls.Add(Me.opt_RestoreMerged)
        Me.GroupBox3.Controls.Add(Me.opt_RestoreTemplate)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.bt_Restore)
        Me.GroupBox3.Location = New System.Drawing.Point(25, 379)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(951, 131)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.TabStop = False
        '
        'opt_RestoreAttached
        '
        Me.opt_RestoreAttached.AutoSize = True
        Me.opt_RestoreAttached.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_RestoreAttached.Location = New System.Drawing.Point(317, 83)
        Me.opt_RestoreAttached.Name = "opt_RestoreAttached"
        Me.opt_RestoreAttached.Size = New System.Drawing.Size(162, 17)
        Me.opt_RestoreAttached.TabIndex = 34
        Me.opt_RestoreAttached.TabStop = True
        Me.opt_RestoreAttached.Text = "Restore attached documents"
        Me.opt_RestoreAttached.UseVisualStyleBackColor = True
        '
        'opt_RestoreMerged
        '
        Me.opt_RestoreMerged.AutoSize = True
        Me.opt_RestoreMerged.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_RestoreMerged.Location = New System.Drawing.Point(252, 55)
        Me.opt_RestoreMerged.Name = "opt_RestoreMerged"
        Me.opt_RestoreMerged.Size = New System.Drawing.Size(205, 17)
        Me.opt_RestoreMerged.TabIndex = 33
        Me.opt_RestoreMerged.TabStop = True
        Me.opt_RestoreMerged.Text = "Restore mail merged letters and emails"
        Me.opt_RestoreMerged.UseVisualStyleBackColor = True
        '
        'opt_RestoreTemplate
        '
        Me.opt_RestoreTemplate.AutoSize = True
        Me.opt_RestoreTemplate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_RestoreTemplate.Location = New System.Drawing.Point(317, 31)
        Me.opt_RestoreTemplate.Name = "opt_RestoreTemplate"
        Me.opt_RestoreTemplate.Size = New System.Drawing.Size(160, 17)
        Me.opt_RestoreTemplate.TabIndex = 32
        Me.opt_RestoreTemplate.TabStop = True
        Me.opt_RestoreTemplate.Text = "Restore template documents"
        Me.opt_RestoreTemplate.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 17)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Restore Details"
        '
        'bt_Restore
        '
        Me.bt_Restore.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.bt_Restore.Enabled = False
        Me.bt_Restore.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_Restore.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_Restore.ImageKey = "NewEmployee"
        Me.bt_Restore.ImageSize = New System.Drawing.Size(32, 32)
        Me.bt_Restore.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_Restore.Location = New System.Drawing.Point(585, 41)
        Me.bt_Restore.Name = "bt_Restore"
        Me.bt_Restore.Size = New System.Drawing.Size(232, 38)
        Me.bt_Restore.TabIndex = 30
        Me.bt_Restore.Text = "Restore"
        Me.bt_Restore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opt_BackupAttached)
        Me.GroupBox2.Controls.Add(Me.opt_BackupMerged)
        Me.GroupBox2.Controls.Add(Me.opt_BackupTemplate)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.bt_Backup)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 242)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(951, 131)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        '
        'opt_BackupAttached
        '
        Me.opt_BackupAttached.AutoSize = True
        Me.opt_BackupAttached.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_BackupAttached.Location = New System.Drawing.Point(319, 77)
        Me.opt_BackupAttached.Name = "opt_BackupAttached"
        Me.opt_BackupAttached.Size = New System.Drawing.Size(162, 17)
        Me.opt_BackupAttached.TabIndex = 34
        Me.opt_BackupAttached.TabStop = True
        Me.opt_BackupAttached.Text = "Backup attached documents"
        Me.opt_BackupAttached.UseVisualStyleBackColor = True
        '
        'opt_BackupMerged
        '
        Me.opt_BackupMerged.AutoSize = True
        Me.opt_BackupMerged.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_BackupMerged.Location = New System.Drawing.Point(254, 53)
        Me.opt_BackupMerged.Name = "opt_BackupMerged"
        Me.opt_BackupMerged.Size = New System.Drawing.Size(205, 17)
        Me.opt_BackupMerged.TabIndex = 33
        Me.opt_BackupMerged.TabStop = True
        Me.opt_BackupMerged.Text = "Backup mail merged letters and emails"
        Me.opt_BackupMerged.UseVisualStyleBackColor = True
        '
        'opt_BackupTemplate
        '
        Me.opt_BackupTemplate.AutoSize = True
        Me.opt_BackupTemplate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_BackupTemplate.Location = New System.Drawing.Point(319, 28)
        Me.opt_BackupTemplate.Name = "opt_BackupTemplate"
        Me.opt_BackupTemplate.Size = New System.Drawing.Size(160, 17)
        Me.opt_BackupTemplate.TabIndex = 32
        Me.opt_BackupTemplate.TabStop = True
        Me.opt_BackupTemplate.Text = "Backup template documents"
        Me.opt_BackupTemplate.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.opt_BackupTemplate.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 17)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Backup Details"
        '
        'bt_Backup
        '
        Me.bt_Backup.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.bt_Backup.Enabled = False
        Me.bt_Backup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_Backup.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_Backup.ImageKey = "NewEmployee"
        Me.bt_Backup.ImageSize = New System.Drawing.Size(32, 32)
        Me.bt_Backup.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_Backup.Location = New System.Drawing.Point(589, 40)
        Me.bt_Backup.Name = "bt_Backup"
        Me.bt_Backup.Size = New System.Drawing.Size(232, 38)
        Me.bt_Backup.TabIndex = 30
        Me.bt_Backup.Text = "Backup"
        Me.bt_Backup.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.bt_FullRestore)
        Me.GroupBox1.Controls.Add(Me.bt_FullBackup)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(951, 182)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(226, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(293, 18)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Click button to restore the full database"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(224, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(295, 36)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Click button to backup the full database"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(23, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 17)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Database Actions"
        '
        'bt_FullRestore
        '
        Me.bt_FullRestore.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.bt_FullRestore.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_FullRestore.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_FullRestore.ImageKey = "NewSupplier"
        Me.bt_FullRestore.ImageSize = New System.Drawing.Size(32, 32)
        Me.bt_FullRestore.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_FullRestore.Location = New System.Drawing.Point(589, 109)
        Me.bt_FullRestore.Name = "bt_FullRestore"
        Me.bt_FullRestore.Size = New System.Drawing.Size(232, 38)
        Me.bt_FullRestore.TabIndex = 34
        Me.bt_FullRestore.Text = "Restore"
        Me.bt_FullRestore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'bt_FullBackup
        '
        Me.bt_FullBackup.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.bt_FullBackup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_FullBackup.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_FullBackup.ImageKey = "NewCustomer"
        Me.bt_FullBackup.ImageSize = New System.Drawing.Size(32, 32)
        Me.bt_FullBackup.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_FullBackup.Location = New System.Drawing.Point(589, 41)
        Me.bt_FullBackup.Name = "bt_FullBackup"
        Me.bt_FullBackup.Size = New System.Drawing.Size(232, 38)
        Me.bt_FullBackup.TabIndex = 33
        Me.bt_FullBackup.Text = "Backup"
        Me.bt_FullBackup.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'lblBackupRestore
        '
        Me.lblBackupRestore.AutoSize = True
        Me.lblBackupRestore.BackColor = System.Drawing.Color.Transparent
        Me.lblBackupRestore.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackupRestore.Location = New System.Drawing.Point(38, 26)
        Me.lblBackupRestore.Name = "lblBackupRestore"
        Me.lblBackupRestore.Size = New System.Drawing.Size(178, 25)
        Me.lblBackupRestore.TabIndex = 36
        Me.lblBackupRestore.Text = "Backup and Restore"
        '
        'bst_PracticeDetails
        '
        Me.bst_PracticeDetails.Font = Nothing
        Me.bst_PracticeDetails.Image = CType(resources.GetObject("bst_PracticeDetails.Image"), System.Drawing.Image)
        Me.bst_PracticeDetails.Key = "BackstageTab4"
        Me.bst_PracticeDetails.Name = "bst_PracticeDetails"
        Me.bst_PracticeDetails.TabPage = Me.BackstageTabControl4
        Me.bst_PracticeDetails.Text = "Practice Details"
        '
        'BackstageTabControl4
        '
        Me.BackstageTabControl4.Controls.Add(Me.bt_PresenterSave)
        Me.BackstageTabControl4.Controls.Add(Me.bt_PresenterEdit)
        Me.BackstageTabControl4.Controls.Add(Me.gp_General)
        Me.BackstageTabControl4.Controls.Add(Me.Label10)
        Me.BackstageTabControl4.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl4.Name = "BackstageTabControl4"
        Me.BackstageTabControl4.Size = New System.Drawing.Size(1105, 601)
        Me.BackstageTabControl4.TabIndex = 0
        '
        'bt_PresenterSave
        '
        Me.bt_PresenterSave.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_PresenterSave.ImageSize = New System.Drawing.Size(30, 30)
        Me.bt_PresenterSave.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_PresenterSave.Location = New System.Drawing.Point(493, 380)
        Me.bt_PresenterSave.Name = "bt_PresenterSave"
        Me.bt_PresenterSave.Size = New System.Drawing.Size(121, 35)
        Me.bt_PresenterSave.TabIndex = 3
        Me.bt_PresenterSave.Text = "Save"
        '
        'bt_PresenterEdit
        '
        Me.bt_PresenterEdit.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_PresenterEdit.ImageSize = New System.Drawing.Size(30, 30)
        Me.bt_PresenterEdit.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Bottom
        Me.bt_PresenterEdit.Location = New System.Drawing.Point(729, 380)
        Me.bt_PresenterEdit.Name = "bt_PresenterEdit"
        Me.bt_PresenterEdit.Size = New System.Drawing.Size(121, 35)
        Me.bt_PresenterEdit.TabIndex = 38
        Me.bt_PresenterEdit.Text = "Edit"
        Me.bt_PresenterEdit.Visible = False
        '
        'gp_General
        '
        Me.gp_General.Controls.Add(Me.MCountryCombo)
        Me.gp_General.Controls.Add(Me.tb_County)
        Me.gp_General.Controls.Add(Me.tb_Fax)
        Me.gp_General.Controls.Add(Me.Label14)
        Me.gp_General.Controls.Add(Me.tb_Postcode)
        Me.gp_General.Controls.Add(Me.Label15)
        Me.gp_General.Controls.Add(Me.tb_Email)
        Me.gp_General.Controls.Add(Me.Label16)
        Me.gp_General.Controls.Add(Me.tb_Phone)
        Me.gp_General.Controls.Add(Me.Label17)
        Me.gp_General.Controls.Add(Me.tb_PresenterName)
        Me.gp_General.Controls.Add(Me.Label18)
        Me.gp_General.Controls.Add(Me.Label19)
        Me.gp_General.Controls.Add(Me.Label20)
        Me.gp_General.Controls.Add(Me.tb_PostTown)
        Me.gp_General.Controls.Add(Me.Label21)
        Me.gp_General.Controls.Add(Me.tb_Add2)
        Me.gp_General.Controls.Add(Me.tb_Add1)
        Me.gp_General.Controls.Add(Me.lb_OfficerServiceAddress)
        Me.gp_General.Location = New System.Drawing.Point(32, 47)
        Me.gp_General.Name = "gp_General"
        Me.gp_General.Size = New System.Drawing.Size(582, 314)
        Me.gp_General.TabIndex = 37
        Me.gp_General.TabStop = False
        Me.gp_General.Text = "General Details"
        '
        'MCountryCombo
        '
        Me.MCountryCombo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        MCountryCombo_DesignTimeLayout.LayoutString = resources.GetString("MCountryCombo_DesignTimeLayout.LayoutString")
        Me.MCountryCombo.DesignTimeLayout = MCountryCombo_DesignTimeLayout
        Me.MCountryCombo.Enabled = False
        Me.MCountryCombo.Location = New System.Drawing.Point(126, 199)
        Me.MCountryCombo.Name = "MCountryCombo"
        Me.MCountryCombo.SelectedIndex = -1
        Me.MCountryCombo.SelectedItem = Nothing
        Me.MCountryCombo.Size = New System.Drawing.Size(169, 20)
        Me.MCountryCombo.TabIndex = 6
        Me.MCountryCombo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'tb_County
        '
        Me.tb_County.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_County.Enabled = False
        Me.tb_County.Location = New System.Drawing.Point(126, 147)
        Me.tb_County.MaxLength = 30
        Me.tb_County.Name = "tb_County"
        Me.tb_County.Size = New System.Drawing.Size(268, 20)
        Me.tb_County.TabIndex = 4
        '
        'tb_Fax
        '
        Me.tb_Fax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Fax.Enabled = False
        Me.tb_Fax.Location = New System.Drawing.Point(333, 245)
        Me.tb_Fax.MaxLength = 20
        Me.tb_Fax.Name = "tb_Fax"
        Me.tb_Fax.Size = New System.Drawing.Size(193, 20)
        Me.tb_Fax.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(300, 245)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 15)
        Me.Label14.TabIndex = 109
        Me.Label14.Text = "Fax"
        '
        'tb_Postcode
        '
        Me.tb_Postcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Postcode.Enabled = False
        Me.tb_Postcode.Location = New System.Drawing.Point(126, 173)
        Me.tb_Postcode.MaxLength = 10
        Me.tb_Postcode.Name = "tb_Postcode"
        Me.tb_Postcode.Size = New System.Drawing.Size(118, 20)
        Me.tb_Postcode.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(27, 177)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 15)
        Me.Label15.TabIndex = 107
        Me.Label15.Text = "Postcode"
        '
        'tb_Email
        '
        Me.tb_Email.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Email.Enabled = False
        Me.tb_Email.Location = New System.Drawing.Point(126, 271)
        Me.tb_Email.MaxLength = 50
        Me.tb_Email.Name = "tb_Email"
        Me.tb_Email.Size = New System.Drawing.Size(400, 20)
        Me.tb_Email.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(27, 275)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 15)
        Me.Label16.TabIndex = 105
        Me.Label16.Text = "Email"
        '
        'tb_Phone
        '
        Me.tb_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Phone.Enabled = False
        Me.tb_Phone.Location = New System.Drawing.Point(126, 245)
        Me.tb_Phone.MaxLength = 20
        Me.tb_Phone.Name = "tb_Phone"
        Me.tb_Phone.Size = New System.Drawing.Size(165, 20)
        Me.tb_Phone.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(27, 249)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 15)
        Me.Label17.TabIndex = 103
        Me.Label17.Text = "Phone"
        '
        'tb_PresenterName
        '
        Me.tb_PresenterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PresenterName.Enabled = False
        Me.tb_PresenterName.Location = New System.Drawing.Point(126, 30)
        Me.tb_PresenterName.MaxLength = 30
        Me.tb_PresenterName.Name = "tb_PresenterName"
        Me.tb_PresenterName.Size = New System.Drawing.Size(400, 20)
        Me.tb_PresenterName.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(25, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 15)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "Firm"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(27, 201)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 15)
        Me.Label19.TabIndex = 98
        Me.Label19.Text = "Country"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(27, 151)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 15)
        Me.Label20.TabIndex = 95
        Me.Label20.Text = "County"
        '
        'tb_PostTown
        '
        Me.tb_PostTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostTown.Enabled = False
        Me.tb_PostTown.Location = New System.Drawing.Point(126, 121)
        Me.tb_PostTown.MaxLength = 30
        Me.tb_PostTown.Name = "tb_PostTown"
        Me.tb_PostTown.Size = New System.Drawing.Size(268, 20)
        Me.tb_PostTown.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(27, 126)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 15)
        Me.Label21.TabIndex = 93
        Me.Label21.Text = "Post Town"
        '
        'tb_Add2
        '
        Me.tb_Add2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Add2.Enabled = False
        Me.tb_Add2.Location = New System.Drawing.Point(126, 96)
        Me.tb_Add2.MaxLength = 30
        Me.tb_Add2.Name = "tb_Add2"
        Me.tb_Add2.Size = New System.Drawing.Size(400, 20)
        Me.tb_Add2.TabIndex = 2
        '
        'tb_Add1
        '
        Me.tb_Add1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Add1.Enabled = False
        Me.tb_Add1.Location = New System.Drawing.Point(126, 71)
        Me.tb_Add1.MaxLength = 30
        Me.tb_Add1.Name = "tb_Add1"
        Me.tb_Add1.Size = New System.Drawing.Size(400, 20)
        Me.tb_Add1.TabIndex = 1
        '
        'lb_OfficerServiceAddress
        '
        Me.lb_OfficerServiceAddress.AutoSize = True
        Me.lb_OfficerServiceAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerServiceAddress.Location = New System.Drawing.Point(25, 76)
        Me.lb_OfficerServiceAddress.Name = "lb_OfficerServiceAddress"
        Me.lb_OfficerServiceAddress.Size = New System.Drawing.Size(51, 15)
        Me.lb_OfficerServiceAddress.TabIndex = 90
        Me.lb_OfficerServiceAddress.Text = "Address"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(31, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(141, 25)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Practice Details"
        '
        'bst_Registrations
        '
        Me.bst_Registrations.Font = Nothing
        Me.bst_Registrations.Image = CType(resources.GetObject("bst_Registrations.Image"), System.Drawing.Image)
        Me.bst_Registrations.Key = "BackstageTab5"
        Me.bst_Registrations.Name = "bst_Registrations"
        Me.bst_Registrations.TabPage = Me.BackstageTabControl5
        Me.bst_Registrations.Text = "Registrations"
        Me.bst_Registrations.Visible = False
        '
        'BackstageTabControl5
        '
        Me.BackstageTabControl5.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl5.Name = "BackstageTabControl5"
        Me.BackstageTabControl5.Size = New System.Drawing.Size(1222, 816)
        Me.BackstageTabControl5.TabIndex = 0
        '
        'bst_Users
        '
        Me.bst_Users.Font = Nothing
        Me.bst_Users.Image = CType(resources.GetObject("bst_Users.Image"), System.Drawing.Image)
        Me.bst_Users.Key = "BackstageTab1"
        Me.bst_Users.Name = "bst_Users"
        Me.bst_Users.TabPage = Me.BackstageTabControl6
        Me.bst_Users.Text = "My Settings"
        '
        'BackstageTabControl6
        '
        Me.BackstageTabControl6.Controls.Add(Me.Panel2)
        Me.BackstageTabControl6.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl6.Name = "BackstageTabControl6"
        Me.BackstageTabControl6.Size = New System.Drawing.Size(1105, 601)
        Me.BackstageTabControl6.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.grp_User_DayShift)
        Me.Panel2.Controls.Add(Me.lbl_User_DayShift)
        Me.Panel2.Controls.Add(Me.lnk_BRAROZOOpenSpace)
        Me.Panel2.Controls.Add(Me.lbl_TestMaxMessage)
        Me.Panel2.Controls.Add(Me.btn_TestBRAROZOCredentials)
        Me.Panel2.Controls.Add(Me.tb_OSPassword)
        Me.Panel2.Controls.Add(Me.tb_OSUsername)
        Me.Panel2.Controls.Add(Me.lblOSPass)
        Me.Panel2.Controls.Add(Me.lblOSName)
        Me.Panel2.Controls.Add(Me.lblOpenspaceHeader)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.clb_User_OtherUsers)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.btn_UserDescriptions)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.btn_UserOptionsSave)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.btn_User_Password)
        Me.Panel2.Controls.Add(Me.Label67)
        Me.Panel2.Controls.Add(Me.lblPasswordHeader)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.cb_User_Printer)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.cbo_User_CommStatus)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.cbo_User_CommDirection)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.cbo_User_CommType)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.cbo_User_SavePrompting)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.tb_User_NotesNum)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.cb_User_NotesTree)
        Me.Panel2.Controls.Add(Me.cb_User_TodaysTasks)
        Me.Panel2.Controls.Add(Me.grpInitialView)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1105, 601)
        Me.Panel2.TabIndex = 0
        '
        'grp_User_DayShift
        '
        Me.grp_User_DayShift.Controls.Add(Me.cb_User_rdo_Friday)
        Me.grp_User_DayShift.Controls.Add(Me.cb_User_rdo_Leave)
        Me.grp_User_DayShift.Location = New System.Drawing.Point(17, 433)
        Me.grp_User_DayShift.Name = "grp_User_DayShift"
        Me.grp_User_DayShift.Size = New System.Drawing.Size(697, 36)
        Me.grp_User_DayShift.TabIndex = 15
        Me.grp_User_DayShift.TabStop = False
        Me.grp_User_DayShift.Visible = False
        '
        'cb_User_rdo_Friday
        '
        Me.cb_User_rdo_Friday.AutoSize = True
        Me.cb_User_rdo_Friday.Location = New System.Drawing.Point(211, 53)
        Me.cb_User_rdo_Friday.Name = "cb_User_rdo_Friday"
        Me.cb_User_rdo_Friday.Size = New System.Drawing.Size(198, 17)
        Me.cb_User_rdo_Friday.TabIndex = 1
        Me.cb_User_rdo_Friday.TabStop = True
        Me.cb_User_rdo_Friday.Text = "Show on or use the preceding Friday"
        Me.cb_User_rdo_Friday.UseVisualStyleBackColor = True
        '
        'cb_User_rdo_Leave
        '
        Me.cb_User_rdo_Leave.AutoSize = True
        Me.cb_User_rdo_Leave.Location = New System.Drawing.Point(2, 53)
        Me.cb_User_rdo_Leave.Name = "cb_User_rdo_Leave"
        Me.cb_User_rdo_Leave.Size = New System.Drawing.Size(141, 17)
        Me.cb_User_rdo_Leave.TabIndex = 0
        Me.cb_User_rdo_Leave.TabStop = True
        Me.cb_User_rdo_Leave.Text = "Show on or use the date"
        Me.cb_User_rdo_Leave.UseVisualStyleBackColor = True
        '
        'lbl_User_DayShift
        '
        Me.lbl_User_DayShift.Location = New System.Drawing.Point(16, 443)
        Me.lbl_User_DayShift.Name = "lbl_User_DayShift"
        Me.lbl_User_DayShift.Size = New System.Drawing.Size(697, 37)
        Me.lbl_User_DayShift.TabIndex = 16
        Me.lbl_User_DayShift.Text = "When creating a recurring reminder on the diary and the reminder date lands on th" & _
    "e weekend or a reminder would show on a weekend"
        Me.lbl_User_DayShift.Visible = False
        '
        'lnk_BRAROZOOpenSpace
        '
        Me.lnk_BRAROZOOpenSpace.AutoSize = True
        Me.lnk_BRAROZOOpenSpace.Location = New System.Drawing.Point(616, 918)
        Me.lnk_BRAROZOOpenSpace.Name = "lnk_BRAROZOOpenSpace"
        Me.lnk_BRAROZOOpenSpace.Size = New System.Drawing.Size(167, 13)
        Me.lnk_BRAROZOOpenSpace.TabIndex = 33
        Me.lnk_BRAROZOOpenSpace.TabStop = True
        Me.lnk_BRAROZOOpenSpace.Text = "Go to BRAROZO OpenSpace web page"
        '
        'lbl_TestMaxMessage
        '
        Me.lbl_TestMaxMessage.AutoSize = True
        Me.lbl_TestMaxMessage.ForeColor = System.Drawing.Color.Red
        Me.lbl_TestMaxMessage.Location = New System.Drawing.Point(400, 879)
        Me.lbl_TestMaxMessage.Name = "lbl_TestMaxMessage"
        Me.lbl_TestMaxMessage.Size = New System.Drawing.Size(227, 13)
        Me.lbl_TestMaxMessage.TabIndex = 28
        Me.lbl_TestMaxMessage.Text = "Authentication has failed 3 times, test disabled."
        '
        'btn_TestBRAROZOCredentials
        '
        Me.btn_TestBRAROZOCredentials.Location = New System.Drawing.Point(611, 953)
        Me.btn_TestBRAROZOCredentials.Name = "btn_TestBRAROZOCredentials"
        Me.btn_TestBRAROZOCredentials.Size = New System.Drawing.Size(96, 23)
        Me.btn_TestBRAROZOCredentials.TabIndex = 34
        Me.btn_TestBRAROZOCredentials.Text = "Test"
        Me.btn_TestBRAROZOCredentials.UseVisualStyleBackColor = True
        '
        'tb_OSPassword
        '
        Me.tb_OSPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OSPassword.Location = New System.Drawing.Point(177, 954)
        Me.tb_OSPassword.Name = "tb_OSPassword"
        Me.tb_OSPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_OSPassword.Size = New System.Drawing.Size(415, 20)
        Me.tb_OSPassword.TabIndex = 32
        '
        'tb_OSUsername
        '
        Me.tb_OSUsername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OSUsername.Location = New System.Drawing.Point(177, 913)
        Me.tb_OSUsername.Name = "tb_OSUsername"
        Me.tb_OSUsername.Size = New System.Drawing.Size(415, 20)
        Me.tb_OSUsername.TabIndex = 30
        '
        'lblOSPass
        '
        Me.lblOSPass.AutoSize = True
        Me.lblOSPass.Location = New System.Drawing.Point(14, 958)
        Me.lblOSPass.Name = "lblOSPass"
        Me.lblOSPass.Size = New System.Drawing.Size(53, 13)
        Me.lblOSPass.TabIndex = 31
        Me.lblOSPass.Text = "Password"
        '
        'lblOSName
        '
        Me.lblOSName.AutoSize = True
        Me.lblOSName.Location = New System.Drawing.Point(14, 917)
        Me.lblOSName.Name = "lblOSName"
        Me.lblOSName.Size = New System.Drawing.Size(55, 13)
        Me.lblOSName.TabIndex = 29
        Me.lblOSName.Text = "Username"
        '
        'lblOpenspaceHeader
        '
        Me.lblOpenspaceHeader.AutoSize = True
        Me.lblOpenspaceHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblOpenspaceHeader.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenspaceHeader.Location = New System.Drawing.Point(14, 878)
        Me.lblOpenspaceHeader.Name = "lblOpenspaceHeader"
        Me.lblOpenspaceHeader.Size = New System.Drawing.Size(116, 14)
        Me.lblOpenspaceHeader.TabIndex = 27
        Me.lblOpenspaceHeader.Text = "BRAROZO OpenSpace"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label42.Location = New System.Drawing.Point(15, 776)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(699, 22)
        Me.Label42.TabIndex = 35
        Me.Label42.Tag = "                                     "
        Me.Label42.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(16, 750)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(99, 13)
        Me.Label36.TabIndex = 24
        Me.Label36.Text = "When starting a job"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cb_User_rdo_Workflow)
        Me.GroupBox4.Controls.Add(Me.cb_User_rdo_StartNow)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox4.Location = New System.Drawing.Point(170, 734)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(544, 38)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        '
        'cb_User_rdo_Workflow
        '
        Me.cb_User_rdo_Workflow.AutoSize = True
        Me.cb_User_rdo_Workflow.Checked = True
        Me.cb_User_rdo_Workflow.Location = New System.Drawing.Point(302, 14)
        Me.cb_User_rdo_Workflow.Name = "cb_User_rdo_Workflow"
        Me.cb_User_rdo_Workflow.Size = New System.Drawing.Size(172, 17)
        Me.cb_User_rdo_Workflow.TabIndex = 1
        Me.cb_User_rdo_Workflow.TabStop = True
        Me.cb_User_rdo_Workflow.Text = "Let me decide on the start date"
        Me.cb_User_rdo_Workflow.UseVisualStyleBackColor = True
        '
        'cb_User_rdo_StartNow
        '
        Me.cb_User_rdo_StartNow.AutoSize = True
        Me.cb_User_rdo_StartNow.Location = New System.Drawing.Point(10, 14)
        Me.cb_User_rdo_StartNow.Name = "cb_User_rdo_StartNow"
        Me.cb_User_rdo_StartNow.Size = New System.Drawing.Size(215, 17)
        Me.cb_User_rdo_StartNow.TabIndex = 0
        Me.cb_User_rdo_StartNow.Text = "Always start the job with today's date  Or"
        Me.cb_User_rdo_StartNow.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(17, 710)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(37, 14)
        Me.Label41.TabIndex = 23
        Me.Label41.Text = "Jobs"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(16, 298)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, 14)
        Me.Label40.TabIndex = 12
        Me.Label40.Text = "My Diary"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(17, 321)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 13)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "My diary is shared with"
        '
        'clb_User_OtherUsers
        '
        Me.clb_User_OtherUsers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clb_User_OtherUsers.CheckOnClick = True
        Me.clb_User_OtherUsers.FormattingEnabled = True
        Me.clb_User_OtherUsers.Location = New System.Drawing.Point(20, 343)
        Me.clb_User_OtherUsers.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.clb_User_OtherUsers.Name = "clb_User_OtherUsers"
        Me.clb_User_OtherUsers.ScrollAlwaysVisible = True
        Me.clb_User_OtherUsers.Size = New System.Drawing.Size(517, 79)
        Me.clb_User_OtherUsers.TabIndex = 14
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label25.Location = New System.Drawing.Point(14, 271)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(699, 22)
        Me.Label25.TabIndex = 11
        Me.Label25.Tag = "                                     "
        Me.Label25.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'btn_UserDescriptions
        '
        Me.btn_UserDescriptions.Location = New System.Drawing.Point(19, 662)
        Me.btn_UserDescriptions.Name = "btn_UserDescriptions"
        Me.btn_UserDescriptions.Size = New System.Drawing.Size(96, 23)
        Me.btn_UserDescriptions.TabIndex = 21
        Me.btn_UserDescriptions.Text = "Descriptions"
        Me.btn_UserDescriptions.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(17, 637)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(82, 14)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "Timesheets"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label29.Location = New System.Drawing.Point(14, 849)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(699, 22)
        Me.Label29.TabIndex = 26
        Me.Label29.Tag = "                                     "
        Me.Label29.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'btn_UserOptionsSave
        '
        Me.btn_UserOptionsSave.Location = New System.Drawing.Point(16, 1037)
        Me.btn_UserOptionsSave.Name = "btn_UserOptionsSave"
        Me.btn_UserOptionsSave.Size = New System.Drawing.Size(96, 23)
        Me.btn_UserOptionsSave.TabIndex = 38
        Me.btn_UserOptionsSave.Text = "Save"
        Me.btn_UserOptionsSave.UseVisualStyleBackColor = True
        Me.btn_UserOptionsSave.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label7.Location = New System.Drawing.Point(16, 685)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(699, 22)
        Me.Label7.TabIndex = 22
        Me.Label7.Tag = "                                     "
        Me.Label7.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'btn_User_Password
        '
        Me.btn_User_Password.Location = New System.Drawing.Point(20, 823)
        Me.btn_User_Password.Name = "btn_User_Password"
        Me.btn_User_Password.Size = New System.Drawing.Size(96, 23)
        Me.btn_User_Password.TabIndex = 37
        Me.btn_User_Password.Text = "Change"
        Me.btn_User_Password.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label67.Location = New System.Drawing.Point(14, 608)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(699, 22)
        Me.Label67.TabIndex = 19
        Me.Label67.Tag = "                                     "
        Me.Label67.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'lblPasswordHeader
        '
        Me.lblPasswordHeader.AutoSize = True
        Me.lblPasswordHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblPasswordHeader.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordHeader.Location = New System.Drawing.Point(17, 801)
        Me.lblPasswordHeader.Name = "lblPasswordHeader"
        Me.lblPasswordHeader.Size = New System.Drawing.Size(72, 14)
        Me.lblPasswordHeader.TabIndex = 36
        Me.lblPasswordHeader.Text = "Password"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label22.Location = New System.Drawing.Point(15, 532)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(699, 22)
        Me.Label22.TabIndex = 16
        Me.Label22.Tag = "                                     "
        Me.Label22.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label24.Location = New System.Drawing.Point(16, 85)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(699, 22)
        Me.Label24.TabIndex = 2
        Me.Label24.Tag = "                                     "
        Me.Label24.Text = "                                                                                " & _
    "                                                                                    " & _
    "                           "
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(16, 559)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 14)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Printer"
        '
        'cb_User_Printer
        '
        Me.cb_User_Printer.AutoSize = True
        Me.cb_User_Printer.Location = New System.Drawing.Point(20, 587)
        Me.cb_User_Printer.Name = "cb_User_Printer"
        Me.cb_User_Printer.Size = New System.Drawing.Size(180, 17)
        Me.cb_User_Printer.TabIndex = 18
        Me.cb_User_Printer.Text = "View printer setting on each print"
        Me.cb_User_Printer.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(17, 114)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(115, 14)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "Communications"
        '
        'cbo_User_CommStatus
        '
        Me.cbo_User_CommStatus.DisplayMember = "Description"
        Me.cbo_User_CommStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_User_CommStatus.FormattingEnabled = True
        Me.cbo_User_CommStatus.Location = New System.Drawing.Point(130, 204)
        Me.cbo_User_CommStatus.Name = "cbo_User_CommStatus"
        Me.cbo_User_CommStatus.Size = New System.Drawing.Size(165, 21)
        Me.cbo_User_CommStatus.TabIndex = 9
        Me.cbo_User_CommStatus.ValueMember = "Code"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(17, 208)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Status"
        '
        'cbo_User_CommDirection
        '
        Me.cbo_User_CommDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_User_CommDirection.FormattingEnabled = True
        Me.cbo_User_CommDirection.Items.AddRange(New Object() {"In", "Out"})
        Me.cbo_User_CommDirection.Location = New System.Drawing.Point(130, 169)
        Me.cbo_User_CommDirection.Name = "cbo_User_CommDirection"
        Me.cbo_User_CommDirection.Size = New System.Drawing.Size(87, 21)
        Me.cbo_User_CommDirection.TabIndex = 6
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 173)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "Direction"
        '
        'cbo_User_CommType
        '
        Me.cbo_User_CommType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_User_CommType.FormattingEnabled = True
        Me.cbo_User_CommType.Items.AddRange(New Object() {"Letter", "Email", "Phone", "Fax", "Meeting"})
        Me.cbo_User_CommType.Location = New System.Drawing.Point(130, 135)
        Me.cbo_User_CommType.Name = "cbo_User_CommType"
        Me.cbo_User_CommType.Size = New System.Drawing.Size(165, 21)
        Me.cbo_User_CommType.TabIndex = 5
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(17, 139)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 13)
        Me.Label34.TabIndex = 20
        Me.Label34.Text = "Type"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(204, 1010)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 14)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "Save"
        Me.Label35.Visible = False
        '
        'cbo_User_SavePrompting
        '
        Me.cbo_User_SavePrompting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_User_SavePrompting.FormattingEnabled = True
        Me.cbo_User_SavePrompting.Items.AddRange(New Object() {"Auto Save Changes on new search", "Prompt for changes to be saved", "No changes are saved"})
        Me.cbo_User_SavePrompting.Location = New System.Drawing.Point(435, 1041)
        Me.cbo_User_SavePrompting.Name = "cbo_User_SavePrompting"
        Me.cbo_User_SavePrompting.Size = New System.Drawing.Size(359, 21)
        Me.cbo_User_SavePrompting.TabIndex = 43
        Me.cbo_User_SavePrompting.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(231, 1066)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(45, 14)
        Me.Label37.TabIndex = 41
        Me.Label37.Text = "Notes"
        Me.Label37.Visible = False
        '
        'tb_User_NotesNum
        '
        Me.tb_User_NotesNum.Location = New System.Drawing.Point(693, 1061)
        Me.tb_User_NotesNum.Name = "tb_User_NotesNum"
        Me.tb_User_NotesNum.Size = New System.Drawing.Size(64, 20)
        Me.tb_User_NotesNum.TabIndex = 45
        Me.tb_User_NotesNum.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(500, 1066)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(139, 13)
        Me.Label38.TabIndex = 44
        Me.Label38.Text = "Display last number of notes"
        Me.Label38.Visible = False
        '
        'cb_User_NotesTree
        '
        Me.cb_User_NotesTree.AutoSize = True
        Me.cb_User_NotesTree.Location = New System.Drawing.Point(327, 1065)
        Me.cb_User_NotesTree.Name = "cb_User_NotesTree"
        Me.cb_User_NotesTree.Size = New System.Drawing.Size(116, 17)
        Me.cb_User_NotesTree.TabIndex = 42
        Me.cb_User_NotesTree.Text = "Display Notes Tree"
        Me.cb_User_NotesTree.UseVisualStyleBackColor = True
        Me.cb_User_NotesTree.Visible = False
        '
        'cb_User_TodaysTasks
        '
        Me.cb_User_TodaysTasks.AutoSize = True
        Me.cb_User_TodaysTasks.BackColor = System.Drawing.Color.Transparent
        Me.cb_User_TodaysTasks.Location = New System.Drawing.Point(232, 1046)
        Me.cb_User_TodaysTasks.Name = "cb_User_TodaysTasks"
        Me.cb_User_TodaysTasks.Size = New System.Drawing.Size(148, 17)
        Me.cb_User_TodaysTasks.TabIndex = 40
        Me.cb_User_TodaysTasks.Text = "Display reminders on login"
        Me.cb_User_TodaysTasks.UseVisualStyleBackColor = False
        Me.cb_User_TodaysTasks.Visible = False
        '
        'grpInitialView
        '
        Me.grpInitialView.BackColor = System.Drawing.Color.Transparent
        Me.grpInitialView.Controls.Add(Me.rb_User_Comms)
        Me.grpInitialView.Controls.Add(Me.rb_User_Reports)
        Me.grpInitialView.Controls.Add(Me.rb_User_Timesheets)
        Me.grpInitialView.Controls.Add(Me.rb_User_Billing)
        Me.grpInitialView.Controls.Add(Me.rb_User_Clients)
        Me.grpInitialView.Controls.Add(Me.rb_User_Tasks)
        Me.grpInitialView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpInitialView.Location = New System.Drawing.Point(6, 29)
        Me.grpInitialView.Name = "grpInitialView"
        Me.grpInitialView.Size = New System.Drawing.Size(708, 48)
        Me.grpInitialView.TabIndex = 2
        Me.grpInitialView.TabStop = False
        '
        'rb_User_Comms
        '
        Me.rb_User_Comms.AutoSize = True
        Me.rb_User_Comms.Location = New System.Drawing.Point(148, 18)
        Me.rb_User_Comms.Name = "rb_User_Comms"
        Me.rb_User_Comms.Size = New System.Drawing.Size(102, 17)
        Me.rb_User_Comms.TabIndex = 2
        Me.rb_User_Comms.Text = "Communications"
        Me.rb_User_Comms.UseVisualStyleBackColor = True
        '
        'rb_User_Reports
        '
        Me.rb_User_Reports.AutoSize = True
        Me.rb_User_Reports.Location = New System.Drawing.Point(449, 18)
        Me.rb_User_Reports.Name = "rb_User_Reports"
        Me.rb_User_Reports.Size = New System.Drawing.Size(62, 17)
        Me.rb_User_Reports.TabIndex = 5
        Me.rb_User_Reports.Text = "Reports"
        Me.rb_User_Reports.UseVisualStyleBackColor = True
        '
        'rb_User_Timesheets
        '
        Me.rb_User_Timesheets.AutoSize = True
        Me.rb_User_Timesheets.Location = New System.Drawing.Point(281, 18)
        Me.rb_User_Timesheets.Name = "rb_User_Timesheets"
        Me.rb_User_Timesheets.Size = New System.Drawing.Size(79, 17)
        Me.rb_User_Timesheets.TabIndex = 3
        Me.rb_User_Timesheets.Text = "Timesheets"
        Me.rb_User_Timesheets.UseVisualStyleBackColor = True
        '
        'rb_User_Billing
        '
        Me.rb_User_Billing.AutoSize = True
        Me.rb_User_Billing.Location = New System.Drawing.Point(383, 18)
        Me.rb_User_Billing.Name = "rb_User_Billing"
        Me.rb_User_Billing.Size = New System.Drawing.Size(52, 17)
        Me.rb_User_Billing.TabIndex = 4
        Me.rb_User_Billing.Text = "Billing"
        Me.rb_User_Billing.UseVisualStyleBackColor = True
        '
        'rb_User_Clients
        '
        Me.rb_User_Clients.AutoSize = True
        Me.rb_User_Clients.Checked = True
        Me.rb_User_Clients.Location = New System.Drawing.Point(13, 18)
        Me.rb_User_Clients.Name = "rb_User_Clients"
        Me.rb_User_Clients.Size = New System.Drawing.Size(56, 17)
        Me.rb_User_Clients.TabIndex = 0
        Me.rb_User_Clients.TabStop = True
        Me.rb_User_Clients.Text = "Clients"
        Me.rb_User_Clients.UseVisualStyleBackColor = True
        '
        'rb_User_Tasks
        '
        Me.rb_User_Tasks.AutoSize = True
        Me.rb_User_Tasks.Location = New System.Drawing.Point(86, 18)
        Me.rb_User_Tasks.Name = "rb_User_Tasks"
        Me.rb_User_Tasks.Size = New System.Drawing.Size(49, 17)
        Me.rb_User_Tasks.TabIndex = 1
        Me.rb_User_Tasks.Text = "Diary"
        Me.rb_User_Tasks.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(16, 13)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(142, 14)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Initial View On Load"
        '
        'bt_Help
        '
        Me.bt_Help.Image = CType(resources.GetObject("bt_Help.Image"), System.Drawing.Image)
        Me.bt_Help.Key = "ButtonCommand1"
        Me.bt_Help.Name = "bt_Help"
        Me.bt_Help.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_Help.Text = "Help"
        '
        'bsbtn_LogMeIn
        '
        Me.bsbtn_LogMeIn.Image = CType(resources.GetObject("bsbtn_LogMeIn.Image"), System.Drawing.Image)
        Me.bsbtn_LogMeIn.Key = "bsbtn_LogMeIn"
        Me.bsbtn_LogMeIn.Name = "bsbtn_LogMeIn"
        Me.bsbtn_LogMeIn.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bsbtn_LogMeIn.Text = "Support Me"
        '
        'bt_Options
        '
        Me.bt_Options.Image = CType(resources.GetObject("bt_Options.Image"), System.Drawing.Image)
        Me.bt_Options.Key = "ButtonCommand2"
        Me.bt_Options.Name = "bt_Options"
        Me.bt_Options.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_Options.Text = "Options"
        '
        'bt_Registration
        '
        Me.bt_Registration.Image = CType(resources.GetObject("bt_Registration.Image"), System.Drawing.Image)
        Me.bt_Registration.Key = "ButtonCommand1"
        Me.bt_Registration.Name = "bt_Registration"
        Me.bt_Registration.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_Registration.Text = "Registration"
        '
        'btn_Support
        '
        Me.btn_Support.Font = Nothing
        Me.btn_Support.Image = CType(resources.GetObject("btn_Support.Image"), System.Drawing.Image)
        Me.btn_Support.Key = "btn_Support"
        Me.btn_Support.Name = "btn_Support"
        Me.btn_Support.TabPage = Me.BackstageTabControl8
        Me.btn_Support.Text = "Support Tools "
        '
        'BackstageTabControl8
        '
        Me.BackstageTabControl8.AutoScroll = True
        Me.BackstageTabControl8.AutoScrollMargin = New System.Drawing.Size(20, 100)
        Me.BackstageTabControl8.Controls.Add(Me.Label49)
        Me.BackstageTabControl8.Controls.Add(Me.Label48)
        Me.BackstageTabControl8.Controls.Add(Me.btn_Export)
        Me.BackstageTabControl8.Controls.Add(Me.Label47)
        Me.BackstageTabControl8.Controls.Add(Me.lbl_ZIPCloudTax)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportZIPCloud)
        Me.BackstageTabControl8.Controls.Add(Me.Label46)
        Me.BackstageTabControl8.Controls.Add(Me.Label45)
        Me.BackstageTabControl8.Controls.Add(Me.Label44)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportCSVCustom)
        Me.BackstageTabControl8.Controls.Add(Me.Label43)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportCSVBrarozo)
        Me.BackstageTabControl8.Controls.Add(Me.lbl_ImportComp)
        Me.BackstageTabControl8.Controls.Add(Me.lbl_ImportIndy)
        Me.BackstageTabControl8.Controls.Add(Me.lbl_ImportLanviria)
        Me.BackstageTabControl8.Controls.Add(Me.lbl_ImportXML)
        Me.BackstageTabControl8.Controls.Add(Me.lbl_ImportCSV)
        Me.BackstageTabControl8.Controls.Add(Me.Label13)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportXML)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportLanviria)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportComp)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportIndy)
        Me.BackstageTabControl8.Controls.Add(Me.btn_ImportCSVLanviria)
        Me.BackstageTabControl8.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl8.Name = "BackstageTabControl8"
        Me.BackstageTabControl8.Size = New System.Drawing.Size(1105, 601)
        Me.BackstageTabControl8.TabIndex = 0
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.Label49.Location = New System.Drawing.Point(37, 433)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(271, 25)
        Me.Label49.TabIndex = 43
        Me.Label49.Text = "Support Tools for Client Export"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(260, 478)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(369, 13)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "Export clients into a CSV formatted file using Anti-Money-Laundering mapping"
        '
        'btn_Export
        '
        Me.btn_Export.Location = New System.Drawing.Point(60, 470)
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Size = New System.Drawing.Size(177, 31)
        Me.btn_Export.TabIndex = 41
        Me.btn_Export.Text = "BRAROZO AML Export"
        Me.btn_Export.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(57, 245)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(88, 14)
        Me.Label47.TabIndex = 40
        Me.Label47.Text = "ZIP Formats"
        '
        'lbl_ZIPCloudTax
        '
        Me.lbl_ZIPCloudTax.AutoSize = True
        Me.lbl_ZIPCloudTax.Location = New System.Drawing.Point(260, 283)
        Me.lbl_ZIPCloudTax.Name = "lbl_ZIPCloudTax"
        Me.lbl_ZIPCloudTax.Size = New System.Drawing.Size(231, 13)
        Me.lbl_ZIPCloudTax.TabIndex = 39
        Me.lbl_ZIPCloudTax.Text = "Import tax return data exported from Cloud Tax. "
        '
        'btn_ImportZIPCloud
        '
        Me.btn_ImportZIPCloud.Location = New System.Drawing.Point(60, 275)
        Me.btn_ImportZIPCloud.Name = "btn_ImportZIPCloud"
        Me.btn_ImportZIPCloud.Size = New System.Drawing.Size(177, 31)
        Me.btn_ImportZIPCloud.TabIndex = 38
        Me.btn_ImportZIPCloud.Text = "Cloud Tax"
        Me.btn_ImportZIPCloud.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(57, 333)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(103, 14)
        Me.Label46.TabIndex = 37
        Me.Label46.Text = "Other Formats"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(57, 70)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(92, 14)
        Me.Label45.TabIndex = 36
        Me.Label45.Text = "CSV Formats"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(260, 201)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(344, 13)
        Me.Label44.TabIndex = 35
        Me.Label44.Text = "Import clients from a Custom CSV formatted file, using the Mapping Grid."
        '
        'btn_ImportCSVCustom
        '
        Me.btn_ImportCSVCustom.Location = New System.Drawing.Point(60, 194)
        Me.btn_ImportCSVCustom.Name = "btn_ImportCSVCustom"
        Me.btn_ImportCSVCustom.Size = New System.Drawing.Size(177, 31)
        Me.btn_ImportCSVCustom.TabIndex = 34
        Me.btn_ImportCSVCustom.Text = "Custom"
        Me.btn_ImportCSVCustom.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(260, 114)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(256, 13)
        Me.Label43.TabIndex = 33
        Me.Label43.Text = "Import clients from a CSV file in the Cloud Tax format."
        '
        'btn_ImportCSVBrarozo
        '
        Me.btn_ImportCSVBrarozo.Location = New System.Drawing.Point(60, 106)
        Me.btn_ImportCSVBrarozo.Name = "btn_ImportCSVBrarozo"
        Me.btn_ImportCSVBrarozo.Size = New System.Drawing.Size(177, 31)
        Me.btn_ImportCSVBrarozo.TabIndex = 32
        Me.btn_ImportCSVBrarozo.Text = "Cloud Tax"
        Me.btn_ImportCSVBrarozo.UseVisualStyleBackColor = True
        '
        'lbl_ImportComp
        '
        Me.lbl_ImportComp.AutoSize = True
        Me.lbl_ImportComp.Location = New System.Drawing.Point(260, 700)
        Me.lbl_ImportComp.Name = "lbl_ImportComp"
        Me.lbl_ImportComp.Size = New System.Drawing.Size(431, 13)
        Me.lbl_ImportComp.TabIndex = 31
        Me.lbl_ImportComp.Text = "Import clients, who are NOT individuals, from a CSV formatted file, using the Mapp" & _
    "ing Grid."
        '
        'lbl_ImportIndy
        '
        Me.lbl_ImportIndy.AutoSize = True
        Me.lbl_ImportIndy.Location = New System.Drawing.Point(260, 663)
        Me.lbl_ImportIndy.Name = "lbl_ImportIndy"
        Me.lbl_ImportIndy.Size = New System.Drawing.Size(405, 13)
        Me.lbl_ImportIndy.TabIndex = 30
        Me.lbl_ImportIndy.Text = "Import clients, who are individuals, from a CSV formatted file, using the Mapping " & _
    "Grid."
        '
        'lbl_ImportLanviria
        '
        Me.lbl_ImportLanviria.AutoSize = True
        Me.lbl_ImportLanviria.Location = New System.Drawing.Point(260, 378)
        Me.lbl_ImportLanviria.Name = "lbl_ImportLanviria"
        Me.lbl_ImportLanviria.Size = New System.Drawing.Size(253, 13)
        Me.lbl_ImportLanviria.TabIndex = 29
        Me.lbl_ImportLanviria.Text = "Import clients from another Lanviria Product e.g. Tax"
        '
        'lbl_ImportXML
        '
        Me.lbl_ImportXML.AutoSize = True
        Me.lbl_ImportXML.Location = New System.Drawing.Point(260, 626)
        Me.lbl_ImportXML.Name = "lbl_ImportXML"
        Me.lbl_ImportXML.Size = New System.Drawing.Size(381, 13)
        Me.lbl_ImportXML.TabIndex = 28
        Me.lbl_ImportXML.Text = "Import clients, from an XML structured file, using the external XML mapping tool."
        '
        'lbl_ImportCSV
        '
        Me.lbl_ImportCSV.AutoSize = True
        Me.lbl_ImportCSV.Location = New System.Drawing.Point(260, 159)
        Me.lbl_ImportCSV.Name = "lbl_ImportCSV"
        Me.lbl_ImportCSV.Size = New System.Drawing.Size(245, 13)
        Me.lbl_ImportCSV.TabIndex = 27
        Me.lbl_ImportCSV.Text = "Import clients from a CSV file in the Lanviria format."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(37, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(273, 25)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Support Tools for Client Import"
        '
        'btn_ImportXML
        '
        Me.btn_ImportXML.Location = New System.Drawing.Point(60, 617)
        Me.btn_ImportXML.Name = "btn_ImportXML"
        Me.btn_ImportXML.Size = New System.Drawing.Size(177, 32)
        Me.btn_ImportXML.TabIndex = 4
        Me.btn_ImportXML.Text = "XML tool"
        Me.btn_ImportXML.UseVisualStyleBackColor = True
        '
        'btn_ImportLanviria
        '
        Me.btn_ImportLanviria.Location = New System.Drawing.Point(60, 370)
        Me.btn_ImportLanviria.Name = "btn_ImportLanviria"
        Me.btn_ImportLanviria.Size = New System.Drawing.Size(177, 31)
        Me.btn_ImportLanviria.TabIndex = 3
        Me.btn_ImportLanviria.Text = "Lanviria Products"
        Me.btn_ImportLanviria.UseVisualStyleBackColor = True
        '
        'btn_ImportComp
        '
        Me.btn_ImportComp.Location = New System.Drawing.Point(60, 691)
        Me.btn_ImportComp.Name = "btn_ImportComp"
        Me.btn_ImportComp.Size = New System.Drawing.Size(177, 32)
        Me.btn_ImportComp.TabIndex = 2
        Me.btn_ImportComp.Text = "Companies only"
        Me.btn_ImportComp.UseVisualStyleBackColor = True
        '
        'btn_ImportIndy
        '
        Me.btn_ImportIndy.Location = New System.Drawing.Point(60, 654)
        Me.btn_ImportIndy.Name = "btn_ImportIndy"
        Me.btn_ImportIndy.Size = New System.Drawing.Size(177, 32)
        Me.btn_ImportIndy.TabIndex = 1
        Me.btn_ImportIndy.Text = "Individuals only"
        Me.btn_ImportIndy.UseVisualStyleBackColor = True
        '
        'btn_ImportCSVLanviria
        '
        Me.btn_ImportCSVLanviria.Location = New System.Drawing.Point(60, 151)
        Me.btn_ImportCSVLanviria.Name = "btn_ImportCSVLanviria"
        Me.btn_ImportCSVLanviria.Size = New System.Drawing.Size(177, 31)
        Me.btn_ImportCSVLanviria.TabIndex = 0
        Me.btn_ImportCSVLanviria.Text = "Lanviria"
        Me.btn_ImportCSVLanviria.UseVisualStyleBackColor = True
        '
        'bt_Exit
        '
        Me.bt_Exit.Image = CType(resources.GetObject("bt_Exit.Image"), System.Drawing.Image)
        Me.bt_Exit.Key = "ButtonCommand3"
        Me.bt_Exit.Name = "bt_Exit"
        Me.bt_Exit.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_Exit.Text = "Exit"
        '
        'il_OtherMods
        '
        Me.il_OtherMods.ImageStream = CType(resources.GetObject("il_OtherMods.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.il_OtherMods.TransparentColor = System.Drawing.Color.Transparent
        Me.il_OtherMods.Images.SetKeyName(0, "AccountsProduction-1.ico")
        Me.il_OtherMods.Images.SetKeyName(1, "AccountsPlus-1.ico")
        Me.il_OtherMods.Images.SetKeyName(2, "CorporationTax-1.ico")
        Me.il_OtherMods.Images.SetKeyName(3, "TaxProfessional-1.ico")
        Me.il_OtherMods.Images.SetKeyName(4, "TrustTax-1.ico")
        Me.il_OtherMods.Images.SetKeyName(5, "P11D-1.ico")
        Me.il_OtherMods.Images.SetKeyName(6, "Payroll-1.ico")
        Me.il_OtherMods.Images.SetKeyName(7, "ap.ico")
        Me.il_OtherMods.Images.SetKeyName(8, "ap-plus.ico")
        Me.il_OtherMods.Images.SetKeyName(9, "cs.ico")
        Me.il_OtherMods.Images.SetKeyName(10, "c-tax.ico")
        Me.il_OtherMods.Images.SetKeyName(11, "p11d.ico")
        Me.il_OtherMods.Images.SetKeyName(12, "pay.ico")
        Me.il_OtherMods.Images.SetKeyName(13, "pm.ico")
        Me.il_OtherMods.Images.SetKeyName(14, "p-tax.ico")
        Me.il_OtherMods.Images.SetKeyName(15, "t-tax.ico")
        Me.il_OtherMods.Images.SetKeyName(16, "vat-filer.ico")
        '
        'rbtClients
        '
        Me.rbtClients.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rGrp_ModulesC})
        Me.rbtClients.Key = "KeyClients"
        Me.rbtClients.Name = "rbtClients"
        Me.rbtClients.Text = "Clients"
        '
        'rGrp_ModulesC
        '
        Me.rGrp_ModulesC.CenterItems = True
        Me.rGrp_ModulesC.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_TaxC, Me.rbtn_TrustsC, Me.rbtn_CTaxC, Me.rbtn_AccPlusC, Me.rbtn_AccProdC, Me.rbtn_PayrollC, Me.rbtn_P11DC, Me.rbtn_VATF})
        Me.rGrp_ModulesC.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_ModulesC
        Me.rGrp_ModulesC.ImageKey = ""
        Me.rGrp_ModulesC.Key = "rGrp_ModulesC"
        Me.rGrp_ModulesC.MergeOrder = 6
        Me.rGrp_ModulesC.Name = "rGrp_ModulesC"
        Me.rGrp_ModulesC.Text = "Modules"
        '
        'rbtn_TaxC
        '
        Me.rbtn_TaxC.ImageIndex = 14
        Me.rbtn_TaxC.Key = "rbtn_TaxC"
        Me.rbtn_TaxC.Name = "rbtn_TaxC"
        Me.rbtn_TaxC.Text = "Tax"
        '
        'rbtn_TrustsC
        '
        Me.rbtn_TrustsC.ImageIndex = 15
        Me.rbtn_TrustsC.Key = "rbtn_TrustsC"
        Me.rbtn_TrustsC.Name = "rbtn_TrustsC"
        Me.rbtn_TrustsC.Text = "Trusts"
        '
        'rbtn_CTaxC
        '
        Me.rbtn_CTaxC.ImageIndex = 10
        Me.rbtn_CTaxC.Key = "rbtn_CTaxC"
        Me.rbtn_CTaxC.Name = "rbtn_CTaxC"
        Me.rbtn_CTaxC.Text = "Corporation Tax"
        '
        'rbtn_AccPlusC
        '
        Me.rbtn_AccPlusC.ImageIndex = 8
        Me.rbtn_AccPlusC.Key = "rbtn_AccPlusC"
        Me.rbtn_AccPlusC.Name = "rbtn_AccPlusC"
        Me.rbtn_AccPlusC.Text = "Accounts Plus"
        '
        'rbtn_AccProdC
        '
        Me.rbtn_AccProdC.ImageIndex = 7
        Me.rbtn_AccProdC.Key = "rbtn_AccProdC"
        Me.rbtn_AccProdC.Name = "rbtn_AccProdC"
        Me.rbtn_AccProdC.Text = "Accounts Production"
        '
        'rbtn_PayrollC
        '
        Me.rbtn_PayrollC.ImageIndex = 12
        Me.rbtn_PayrollC.Key = "rbtn_PayrollC"
        Me.rbtn_PayrollC.Name = "rbtn_PayrollC"
        Me.rbtn_PayrollC.Text = "Payroll"
        '
        'rbtn_P11DC
        '
        Me.rbtn_P11DC.ImageIndex = 11
        Me.rbtn_P11DC.Key = "rbtn_P11DC"
        Me.rbtn_P11DC.Name = "rbtn_P11DC"
        Me.rbtn_P11DC.Text = "P11D"
        '
        'rbtn_VATF
        '
        Me.rbtn_VATF.ImageIndex = 16
        Me.rbtn_VATF.Key = "rbtn_VATF"
        Me.rbtn_VATF.Name = "rbtn_VATF"
        Me.rbtn_VATF.Text = "VAT Filer"
        '
        'rbt_Tasks
        '
        Me.rbt_Tasks.Key = "rbt_Tasks"
        Me.rbt_Tasks.Name = "rbt_Tasks"
        Me.rbt_Tasks.Text = "Diary"
        '
        'rtabCommunications
        '
        Me.rtabCommunications.Key = "rtabCommunications"
        Me.rtabCommunications.Name = "rtabCommunications"
        Me.rtabCommunications.Text = "Communications"
        '
        'rbtTimesheets
        '
        Me.rbtTimesheets.Key = "lanviRiasheets"
        Me.rbtTimesheets.Name = "rbtTimesheets"
        Me.rbtTimesheets.Text = "Timesheets"
        '
        'RibbonTab2
        '
        Me.RibbonTab2.Key = "RibbonTab2"
        Me.RibbonTab2.Name = "RibbonTab2"
        Me.RibbonTab2.Text = "Tab 4"
        Me.RibbonTab2.Visible = False
        '
        'rbtBilling
        '
        Me.rbtBilling.Key = "keyBilling"
        Me.rbtBilling.Name = "rbtBilling"
        Me.rbtBilling.Text = "Billing"
        '
        'ribTab_Reports
        '
        Me.ribTab_Reports.Key = "KeyReports"
        Me.ribTab_Reports.Name = "ribTab_Reports"
        Me.ribTab_Reports.Text = "Reports"
        '
        'ButtonCommand3
        '
        Me.ButtonCommand3.Image = CType(resources.GetObject("ButtonCommand3.Image"), System.Drawing.Image)
        Me.ButtonCommand3.Key = "ButtonCommand2"
        Me.ButtonCommand3.Name = "bt_Options"
        Me.ButtonCommand3.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand3.Text = "Options"
        '
        'ButtonCommand4
        '
        Me.ButtonCommand4.Image = CType(resources.GetObject("ButtonCommand4.Image"), System.Drawing.Image)
        Me.ButtonCommand4.Key = "bsbtn_LogMeIn"
        Me.ButtonCommand4.Name = "bsbtn_LogMeIn"
        Me.ButtonCommand4.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand4.Text = "Support Me"
        '
        'ButtonCommand2
        '
        Me.ButtonCommand2.Image = CType(resources.GetObject("ButtonCommand2.Image"), System.Drawing.Image)
        Me.ButtonCommand2.Key = "ButtonCommand2"
        Me.ButtonCommand2.Name = "bt_Options"
        Me.ButtonCommand2.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand2.Text = "Options"
        '
        'ButtonCommand1
        '
        Me.ButtonCommand1.Image = CType(resources.GetObject("ButtonCommand1.Image"), System.Drawing.Image)
        Me.ButtonCommand1.Key = "ButtonCommand2"
        Me.ButtonCommand1.Name = "bt_Options"
        Me.ButtonCommand1.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ButtonCommand1.Text = "Options"
        '
        'BackstageTabControl7
        '
        Me.BackstageTabControl7.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl7.Name = "BackstageTabControl7"
        Me.BackstageTabControl7.Size = New System.Drawing.Size(921, 803)
        Me.BackstageTabControl7.TabIndex = 0
        '
        'BackstageTab1
        '
        Me.BackstageTab1.Font = Nothing
        Me.BackstageTab1.Key = "BackstageTab1"
        Me.BackstageTab1.Name = "BackstageTab1"
        Me.BackstageTab1.TabPage = Me.BackstageTabControl7
        Me.BackstageTab1.Text = "BackstageTab1"
        '
        'hlpProvider
        '
        Me.hlpProvider.HelpNamespace = "C:\Program Files (x86)\Lanviria\CM+\Company Secretarial Help File.chm"
        '
        'MainPanelManager
        '
        Me.MainPanelManager.ContainerControl = Me
        Me.MainPanelManager.SettingsKey = "MainPanelManager"
        Me.MainPanelManager.TabbedMdiSettings.GroupOrientation = Janus.Windows.UI.Dock.MdiGroupOrientation.Vertical
        Me.MainPanelManager.TabbedMdiSettings.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        Me.MainPanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        Me.pnl_Unassinged.Id = New System.Guid("0e03f695-5551-4f08-b5b4-97f164b7573c")
        Me.MainPanelManager.Panels.Add(Me.pnl_Unassinged)
        Me.pnl_Today.Id = New System.Guid("84c8aa5c-7650-40ee-8c56-4f18f3f90f1c")
        Me.MainPanelManager.Panels.Add(Me.pnl_Today)
        Me.pnl_Deadlines.Id = New System.Guid("e8a40479-c55e-4ef7-ba5c-074aa4969ed7")
        Me.MainPanelManager.Panels.Add(Me.pnl_Deadlines)
        Me.MainPanelManager.BeginPanelInfo()
        Me.MainPanelManager.AddDockPanelInfo(New System.Guid("0e03f695-5551-4f08-b5b4-97f164b7573c"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(447, 519), True)
        Me.MainPanelManager.AddDockPanelInfo(New System.Guid("675155a4-5c89-40af-b8e0-4c8c42afe732"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(200, 716), False)
        Me.MainPanelManager.AddDockPanelInfo(New System.Guid("d810e4d2-33ea-4ccf-91ef-3d4a53173d5d"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(200, 716), False)
        Me.MainPanelManager.AddDockPanelInfo(New System.Guid("6edc1bef-943a-44fb-91c7-68a839612488"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(200, 716), False)
        Me.MainPanelManager.AddDockPanelInfo(New System.Guid("84c8aa5c-7650-40ee-8c56-4f18f3f90f1c"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(534, 568), True)
        Me.MainPanelManager.AddDockPanelInfo(New System.Guid("e8a40479-c55e-4ef7-ba5c-074aa4969ed7"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(775, 568), True)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("486b969c-12c1-45f2-bf70-74d3ffd8f2a1"), Janus.Windows.UI.Dock.PanelGroupStyle.LightOutlook2003, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("1d664c77-ce57-4d4c-b228-231f996ec5e6"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("63ca4aca-8b65-4adc-b736-b3f60162ca46"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(510, 618), New System.Drawing.Size(200, 200), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("338b09f1-5d4f-4de7-98da-6c6aaf5ad380"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("058a2398-542c-4646-ad0e-b9e7a6fb7942"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("f5cbab43-b4fe-4c49-bb51-4846c554f0bb"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("94c99594-9c66-410d-9ba6-1e416f9682f7"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("0e03f695-5551-4f08-b5b4-97f164b7573c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("84c8aa5c-7650-40ee-8c56-4f18f3f90f1c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.AddFloatingPanelInfo(New System.Guid("e8a40479-c55e-4ef7-ba5c-074aa4969ed7"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.MainPanelManager.EndPanelInfo()
        '
        'pnl_Unassinged
        '
        Me.pnl_Unassinged.AutoHide = True
        Me.pnl_Unassinged.CaptionFormatStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.pnl_Unassinged.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnl_Unassinged.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_Unassinged.Image = CType(resources.GetObject("pnl_Unassinged.Image"), System.Drawing.Image)
        Me.pnl_Unassinged.InnerContainer = Me.pnl_UnassingedContainer
        Me.pnl_Unassinged.Location = New System.Drawing.Point(858, 148)
        Me.pnl_Unassinged.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnl_Unassinged.Name = "pnl_Unassinged"
        Me.pnl_Unassinged.Size = New System.Drawing.Size(447, 519)
        Me.pnl_Unassinged.TabIndex = 4
        Me.pnl_Unassinged.Text = "Unscheduled Jobs"
        '
        'pnl_UnassingedContainer
        '
        Me.pnl_UnassingedContainer.Controls.Add(Me.grd_Unassigned)
        Me.pnl_UnassingedContainer.Location = New System.Drawing.Point(5, 31)
        Me.pnl_UnassingedContainer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnl_UnassingedContainer.Name = "pnl_UnassingedContainer"
        Me.pnl_UnassingedContainer.Size = New System.Drawing.Size(441, 487)
        Me.pnl_UnassingedContainer.TabIndex = 0
        '
        'grd_Unassigned
        '
        Me.grd_Unassigned.ColumnAutoResize = True
        grd_Unassigned_DesignTimeLayout.LayoutString = resources.GetString("grd_Unassigned_DesignTimeLayout.LayoutString")
        Me.grd_Unassigned.DesignTimeLayout = grd_Unassigned_DesignTimeLayout
        Me.grd_Unassigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Unassigned.FocusStyle = Janus.Windows.GridEX.FocusStyle.None
        Me.grd_Unassigned.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.grd_Unassigned.Location = New System.Drawing.Point(0, 0)
        Me.grd_Unassigned.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grd_Unassigned.Name = "grd_Unassigned"
        Me.grd_Unassigned.Size = New System.Drawing.Size(441, 487)
        Me.grd_Unassigned.TabIndex = 0
        Me.grd_Unassigned.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'pnl_Today
        '
        Me.pnl_Today.AutoHide = True
        Me.pnl_Today.CaptionFormatStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.pnl_Today.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnl_Today.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_Today.Image = CType(resources.GetObject("pnl_Today.Image"), System.Drawing.Image)
        Me.pnl_Today.InnerContainer = Me.pnl_TodayContainer
        Me.pnl_Today.Location = New System.Drawing.Point(37, 148)
        Me.pnl_Today.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnl_Today.Name = "pnl_Today"
        Me.pnl_Today.Size = New System.Drawing.Size(534, 568)
        Me.pnl_Today.TabIndex = 4
        Me.pnl_Today.Text = "Today's Tasks"
        '
        'pnl_TodayContainer
        '
        Me.pnl_TodayContainer.Controls.Add(Me.shd_Today)
        Me.pnl_TodayContainer.Location = New System.Drawing.Point(1, 31)
        Me.pnl_TodayContainer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnl_TodayContainer.Name = "pnl_TodayContainer"
        Me.pnl_TodayContainer.Size = New System.Drawing.Size(528, 536)
        Me.pnl_TodayContainer.TabIndex = 0
        '
        'shd_Today
        '
        Me.shd_Today.ClockStyle = Janus.Windows.Schedule.ClockStyle.FullNumberSystem
        Me.shd_Today.Date = New Date(2015, 3, 10, 0, 0, 0, 0)
        Me.shd_Today.DayFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        shd_Today_DesignTimeLayout.LayoutString = resources.GetString("shd_Today_DesignTimeLayout.LayoutString")
        Me.shd_Today.DesignTimeLayout = shd_Today_DesignTimeLayout
        Me.shd_Today.Dock = System.Windows.Forms.DockStyle.Fill
        Me.shd_Today.ImageList = Me.img_Tasks
        Me.shd_Today.Location = New System.Drawing.Point(0, 0)
        Me.shd_Today.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.shd_Today.Name = "shd_Today"
        Me.shd_Today.ShowAllDayAreaScrollBar = Janus.Windows.Schedule.TriState.True
        Me.shd_Today.ShowFindAppointmentButtons = False
        Me.shd_Today.Size = New System.Drawing.Size(528, 536)
        Me.shd_Today.TabIndex = 1
        Me.shd_Today.TimeFormat = Janus.Windows.Schedule.TimeFormat.TwentyFour
        Me.shd_Today.VerticalScrollPosition = 16
        Me.shd_Today.VisualStyle = Janus.Windows.Schedule.VisualStyle.Office2003
        '
        'img_Tasks
        '
        Me.img_Tasks.ImageStream = CType(resources.GetObject("img_Tasks.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img_Tasks.TransparentColor = System.Drawing.Color.Transparent
        Me.img_Tasks.Images.SetKeyName(0, "note.ico")
        Me.img_Tasks.Images.SetKeyName(1, "Job.ico")
        Me.img_Tasks.Images.SetKeyName(2, "jobstage.ico")
        Me.img_Tasks.Images.SetKeyName(3, "meeting.ico")
        Me.img_Tasks.Images.SetKeyName(4, "Task.ico")
        Me.img_Tasks.Images.SetKeyName(5, "deadline.ico")
        Me.img_Tasks.Images.SetKeyName(6, "communication.ico")
        '
        'pnl_Deadlines
        '
        Me.pnl_Deadlines.AutoHide = True
        Me.pnl_Deadlines.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnl_Deadlines.Image = CType(resources.GetObject("pnl_Deadlines.Image"), System.Drawing.Image)
        Me.pnl_Deadlines.InnerContainer = Me.pnl_DeadlinesContainer
        Me.pnl_Deadlines.Location = New System.Drawing.Point(37, 148)
        Me.pnl_Deadlines.Name = "pnl_Deadlines"
        Me.pnl_Deadlines.Size = New System.Drawing.Size(775, 568)
        Me.pnl_Deadlines.TabIndex = 4
        Me.pnl_Deadlines.Text = "Approaching Deadlines"
        '
        'pnl_DeadlinesContainer
        '
        Me.pnl_DeadlinesContainer.Controls.Add(Me.grd_Deadlines)
        Me.pnl_DeadlinesContainer.Location = New System.Drawing.Point(1, 31)
        Me.pnl_DeadlinesContainer.Name = "pnl_DeadlinesContainer"
        Me.pnl_DeadlinesContainer.Size = New System.Drawing.Size(769, 536)
        Me.pnl_DeadlinesContainer.TabIndex = 0
        '
        'grd_Deadlines
        '
        Me.grd_Deadlines.ColumnAutoResize = True
        grd_Deadlines_DesignTimeLayout.LayoutString = resources.GetString("grd_Deadlines_DesignTimeLayout.LayoutString")
        Me.grd_Deadlines.DesignTimeLayout = grd_Deadlines_DesignTimeLayout
        Me.grd_Deadlines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Deadlines.FocusStyle = Janus.Windows.GridEX.FocusStyle.None
        Me.grd_Deadlines.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.grd_Deadlines.Location = New System.Drawing.Point(0, 0)
        Me.grd_Deadlines.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grd_Deadlines.Name = "grd_Deadlines"
        Me.grd_Deadlines.Size = New System.Drawing.Size(769, 536)
        Me.grd_Deadlines.TabIndex = 1
        Me.grd_Deadlines.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'uiPanelTasks
        '
        Me.uiPanelTasks.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelTasks.InnerContainer = Me.uiPanel0Container
        Me.uiPanelTasks.Location = New System.Drawing.Point(0, 22)
        Me.uiPanelTasks.Name = "uiPanelTasks"
        Me.uiPanelTasks.Size = New System.Drawing.Size(196, 672)
        Me.uiPanelTasks.TabIndex = 4
        Me.uiPanelTasks.Text = "Tasks"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(196, 672)
        Me.uiPanel0Container.TabIndex = 0
        '
        'pnl_Search
        '
        Me.pnl_Search.BackColor = System.Drawing.Color.Silver
        Me.pnl_Search.FloatingSize = New System.Drawing.Size(100, 100)
        Me.pnl_Search.InnerContainer = Me.pnlSearchContainer
        Me.pnl_Search.Location = New System.Drawing.Point(50, 50)
        Me.pnl_Search.Name = "pnl_Search"
        Me.pnl_Search.Size = New System.Drawing.Size(200, 200)
        Me.pnl_Search.TabIndex = 4
        Me.pnl_Search.Text = "Search"
        '
        'pnlSearchContainer
        '
        Me.pnlSearchContainer.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlSearchContainer.Controls.Add(Me.ComboBox1)
        Me.pnlSearchContainer.Controls.Add(Me.Button1)
        Me.pnlSearchContainer.Controls.Add(Me.EditBox1)
        Me.pnlSearchContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchContainer.Name = "pnlSearchContainer"
        Me.pnlSearchContainer.Size = New System.Drawing.Size(200, 200)
        Me.pnlSearchContainer.TabIndex = 0
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(9, 17)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(177, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(122, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 20)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Search"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'EditBox1
        '
        Me.EditBox1.Location = New System.Drawing.Point(9, 43)
        Me.EditBox1.Name = "EditBox1"
        Me.EditBox1.Size = New System.Drawing.Size(177, 20)
        Me.EditBox1.TabIndex = 0
        '
        'pnl_OrderBy
        '
        Me.pnl_OrderBy.Location = New System.Drawing.Point(0, 45)
        Me.pnl_OrderBy.Name = "pnl_OrderBy"
        Me.pnl_OrderBy.Size = New System.Drawing.Size(197, 194)
        Me.pnl_OrderBy.TabIndex = 4
        Me.pnl_OrderBy.Text = "Order By"
        '
        'SyncTimer
        '
        Me.SyncTimer.Interval = 120000
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.Key = "rGrp_Modules"
        Me.RibbonGroup1.Name = "rGrp_Modules"
        Me.RibbonGroup1.Text = "Modules"
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup2
        Me.RibbonGroup2.Key = "rGrp_Modules"
        Me.RibbonGroup2.Name = "rGrp_Modules"
        Me.RibbonGroup2.Text = "Modules"
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup3
        Me.RibbonGroup3.Key = "rGrp_Modules"
        Me.RibbonGroup3.Name = "rGrp_Modules"
        Me.RibbonGroup3.Text = "Modules"
        '
        'UpgradeWorker
        '
        Me.UpgradeWorker.WorkerReportsProgress = True
        '
        'ep_Main
        '
        Me.ep_Main.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icons_15_256px_48x48.ico")
        '
        'MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1308, 659)
        Me.Controls.Add(Me.Ribbon1)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "MDIMain"
        Me.Text = "Client View"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackstageTabControl1.ResumeLayout(False)
        Me.BackstageTabControl1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlUser.ResumeLayout(False)
        Me.BackstageTabControl2.ResumeLayout(False)
        Me.BackstageTabControl2.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.gp_Info2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_Info2.ResumeLayout(False)
        Me.gp_Info2.PerformLayout()
        Me.BackstageTabControl3.ResumeLayout(False)
        Me.BackstageTabControl3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.BackstageTabControl4.ResumeLayout(False)
        Me.BackstageTabControl4.PerformLayout()
        Me.gp_General.ResumeLayout(False)
        Me.gp_General.PerformLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackstageTabControl6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grp_User_DayShift.ResumeLayout(False)
        Me.grp_User_DayShift.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpInitialView.ResumeLayout(False)
        Me.grpInitialView.PerformLayout()
        Me.BackstageTabControl8.ResumeLayout(False)
        Me.BackstageTabControl8.PerformLayout()
        CType(Me.MainPanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl_Unassinged, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Unassinged.ResumeLayout(False)
        Me.pnl_UnassingedContainer.ResumeLayout(False)
        CType(Me.grd_Unassigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl_Today, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Today.ResumeLayout(False)
        Me.pnl_TodayContainer.ResumeLayout(False)
        CType(Me.shd_Today, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl_Deadlines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Deadlines.ResumeLayout(False)
        Me.pnl_DeadlinesContainer.ResumeLayout(False)
        CType(Me.grd_Deadlines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelTasks.ResumeLayout(False)
        CType(Me.pnl_Search, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Search.ResumeLayout(False)
        Me.pnlSearchContainer.ResumeLayout(False)
        Me.pnlSearchContainer.PerformLayout()
        CType(Me.pnl_OrderBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
