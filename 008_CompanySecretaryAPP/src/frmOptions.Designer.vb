Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ExplorerBarGroup1 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup()
        Dim optClient As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optComms As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optDistGroups As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optGradeRates As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optInvoicing As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optGroup As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optServices As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optTimesheet As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optUser As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optUpdate As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optFiling As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Dim optSystem As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem()
        Me.exbUserOptions = New Janus.Windows.ExplorerBar.ExplorerBar()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.pnlGroup = New System.Windows.Forms.Panel()
        Me.cb_Datamining = New System.Windows.Forms.CheckBox()
        Me.cb_Grp_SaveEmailAttachments = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_ModulesDisableDeleteJobs = New System.Windows.Forms.CheckBox()
        Me.lnk_GRP_BRAROZOOpenSpace = New System.Windows.Forms.LinkLabel()
        Me.lbl_TestWarning = New System.Windows.Forms.Label()
        Me.btn_TestBRAROZOOpenspace = New System.Windows.Forms.Button()
        Me.lbl_OpenspaceSep = New System.Windows.Forms.Label()
        Me.tb_GRP_OSPassword = New System.Windows.Forms.TextBox()
        Me.tb_GRP_OSUsername = New System.Windows.Forms.TextBox()
        Me.lbl_GRP_OSPassword = New System.Windows.Forms.Label()
        Me.lbl_GRP_OSUsername = New System.Windows.Forms.Label()
        Me.grp_GRP_Credentials = New Janus.Windows.EditControls.UIGroupBox()
        Me.cb_GRP_UseUser = New Janus.Windows.EditControls.UIRadioButton()
        Me.cb_GRP_UseGroup = New Janus.Windows.EditControls.UIRadioButton()
        Me.cb_GRP_CanUseBrarozoOpenspace = New System.Windows.Forms.CheckBox()
        Me.lbl_GRP_Openspace = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.cb_GRP_64_8Submit = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_ModulesDisableFiling = New System.Windows.Forms.CheckBox()
        Me.cb_Rpt_Billing = New System.Windows.Forms.CheckBox()
        Me.cb_RPT_Client = New System.Windows.Forms.CheckBox()
        Me.cb_RPT_Communications = New System.Windows.Forms.CheckBox()
        Me.cb_RPT_TimeAndFees = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_BillOverride = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_ModulesTimeManager = New System.Windows.Forms.CheckBox()
        Me.btn_GRP_Maintain = New System.Windows.Forms.Button()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cb_GRP_ModulesCosec = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cb_GRP_MenuNotes = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuTemplate = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuClientID = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuOptions = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuMailMerge = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuPractice = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuRepair = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuRestore = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_MenuBackUp = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cb_GRP_InvOriginal = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_InvProfit = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_InvNum = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_InvClient = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_ClientJobs = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_ClientDetailed = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_ClientSummary = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_CommDetailed = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_CommClient = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_CommStaff = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_CommStaffClient = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_Rpt_WIPBill = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_Rpt_WIPOut = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_Rpt_Timesheet = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cb_GRP_TaskViewFinancialInfo = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_TaskTimesheetBilling = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_TaskTasks = New System.Windows.Forms.CheckBox()
        Me.cb_GRP_TaskGroups = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbo_GRP_Group = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cb_Grp_TaskEmail = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.pnlClient = New System.Windows.Forms.Panel()
        Me.tb_Client_b_SeedFormat = New System.Windows.Forms.TextBox()
        Me.tb_Client_i_SeedFormat = New System.Windows.Forms.TextBox()
        Me.btn_Relationships = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cbo_Client_b_Auto = New System.Windows.Forms.CheckBox()
        Me.cbo_Client_i_Auto = New System.Windows.Forms.CheckBox()
        Me.cbo_Client_b_Separator = New System.Windows.Forms.ComboBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.cbo_Client_i_Separator = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.tb_Client_b_Suffix = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nud_Client_b_Seed = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.nud_Client_b_Chars = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Client_b_Chars = New System.Windows.Forms.Label()
        Me.tb_Client_b_Custom = New System.Windows.Forms.TextBox()
        Me.lbl_Client_b_Custom = New System.Windows.Forms.Label()
        Me.cbo_Client_b_Field = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.tb_Client_b_Prefix = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.tb_Client_i_Suffix = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.nud_Client_i_Seed = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.nud_Client_i_Chars = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Client_i_Chars = New System.Windows.Forms.Label()
        Me.tb_Client_i_Custom = New System.Windows.Forms.TextBox()
        Me.lbl_Client_i_Custom = New System.Windows.Forms.Label()
        Me.cbo_Client_i_Field = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tb_Client_i_Prefix = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btn_Client_Types = New System.Windows.Forms.Button()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.btn_Client_Statuses = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.pnlComms = New System.Windows.Forms.Panel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.btn_Comms_CommsStatus = New System.Windows.Forms.Button()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.btn_Comms_SubjectTypes = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.btn_Comms_Subjects = New System.Windows.Forms.Button()
        Me.btn_Comms_Templates = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.pnlDistGroups = New System.Windows.Forms.Panel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.btn_DistGroups = New System.Windows.Forms.Button()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.pnlGradeRates = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.btn_GradesRates = New System.Windows.Forms.Button()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.pnlInvoice = New System.Windows.Forms.Panel()
        Me.nud_InvoiceNumber = New System.Windows.Forms.NumericUpDown()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.pnlTimesheet = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ln_DefaultStartDate = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tb_WorkingWeekDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cb_TimeSheet_Columns = New System.Windows.Forms.CheckBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.btn_Timesheet_Disbursements = New System.Windows.Forms.Button()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.btn_Timesheet_NonChargeable = New System.Windows.Forms.Button()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.pnlServices = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.btn_Services = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.pnlUser = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_WorkingPatterns = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_User_Maintain = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.pnlUpdates = New System.Windows.Forms.Panel()
        Me.Btn_CheckNow = New System.Windows.Forms.Button()
        Me.rb_AutoCheck = New System.Windows.Forms.RadioButton()
        Me.rb_ManualCheck = New System.Windows.Forms.RadioButton()
        Me.lblChecked = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pnlFiling = New System.Windows.Forms.Panel()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.lbl_Reset = New System.Windows.Forms.Label()
        Me.lbl_VATFiler = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.lbl_OnlineSubmissions = New System.Windows.Forms.Label()
        Me.tb_PAYEAgencyRef = New System.Windows.Forms.TextBox()
        Me.tb_CTAgencyRef = New System.Windows.Forms.TextBox()
        Me.tb_SAAgencyRef = New System.Windows.Forms.TextBox()
        Me.lbl_PAYEAgency = New System.Windows.Forms.Label()
        Me.lbl_CTAgency = New System.Windows.Forms.Label()
        Me.lbl_SAAgency = New System.Windows.Forms.Label()
        Me.btn_SubbmissionNumber = New System.Windows.Forms.Button()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.cb_SUB_IncludePresenter = New System.Windows.Forms.CheckBox()
        Me.tb_SUB_HMRC_Password = New System.Windows.Forms.TextBox()
        Me.tb_SUB_HMRC_Username = New System.Windows.Forms.TextBox()
        Me.tb_SUB_CH_Email = New System.Windows.Forms.TextBox()
        Me.tb_SUB_CH_Password = New System.Windows.Forms.TextBox()
        Me.tb_SUB_CH_Username = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlSystem = New System.Windows.Forms.Panel()
        Me.cb_SYS_PDFLink = New Janus.Windows.EditControls.UICheckBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.btn_Paths = New System.Windows.Forms.Button()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.ep_Options = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.exbUserOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlGroup.SuspendLayout()
        CType(Me.grp_GRP_Credentials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_GRP_Credentials.SuspendLayout()
        Me.pnlClient.SuspendLayout()
        CType(Me.nud_Client_b_Seed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Client_b_Chars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Client_i_Seed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Client_i_Chars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlComms.SuspendLayout()
        Me.pnlDistGroups.SuspendLayout()
        Me.pnlGradeRates.SuspendLayout()
        Me.pnlInvoice.SuspendLayout()
        CType(Me.nud_InvoiceNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTimesheet.SuspendLayout()
        Me.pnlServices.SuspendLayout()
        Me.pnlUser.SuspendLayout()
        Me.pnlUpdates.SuspendLayout()
        Me.pnlFiling.SuspendLayout()
        Me.pnlSystem.SuspendLayout()
        CType(Me.ep_Options, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'exbUserOptions
        '
        Me.exbUserOptions.AlphaMode = Janus.Windows.ExplorerBar.AlphaMode.UseAlpha
        Me.exbUserOptions.BackgroundFormatStyle.BackColorAlphaMode = Janus.Windows.ExplorerBar.AlphaMode.UseAlpha
        Me.exbUserOptions.BorderStyle = Janus.Windows.ExplorerBar.BorderStyle.None
        Me.exbUserOptions.Dock = System.Windows.Forms.DockStyle.Left
        Me.exbUserOptions.Effect = Janus.Windows.ExplorerBar.Effect.Glow
        Me.exbUserOptions.FlatBorderColor = System.Drawing.Color.Transparent
        optClient.Key = "optClient"
        optClient.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optClient.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optClient.Text = "Client"
        optComms.Key = "optComms"
        optComms.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optComms.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optComms.Text = "Communications"
        optDistGroups.Key = "optDistGroups"
        optDistGroups.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optDistGroups.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optDistGroups.Text = "Distribution Groups"
        optGradeRates.Key = "optGradeRates"
        optGradeRates.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optGradeRates.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optGradeRates.Text = "Grades and Rates"
        optInvoicing.Key = "optInvoicing"
        optInvoicing.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optInvoicing.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optInvoicing.Text = "Billing"
        optGroup.Key = "optGroup"
        optGroup.StateStyles.HotFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optGroup.StateStyles.SelectedFormatStyle.BackgroundThemeStyle = Janus.Windows.ExplorerBar.BackgroundThemeStyle.ControlExplorerBarSelectedBackground
        optGroup.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optGroup.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optGroup.Text = "Security Groups"
        optServices.Key = "optServices"
        optServices.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optServices.Text = "Jobs and Workflow"
        optTimesheet.Key = "optTimesheet"
        optTimesheet.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optTimesheet.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optTimesheet.Text = "Timesheet"
        optUser.Key = "optUser"
        optUser.StateStyles.HotFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optUser.StateStyles.SelectedFormatStyle.BackgroundThemeStyle = Janus.Windows.ExplorerBar.BackgroundThemeStyle.ControlExplorerBarSelectedBackground
        optUser.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optUser.StateStyles.SelectedFormatStyle.ForegroundThemeStyle = Janus.Windows.ExplorerBar.ForegroundThemeStyle.SystemColors
        optUser.Text = "Staff"
        optUpdate.Key = "optUpdate"
        optUpdate.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optUpdate.Text = "Updates"
        optFiling.Key = "optFiling"
        optFiling.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optFiling.Text = "On-line filing credentials"
        optSystem.Key = "optSystem"
        optSystem.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        optSystem.Text = "System"
        ExplorerBarGroup1.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {optClient, optComms, optDistGroups, optGradeRates, optInvoicing, optGroup, optServices, optTimesheet, optUser, optUpdate, optFiling, optSystem})
        ExplorerBarGroup1.ItemsStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.White
        ExplorerBarGroup1.Key = "Group1"
        ExplorerBarGroup1.ShowGroupBorder = Janus.Windows.ExplorerBar.TriState.True
        ExplorerBarGroup1.ShowGroupCaption = False
        ExplorerBarGroup1.StateStyles.PressedFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        ExplorerBarGroup1.StateStyles.PressedFormatStyle.BackColorAlphaMode = Janus.Windows.ExplorerBar.AlphaMode.Transparent
        ExplorerBarGroup1.StateStyles.PressedFormatStyle.BackgroundThemeStyle = Janus.Windows.ExplorerBar.BackgroundThemeStyle.ControlExplorerBarSelectedBackground
        ExplorerBarGroup1.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Red
        ExplorerBarGroup1.Text = "New Group"
        Me.exbUserOptions.Groups.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarGroup() {ExplorerBarGroup1})
        Me.exbUserOptions.GroupsStateStyles.HotFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exbUserOptions.GroupsStateStyles.PressedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exbUserOptions.ItemsStateStyles.PressedFormatStyle.BackColor = System.Drawing.Color.Silver
        Me.exbUserOptions.ItemsStateStyles.PressedFormatStyle.ForeColor = System.Drawing.Color.Black
        Me.exbUserOptions.ItemsStateStyles.SelectedFormatStyle.BackColor = System.Drawing.Color.DarkGray
        Me.exbUserOptions.ItemsStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Black
        Me.exbUserOptions.KeepSelection = True
        Me.exbUserOptions.Location = New System.Drawing.Point(0, 0)
        Me.exbUserOptions.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.exbUserOptions.Name = "exbUserOptions"
        Me.exbUserOptions.Size = New System.Drawing.Size(191, 581)
        Me.exbUserOptions.SpecialGroupsStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Black
        Me.exbUserOptions.SpecialGroupsStateStyles.HotFormatStyle.ForeColor = System.Drawing.Color.Black
        Me.exbUserOptions.SpecialGroupsStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exbUserOptions.TabIndex = 0
        Me.exbUserOptions.TabStop = False
        Me.exbUserOptions.VisualStyle = Janus.Windows.ExplorerBar.VisualStyle.Office2010
        Me.exbUserOptions.VisualStyleAreas.SelectedItemStyle = Janus.Windows.ExplorerBar.VisualStyle.Office2010
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.Label2)
        Me.pnlButtons.Controls.Add(Me.btn_Save)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(191, 514)
        Me.pnlButtons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(790, 67)
        Me.pnlButtons.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label2.Location = New System.Drawing.Point(5, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(771, 22)
        Me.Label2.TabIndex = 31
        Me.Label2.Tag = "                                     "
        Me.Label2.Text = "                                                                                                                                                                                                   "
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(564, 30)
        Me.btn_Save.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(100, 25)
        Me.btn_Save.TabIndex = 1
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(672, 30)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(100, 25)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'pnlGroup
        '
        Me.pnlGroup.AutoScroll = True
        Me.pnlGroup.Controls.Add(Me.cb_Datamining)
        Me.pnlGroup.Controls.Add(Me.cb_Grp_SaveEmailAttachments)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_ModulesDisableDeleteJobs)
        Me.pnlGroup.Controls.Add(Me.lnk_GRP_BRAROZOOpenSpace)
        Me.pnlGroup.Controls.Add(Me.lbl_TestWarning)
        Me.pnlGroup.Controls.Add(Me.btn_TestBRAROZOOpenspace)
        Me.pnlGroup.Controls.Add(Me.lbl_OpenspaceSep)
        Me.pnlGroup.Controls.Add(Me.tb_GRP_OSPassword)
        Me.pnlGroup.Controls.Add(Me.tb_GRP_OSUsername)
        Me.pnlGroup.Controls.Add(Me.lbl_GRP_OSPassword)
        Me.pnlGroup.Controls.Add(Me.lbl_GRP_OSUsername)
        Me.pnlGroup.Controls.Add(Me.grp_GRP_Credentials)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_CanUseBrarozoOpenspace)
        Me.pnlGroup.Controls.Add(Me.lbl_GRP_Openspace)
        Me.pnlGroup.Controls.Add(Me.Label90)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_64_8Submit)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_ModulesDisableFiling)
        Me.pnlGroup.Controls.Add(Me.cb_Rpt_Billing)
        Me.pnlGroup.Controls.Add(Me.cb_RPT_Client)
        Me.pnlGroup.Controls.Add(Me.cb_RPT_Communications)
        Me.pnlGroup.Controls.Add(Me.cb_RPT_TimeAndFees)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_BillOverride)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_ModulesTimeManager)
        Me.pnlGroup.Controls.Add(Me.btn_GRP_Maintain)
        Me.pnlGroup.Controls.Add(Me.Label89)
        Me.pnlGroup.Controls.Add(Me.Label31)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_ModulesCosec)
        Me.pnlGroup.Controls.Add(Me.Label32)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuNotes)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuTemplate)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuClientID)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuOptions)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuMailMerge)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuPractice)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuRepair)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuRestore)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_MenuBackUp)
        Me.pnlGroup.Controls.Add(Me.Label24)
        Me.pnlGroup.Controls.Add(Me.Label25)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_InvOriginal)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_InvProfit)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_InvNum)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_InvClient)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_ClientJobs)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_ClientDetailed)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_ClientSummary)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_CommDetailed)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_CommClient)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_CommStaff)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_CommStaffClient)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_Rpt_WIPBill)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_Rpt_WIPOut)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_Rpt_Timesheet)
        Me.pnlGroup.Controls.Add(Me.Label17)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_TaskViewFinancialInfo)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_TaskTimesheetBilling)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_TaskTasks)
        Me.pnlGroup.Controls.Add(Me.cb_GRP_TaskGroups)
        Me.pnlGroup.Controls.Add(Me.Label15)
        Me.pnlGroup.Controls.Add(Me.cbo_GRP_Group)
        Me.pnlGroup.Controls.Add(Me.Label16)
        Me.pnlGroup.Controls.Add(Me.Label18)
        Me.pnlGroup.Controls.Add(Me.cb_Grp_TaskEmail)
        Me.pnlGroup.Controls.Add(Me.Label28)
        Me.pnlGroup.Location = New System.Drawing.Point(412, 239)
        Me.pnlGroup.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(520, 247)
        Me.pnlGroup.TabIndex = 7
        '
        'cb_Datamining
        '
        Me.cb_Datamining.AutoSize = True
        Me.cb_Datamining.Location = New System.Drawing.Point(25, 362)
        Me.cb_Datamining.Name = "cb_Datamining"
        Me.cb_Datamining.Size = New System.Drawing.Size(100, 18)
        Me.cb_Datamining.TabIndex = 99
        Me.cb_Datamining.Text = "Data Mining"
        Me.cb_Datamining.UseVisualStyleBackColor = True
        '
        'cb_Grp_SaveEmailAttachments
        '
        Me.cb_Grp_SaveEmailAttachments.AutoSize = True
        Me.cb_Grp_SaveEmailAttachments.Location = New System.Drawing.Point(25, 153)
        Me.cb_Grp_SaveEmailAttachments.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_Grp_SaveEmailAttachments.Name = "cb_Grp_SaveEmailAttachments"
        Me.cb_Grp_SaveEmailAttachments.Size = New System.Drawing.Size(320, 18)
        Me.cb_Grp_SaveEmailAttachments.TabIndex = 2
        Me.cb_Grp_SaveEmailAttachments.Text = "Save Email attachments via the Outlook add in"
        Me.cb_Grp_SaveEmailAttachments.UseVisualStyleBackColor = True
        '
        'cb_GRP_ModulesDisableDeleteJobs
        '
        Me.cb_GRP_ModulesDisableDeleteJobs.AutoSize = True
        Me.cb_GRP_ModulesDisableDeleteJobs.Location = New System.Drawing.Point(25, 273)
        Me.cb_GRP_ModulesDisableDeleteJobs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_ModulesDisableDeleteJobs.Name = "cb_GRP_ModulesDisableDeleteJobs"
        Me.cb_GRP_ModulesDisableDeleteJobs.Size = New System.Drawing.Size(284, 18)
        Me.cb_GRP_ModulesDisableDeleteJobs.TabIndex = 6
        Me.cb_GRP_ModulesDisableDeleteJobs.Text = "Disable deleting of jobs in other modules"
        Me.cb_GRP_ModulesDisableDeleteJobs.UseVisualStyleBackColor = True
        '
        'lnk_GRP_BRAROZOOpenSpace
        '
        Me.lnk_GRP_BRAROZOOpenSpace.AutoSize = True
        Me.lnk_GRP_BRAROZOOpenSpace.Location = New System.Drawing.Point(501, 1009)
        Me.lnk_GRP_BRAROZOOpenSpace.Name = "lnk_GRP_BRAROZOOpenSpace"
        Me.lnk_GRP_BRAROZOOpenSpace.Size = New System.Drawing.Size(214, 14)
        Me.lnk_GRP_BRAROZOOpenSpace.TabIndex = 98
        Me.lnk_GRP_BRAROZOOpenSpace.TabStop = True
        Me.lnk_GRP_BRAROZOOpenSpace.Text = "Go to BRAROZO OpenSpace web page"
        '
        'lbl_TestWarning
        '
        Me.lbl_TestWarning.AutoSize = True
        Me.lbl_TestWarning.ForeColor = System.Drawing.Color.Red
        Me.lbl_TestWarning.Location = New System.Drawing.Point(389, 1080)
        Me.lbl_TestWarning.Name = "lbl_TestWarning"
        Me.lbl_TestWarning.Size = New System.Drawing.Size(307, 14)
        Me.lbl_TestWarning.TabIndex = 97
        Me.lbl_TestWarning.Text = "Authentication has failed 3 times, test disabled."
        '
        'btn_TestBRAROZOOpenspace
        '
        Me.btn_TestBRAROZOOpenspace.Location = New System.Drawing.Point(500, 1039)
        Me.btn_TestBRAROZOOpenspace.Name = "btn_TestBRAROZOOpenspace"
        Me.btn_TestBRAROZOOpenspace.Size = New System.Drawing.Size(77, 22)
        Me.btn_TestBRAROZOOpenspace.TabIndex = 22
        Me.btn_TestBRAROZOOpenspace.Text = "Test"
        Me.btn_TestBRAROZOOpenspace.UseVisualStyleBackColor = True
        '
        'lbl_OpenspaceSep
        '
        Me.lbl_OpenspaceSep.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OpenspaceSep.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OpenspaceSep.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lbl_OpenspaceSep.Location = New System.Drawing.Point(19, 1099)
        Me.lbl_OpenspaceSep.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_OpenspaceSep.Name = "lbl_OpenspaceSep"
        Me.lbl_OpenspaceSep.Size = New System.Drawing.Size(699, 22)
        Me.lbl_OpenspaceSep.TabIndex = 95
        Me.lbl_OpenspaceSep.Tag = "                                     "
        Me.lbl_OpenspaceSep.Text = "                                                                                                                                                                               "
        Me.lbl_OpenspaceSep.Visible = False
        '
        'tb_GRP_OSPassword
        '
        Me.tb_GRP_OSPassword.Location = New System.Drawing.Point(106, 1039)
        Me.tb_GRP_OSPassword.MaxLength = 100
        Me.tb_GRP_OSPassword.Name = "tb_GRP_OSPassword"
        Me.tb_GRP_OSPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_GRP_OSPassword.Size = New System.Drawing.Size(364, 22)
        Me.tb_GRP_OSPassword.TabIndex = 21
        '
        'tb_GRP_OSUsername
        '
        Me.tb_GRP_OSUsername.Location = New System.Drawing.Point(106, 1006)
        Me.tb_GRP_OSUsername.MaxLength = 100
        Me.tb_GRP_OSUsername.Name = "tb_GRP_OSUsername"
        Me.tb_GRP_OSUsername.Size = New System.Drawing.Size(364, 22)
        Me.tb_GRP_OSUsername.TabIndex = 20
        '
        'lbl_GRP_OSPassword
        '
        Me.lbl_GRP_OSPassword.AutoSize = True
        Me.lbl_GRP_OSPassword.Location = New System.Drawing.Point(22, 1043)
        Me.lbl_GRP_OSPassword.Name = "lbl_GRP_OSPassword"
        Me.lbl_GRP_OSPassword.Size = New System.Drawing.Size(69, 14)
        Me.lbl_GRP_OSPassword.TabIndex = 92
        Me.lbl_GRP_OSPassword.Text = "Password"
        '
        'lbl_GRP_OSUsername
        '
        Me.lbl_GRP_OSUsername.AutoSize = True
        Me.lbl_GRP_OSUsername.Location = New System.Drawing.Point(22, 1010)
        Me.lbl_GRP_OSUsername.Name = "lbl_GRP_OSUsername"
        Me.lbl_GRP_OSUsername.Size = New System.Drawing.Size(71, 14)
        Me.lbl_GRP_OSUsername.TabIndex = 91
        Me.lbl_GRP_OSUsername.Text = "Username"
        '
        'grp_GRP_Credentials
        '
        Me.grp_GRP_Credentials.Controls.Add(Me.cb_GRP_UseUser)
        Me.grp_GRP_Credentials.Controls.Add(Me.cb_GRP_UseGroup)
        Me.grp_GRP_Credentials.FrameStyle = Janus.Windows.EditControls.FrameStyle.Etched
        Me.grp_GRP_Credentials.Location = New System.Drawing.Point(27, 945)
        Me.grp_GRP_Credentials.Name = "grp_GRP_Credentials"
        Me.grp_GRP_Credentials.Size = New System.Drawing.Size(690, 46)
        Me.grp_GRP_Credentials.TabIndex = 90
        '
        'cb_GRP_UseUser
        '
        Me.cb_GRP_UseUser.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_GRP_UseUser.Location = New System.Drawing.Point(214, 12)
        Me.cb_GRP_UseUser.Name = "cb_GRP_UseUser"
        Me.cb_GRP_UseUser.Size = New System.Drawing.Size(137, 23)
        Me.cb_GRP_UseUser.TabIndex = 1
        Me.cb_GRP_UseUser.Text = "User Credentials"
        '
        'cb_GRP_UseGroup
        '
        Me.cb_GRP_UseGroup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_GRP_UseGroup.Location = New System.Drawing.Point(15, 12)
        Me.cb_GRP_UseGroup.Name = "cb_GRP_UseGroup"
        Me.cb_GRP_UseGroup.Size = New System.Drawing.Size(137, 23)
        Me.cb_GRP_UseGroup.TabIndex = 0
        Me.cb_GRP_UseGroup.Text = "Group Credentials"
        '
        'cb_GRP_CanUseBrarozoOpenspace
        '
        Me.cb_GRP_CanUseBrarozoOpenspace.AutoSize = True
        Me.cb_GRP_CanUseBrarozoOpenspace.Location = New System.Drawing.Point(25, 917)
        Me.cb_GRP_CanUseBrarozoOpenspace.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_CanUseBrarozoOpenspace.Name = "cb_GRP_CanUseBrarozoOpenspace"
        Me.cb_GRP_CanUseBrarozoOpenspace.Size = New System.Drawing.Size(184, 18)
        Me.cb_GRP_CanUseBrarozoOpenspace.TabIndex = 19
        Me.cb_GRP_CanUseBrarozoOpenspace.Text = "Can use BRAROZO OpenSpace"
        Me.cb_GRP_CanUseBrarozoOpenspace.UseVisualStyleBackColor = True
        '
        'lbl_GRP_Openspace
        '
        Me.lbl_GRP_Openspace.AutoSize = True
        Me.lbl_GRP_Openspace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GRP_Openspace.Location = New System.Drawing.Point(22, 889)
        Me.lbl_GRP_Openspace.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_GRP_Openspace.Name = "lbl_GRP_Openspace"
        Me.lbl_GRP_Openspace.Size = New System.Drawing.Size(112, 15)
        Me.lbl_GRP_Openspace.TabIndex = 88
        Me.lbl_GRP_Openspace.Text = "BRAROZO OpenSpace"
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label90.Location = New System.Drawing.Point(19, 849)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(699, 22)
        Me.Label90.TabIndex = 87
        Me.Label90.Tag = "                                     "
        Me.Label90.Text = "                                                                                                                                                                               "
        '
        'cb_GRP_64_8Submit
        '
        Me.cb_GRP_64_8Submit.AutoSize = True
        Me.cb_GRP_64_8Submit.Location = New System.Drawing.Point(25, 332)
        Me.cb_GRP_64_8Submit.Name = "cb_GRP_64_8Submit"
        Me.cb_GRP_64_8Submit.Size = New System.Drawing.Size(137, 18)
        Me.cb_GRP_64_8Submit.TabIndex = 8
        Me.cb_GRP_64_8Submit.Text = "64-8 Submissions"
        Me.cb_GRP_64_8Submit.UseVisualStyleBackColor = True
        '
        'cb_GRP_ModulesDisableFiling
        '
        Me.cb_GRP_ModulesDisableFiling.AutoSize = True
        Me.cb_GRP_ModulesDisableFiling.Location = New System.Drawing.Point(25, 302)
        Me.cb_GRP_ModulesDisableFiling.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_ModulesDisableFiling.Name = "cb_GRP_ModulesDisableFiling"
        Me.cb_GRP_ModulesDisableFiling.Size = New System.Drawing.Size(118, 18)
        Me.cb_GRP_ModulesDisableFiling.TabIndex = 7
        Me.cb_GRP_ModulesDisableFiling.Text = "Disable e-filing"
        Me.cb_GRP_ModulesDisableFiling.UseVisualStyleBackColor = True
        '
        'cb_Rpt_Billing
        '
        Me.cb_Rpt_Billing.AutoSize = True
        Me.cb_Rpt_Billing.Location = New System.Drawing.Point(25, 519)
        Me.cb_Rpt_Billing.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_Rpt_Billing.Name = "cb_Rpt_Billing"
        Me.cb_Rpt_Billing.Size = New System.Drawing.Size(62, 18)
        Me.cb_Rpt_Billing.TabIndex = 11
        Me.cb_Rpt_Billing.Text = "Billing"
        Me.cb_Rpt_Billing.UseVisualStyleBackColor = True
        '
        'cb_RPT_Client
        '
        Me.cb_RPT_Client.AutoSize = True
        Me.cb_RPT_Client.Location = New System.Drawing.Point(25, 485)
        Me.cb_RPT_Client.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_RPT_Client.Name = "cb_RPT_Client"
        Me.cb_RPT_Client.Size = New System.Drawing.Size(62, 18)
        Me.cb_RPT_Client.TabIndex = 10
        Me.cb_RPT_Client.Text = "Client"
        Me.cb_RPT_Client.UseVisualStyleBackColor = True
        '
        'cb_RPT_Communications
        '
        Me.cb_RPT_Communications.AutoSize = True
        Me.cb_RPT_Communications.Location = New System.Drawing.Point(25, 453)
        Me.cb_RPT_Communications.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_RPT_Communications.Name = "cb_RPT_Communications"
        Me.cb_RPT_Communications.Size = New System.Drawing.Size(129, 18)
        Me.cb_RPT_Communications.TabIndex = 9
        Me.cb_RPT_Communications.Text = "Communications"
        Me.cb_RPT_Communications.UseVisualStyleBackColor = True
        '
        'cb_RPT_TimeAndFees
        '
        Me.cb_RPT_TimeAndFees.AutoSize = True
        Me.cb_RPT_TimeAndFees.Location = New System.Drawing.Point(25, 422)
        Me.cb_RPT_TimeAndFees.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_RPT_TimeAndFees.Name = "cb_RPT_TimeAndFees"
        Me.cb_RPT_TimeAndFees.Size = New System.Drawing.Size(102, 18)
        Me.cb_RPT_TimeAndFees.TabIndex = 8
        Me.cb_RPT_TimeAndFees.Text = "Time && Fees"
        Me.cb_RPT_TimeAndFees.UseVisualStyleBackColor = True
        '
        'cb_GRP_BillOverride
        '
        Me.cb_GRP_BillOverride.AutoSize = True
        Me.cb_GRP_BillOverride.Location = New System.Drawing.Point(25, 820)
        Me.cb_GRP_BillOverride.Name = "cb_GRP_BillOverride"
        Me.cb_GRP_BillOverride.Size = New System.Drawing.Size(312, 18)
        Me.cb_GRP_BillOverride.TabIndex = 18
        Me.cb_GRP_BillOverride.Text = "Override Bill Number (create your own bill no)"
        Me.cb_GRP_BillOverride.UseVisualStyleBackColor = True
        Me.cb_GRP_BillOverride.Visible = False
        '
        'cb_GRP_ModulesTimeManager
        '
        Me.cb_GRP_ModulesTimeManager.AutoSize = True
        Me.cb_GRP_ModulesTimeManager.Location = New System.Drawing.Point(25, 759)
        Me.cb_GRP_ModulesTimeManager.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_ModulesTimeManager.Name = "cb_GRP_ModulesTimeManager"
        Me.cb_GRP_ModulesTimeManager.Size = New System.Drawing.Size(188, 18)
        Me.cb_GRP_ModulesTimeManager.TabIndex = 16
        Me.cb_GRP_ModulesTimeManager.Text = "Has Time Manager Access"
        Me.cb_GRP_ModulesTimeManager.UseVisualStyleBackColor = True
        '
        'btn_GRP_Maintain
        '
        Me.btn_GRP_Maintain.Location = New System.Drawing.Point(583, 31)
        Me.btn_GRP_Maintain.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_GRP_Maintain.Name = "btn_GRP_Maintain"
        Me.btn_GRP_Maintain.Size = New System.Drawing.Size(128, 25)
        Me.btn_GRP_Maintain.TabIndex = 1
        Me.btn_GRP_Maintain.Text = "Maintenance"
        Me.btn_GRP_Maintain.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(19, 832)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(699, 22)
        Me.Label89.TabIndex = 77
        Me.Label89.Tag = "                                     "
        Me.Label89.Text = "                                                                                                                                                                               "
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label31.Location = New System.Drawing.Point(19, 663)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(699, 22)
        Me.Label31.TabIndex = 76
        Me.Label31.Tag = "                                     "
        Me.Label31.Text = "                                                                                                                                                                               "
        '
        'cb_GRP_ModulesCosec
        '
        Me.cb_GRP_ModulesCosec.AutoSize = True
        Me.cb_GRP_ModulesCosec.Location = New System.Drawing.Point(25, 244)
        Me.cb_GRP_ModulesCosec.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_ModulesCosec.Name = "cb_GRP_ModulesCosec"
        Me.cb_GRP_ModulesCosec.Size = New System.Drawing.Size(220, 18)
        Me.cb_GRP_ModulesCosec.TabIndex = 5
        Me.cb_GRP_ModulesCosec.Text = "Company Secretary Full Access"
        Me.cb_GRP_ModulesCosec.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(21, 699)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(147, 15)
        Me.Label32.TabIndex = 74
        Me.Label32.Text = "Timesheet and Billing"
        '
        'cb_GRP_MenuNotes
        '
        Me.cb_GRP_MenuNotes.AutoSize = True
        Me.cb_GRP_MenuNotes.Location = New System.Drawing.Point(490, 803)
        Me.cb_GRP_MenuNotes.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuNotes.Name = "cb_GRP_MenuNotes"
        Me.cb_GRP_MenuNotes.Size = New System.Drawing.Size(63, 18)
        Me.cb_GRP_MenuNotes.TabIndex = 73
        Me.cb_GRP_MenuNotes.Text = "Notes"
        Me.cb_GRP_MenuNotes.UseVisualStyleBackColor = True
        Me.cb_GRP_MenuNotes.Visible = False
        '
        'cb_GRP_MenuTemplate
        '
        Me.cb_GRP_MenuTemplate.AutoSize = True
        Me.cb_GRP_MenuTemplate.Location = New System.Drawing.Point(459, 803)
        Me.cb_GRP_MenuTemplate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuTemplate.Name = "cb_GRP_MenuTemplate"
        Me.cb_GRP_MenuTemplate.Size = New System.Drawing.Size(124, 18)
        Me.cb_GRP_MenuTemplate.TabIndex = 71
        Me.cb_GRP_MenuTemplate.Text = "Template setup"
        Me.cb_GRP_MenuTemplate.UseVisualStyleBackColor = True
        Me.cb_GRP_MenuTemplate.Visible = False
        '
        'cb_GRP_MenuClientID
        '
        Me.cb_GRP_MenuClientID.AutoSize = True
        Me.cb_GRP_MenuClientID.Location = New System.Drawing.Point(430, 803)
        Me.cb_GRP_MenuClientID.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuClientID.Name = "cb_GRP_MenuClientID"
        Me.cb_GRP_MenuClientID.Size = New System.Drawing.Size(80, 18)
        Me.cb_GRP_MenuClientID.TabIndex = 70
        Me.cb_GRP_MenuClientID.Text = "Client ID"
        Me.cb_GRP_MenuClientID.UseVisualStyleBackColor = True
        Me.cb_GRP_MenuClientID.Visible = False
        '
        'cb_GRP_MenuOptions
        '
        Me.cb_GRP_MenuOptions.AutoSize = True
        Me.cb_GRP_MenuOptions.Location = New System.Drawing.Point(390, 803)
        Me.cb_GRP_MenuOptions.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuOptions.Name = "cb_GRP_MenuOptions"
        Me.cb_GRP_MenuOptions.Size = New System.Drawing.Size(75, 18)
        Me.cb_GRP_MenuOptions.TabIndex = 69
        Me.cb_GRP_MenuOptions.Text = "Options"
        Me.cb_GRP_MenuOptions.UseVisualStyleBackColor = True
        Me.cb_GRP_MenuOptions.Visible = False
        '
        'cb_GRP_MenuMailMerge
        '
        Me.cb_GRP_MenuMailMerge.AutoSize = True
        Me.cb_GRP_MenuMailMerge.Location = New System.Drawing.Point(360, 803)
        Me.cb_GRP_MenuMailMerge.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuMailMerge.Name = "cb_GRP_MenuMailMerge"
        Me.cb_GRP_MenuMailMerge.Size = New System.Drawing.Size(93, 18)
        Me.cb_GRP_MenuMailMerge.TabIndex = 67
        Me.cb_GRP_MenuMailMerge.Text = "Mail Merge"
        Me.cb_GRP_MenuMailMerge.UseVisualStyleBackColor = True
        Me.cb_GRP_MenuMailMerge.Visible = False
        '
        'cb_GRP_MenuPractice
        '
        Me.cb_GRP_MenuPractice.AutoSize = True
        Me.cb_GRP_MenuPractice.Location = New System.Drawing.Point(25, 635)
        Me.cb_GRP_MenuPractice.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuPractice.Name = "cb_GRP_MenuPractice"
        Me.cb_GRP_MenuPractice.Size = New System.Drawing.Size(121, 18)
        Me.cb_GRP_MenuPractice.TabIndex = 14
        Me.cb_GRP_MenuPractice.Text = "Practice details"
        Me.cb_GRP_MenuPractice.UseVisualStyleBackColor = True
        '
        'cb_GRP_MenuRepair
        '
        Me.cb_GRP_MenuRepair.AutoSize = True
        Me.cb_GRP_MenuRepair.Location = New System.Drawing.Point(202, 602)
        Me.cb_GRP_MenuRepair.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuRepair.Name = "cb_GRP_MenuRepair"
        Me.cb_GRP_MenuRepair.Size = New System.Drawing.Size(66, 18)
        Me.cb_GRP_MenuRepair.TabIndex = 62
        Me.cb_GRP_MenuRepair.Text = "Repair"
        Me.cb_GRP_MenuRepair.UseVisualStyleBackColor = True
        Me.cb_GRP_MenuRepair.Visible = False
        '
        'cb_GRP_MenuRestore
        '
        Me.cb_GRP_MenuRestore.AutoSize = True
        Me.cb_GRP_MenuRestore.Location = New System.Drawing.Point(114, 602)
        Me.cb_GRP_MenuRestore.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuRestore.Name = "cb_GRP_MenuRestore"
        Me.cb_GRP_MenuRestore.Size = New System.Drawing.Size(75, 18)
        Me.cb_GRP_MenuRestore.TabIndex = 13
        Me.cb_GRP_MenuRestore.Text = "Restore"
        Me.cb_GRP_MenuRestore.UseVisualStyleBackColor = True
        '
        'cb_GRP_MenuBackUp
        '
        Me.cb_GRP_MenuBackUp.AutoSize = True
        Me.cb_GRP_MenuBackUp.Location = New System.Drawing.Point(25, 602)
        Me.cb_GRP_MenuBackUp.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_MenuBackUp.Name = "cb_GRP_MenuBackUp"
        Me.cb_GRP_MenuBackUp.Size = New System.Drawing.Size(71, 18)
        Me.cb_GRP_MenuBackUp.TabIndex = 12
        Me.cb_GRP_MenuBackUp.Text = "Backup"
        Me.cb_GRP_MenuBackUp.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(21, 571)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(123, 15)
        Me.Label24.TabIndex = 59
        Me.Label24.Text = "Backstage Control"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label25.Location = New System.Drawing.Point(19, 540)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(699, 22)
        Me.Label25.TabIndex = 58
        Me.Label25.Tag = "                                     "
        Me.Label25.Text = "                                                                                                                                                                               "
        '
        'cb_GRP_InvOriginal
        '
        Me.cb_GRP_InvOriginal.AutoSize = True
        Me.cb_GRP_InvOriginal.Location = New System.Drawing.Point(298, 487)
        Me.cb_GRP_InvOriginal.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_InvOriginal.Name = "cb_GRP_InvOriginal"
        Me.cb_GRP_InvOriginal.Size = New System.Drawing.Size(157, 18)
        Me.cb_GRP_InvOriginal.TabIndex = 56
        Me.cb_GRP_InvOriginal.Text = "Original billing report"
        Me.cb_GRP_InvOriginal.UseVisualStyleBackColor = True
        Me.cb_GRP_InvOriginal.Visible = False
        '
        'cb_GRP_InvProfit
        '
        Me.cb_GRP_InvProfit.AutoSize = True
        Me.cb_GRP_InvProfit.Location = New System.Drawing.Point(263, 487)
        Me.cb_GRP_InvProfit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_InvProfit.Name = "cb_GRP_InvProfit"
        Me.cb_GRP_InvProfit.Size = New System.Drawing.Size(108, 18)
        Me.cb_GRP_InvProfit.TabIndex = 55
        Me.cb_GRP_InvProfit.Text = "Invoice profit"
        Me.cb_GRP_InvProfit.UseVisualStyleBackColor = True
        Me.cb_GRP_InvProfit.Visible = False
        '
        'cb_GRP_InvNum
        '
        Me.cb_GRP_InvNum.AutoSize = True
        Me.cb_GRP_InvNum.Location = New System.Drawing.Point(232, 487)
        Me.cb_GRP_InvNum.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_InvNum.Name = "cb_GRP_InvNum"
        Me.cb_GRP_InvNum.Size = New System.Drawing.Size(189, 18)
        Me.cb_GRP_InvNum.TabIndex = 54
        Me.cb_GRP_InvNum.Text = "Invoice by invoice number"
        Me.cb_GRP_InvNum.UseVisualStyleBackColor = True
        Me.cb_GRP_InvNum.Visible = False
        '
        'cb_GRP_InvClient
        '
        Me.cb_GRP_InvClient.AutoSize = True
        Me.cb_GRP_InvClient.Location = New System.Drawing.Point(202, 519)
        Me.cb_GRP_InvClient.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_InvClient.Name = "cb_GRP_InvClient"
        Me.cb_GRP_InvClient.Size = New System.Drawing.Size(127, 18)
        Me.cb_GRP_InvClient.TabIndex = 53
        Me.cb_GRP_InvClient.Text = "Invoice by client"
        Me.cb_GRP_InvClient.UseVisualStyleBackColor = True
        Me.cb_GRP_InvClient.Visible = False
        '
        'cb_GRP_ClientJobs
        '
        Me.cb_GRP_ClientJobs.AutoSize = True
        Me.cb_GRP_ClientJobs.Location = New System.Drawing.Point(263, 485)
        Me.cb_GRP_ClientJobs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_ClientJobs.Name = "cb_GRP_ClientJobs"
        Me.cb_GRP_ClientJobs.Size = New System.Drawing.Size(116, 18)
        Me.cb_GRP_ClientJobs.TabIndex = 50
        Me.cb_GRP_ClientJobs.Text = "Jobs per client"
        Me.cb_GRP_ClientJobs.UseVisualStyleBackColor = True
        Me.cb_GRP_ClientJobs.Visible = False
        '
        'cb_GRP_ClientDetailed
        '
        Me.cb_GRP_ClientDetailed.AutoSize = True
        Me.cb_GRP_ClientDetailed.Location = New System.Drawing.Point(232, 485)
        Me.cb_GRP_ClientDetailed.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_ClientDetailed.Name = "cb_GRP_ClientDetailed"
        Me.cb_GRP_ClientDetailed.Size = New System.Drawing.Size(158, 18)
        Me.cb_GRP_ClientDetailed.TabIndex = 49
        Me.cb_GRP_ClientDetailed.Text = "Client listing detailed"
        Me.cb_GRP_ClientDetailed.UseVisualStyleBackColor = True
        Me.cb_GRP_ClientDetailed.Visible = False
        '
        'cb_GRP_ClientSummary
        '
        Me.cb_GRP_ClientSummary.AutoSize = True
        Me.cb_GRP_ClientSummary.Location = New System.Drawing.Point(202, 485)
        Me.cb_GRP_ClientSummary.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_ClientSummary.Name = "cb_GRP_ClientSummary"
        Me.cb_GRP_ClientSummary.Size = New System.Drawing.Size(164, 18)
        Me.cb_GRP_ClientSummary.TabIndex = 48
        Me.cb_GRP_ClientSummary.Text = "Client listing summary"
        Me.cb_GRP_ClientSummary.UseVisualStyleBackColor = True
        Me.cb_GRP_ClientSummary.Visible = False
        '
        'cb_GRP_CommDetailed
        '
        Me.cb_GRP_CommDetailed.AutoSize = True
        Me.cb_GRP_CommDetailed.Location = New System.Drawing.Point(298, 455)
        Me.cb_GRP_CommDetailed.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_CommDetailed.Name = "cb_GRP_CommDetailed"
        Me.cb_GRP_CommDetailed.Size = New System.Drawing.Size(172, 18)
        Me.cb_GRP_CommDetailed.TabIndex = 45
        Me.cb_GRP_CommDetailed.Text = "Detailed report by staff"
        Me.cb_GRP_CommDetailed.UseVisualStyleBackColor = True
        Me.cb_GRP_CommDetailed.Visible = False
        '
        'cb_GRP_CommClient
        '
        Me.cb_GRP_CommClient.AutoSize = True
        Me.cb_GRP_CommClient.Location = New System.Drawing.Point(263, 455)
        Me.cb_GRP_CommClient.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_CommClient.Name = "cb_GRP_CommClient"
        Me.cb_GRP_CommClient.Size = New System.Drawing.Size(185, 18)
        Me.cb_GRP_CommClient.TabIndex = 44
        Me.cb_GRP_CommClient.Text = "Summary sorted by client"
        Me.cb_GRP_CommClient.UseVisualStyleBackColor = True
        Me.cb_GRP_CommClient.Visible = False
        '
        'cb_GRP_CommStaff
        '
        Me.cb_GRP_CommStaff.AutoSize = True
        Me.cb_GRP_CommStaff.Location = New System.Drawing.Point(232, 455)
        Me.cb_GRP_CommStaff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_CommStaff.Name = "cb_GRP_CommStaff"
        Me.cb_GRP_CommStaff.Size = New System.Drawing.Size(180, 18)
        Me.cb_GRP_CommStaff.TabIndex = 43
        Me.cb_GRP_CommStaff.Text = "Summary sorted by staff"
        Me.cb_GRP_CommStaff.UseVisualStyleBackColor = True
        Me.cb_GRP_CommStaff.Visible = False
        '
        'cb_GRP_CommStaffClient
        '
        Me.cb_GRP_CommStaffClient.AutoSize = True
        Me.cb_GRP_CommStaffClient.Location = New System.Drawing.Point(203, 455)
        Me.cb_GRP_CommStaffClient.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_CommStaffClient.Name = "cb_GRP_CommStaffClient"
        Me.cb_GRP_CommStaffClient.Size = New System.Drawing.Size(245, 18)
        Me.cb_GRP_CommStaffClient.TabIndex = 42
        Me.cb_GRP_CommStaffClient.Text = "Summary sorted by staff and client"
        Me.cb_GRP_CommStaffClient.UseVisualStyleBackColor = True
        Me.cb_GRP_CommStaffClient.Visible = False
        '
        'cb_GRP_Rpt_WIPBill
        '
        Me.cb_GRP_Rpt_WIPBill.AutoSize = True
        Me.cb_GRP_Rpt_WIPBill.Location = New System.Drawing.Point(263, 422)
        Me.cb_GRP_Rpt_WIPBill.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_Rpt_WIPBill.Name = "cb_GRP_Rpt_WIPBill"
        Me.cb_GRP_Rpt_WIPBill.Size = New System.Drawing.Size(92, 18)
        Me.cb_GRP_Rpt_WIPBill.TabIndex = 38
        Me.cb_GRP_Rpt_WIPBill.Text = "WIP Billing"
        Me.cb_GRP_Rpt_WIPBill.UseVisualStyleBackColor = True
        Me.cb_GRP_Rpt_WIPBill.Visible = False
        '
        'cb_GRP_Rpt_WIPOut
        '
        Me.cb_GRP_Rpt_WIPOut.AutoSize = True
        Me.cb_GRP_Rpt_WIPOut.Location = New System.Drawing.Point(232, 422)
        Me.cb_GRP_Rpt_WIPOut.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_Rpt_WIPOut.Name = "cb_GRP_Rpt_WIPOut"
        Me.cb_GRP_Rpt_WIPOut.Size = New System.Drawing.Size(134, 18)
        Me.cb_GRP_Rpt_WIPOut.TabIndex = 37
        Me.cb_GRP_Rpt_WIPOut.Text = "WIP Outstanding"
        Me.cb_GRP_Rpt_WIPOut.UseVisualStyleBackColor = True
        Me.cb_GRP_Rpt_WIPOut.Visible = False
        '
        'cb_GRP_Rpt_Timesheet
        '
        Me.cb_GRP_Rpt_Timesheet.AutoSize = True
        Me.cb_GRP_Rpt_Timesheet.Location = New System.Drawing.Point(203, 422)
        Me.cb_GRP_Rpt_Timesheet.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_Rpt_Timesheet.Name = "cb_GRP_Rpt_Timesheet"
        Me.cb_GRP_Rpt_Timesheet.Size = New System.Drawing.Size(91, 18)
        Me.cb_GRP_Rpt_Timesheet.TabIndex = 36
        Me.cb_GRP_Rpt_Timesheet.Text = "Timesheet"
        Me.cb_GRP_Rpt_Timesheet.UseVisualStyleBackColor = True
        Me.cb_GRP_Rpt_Timesheet.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(21, 399)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 15)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "Reports"
        '
        'cb_GRP_TaskViewFinancialInfo
        '
        Me.cb_GRP_TaskViewFinancialInfo.AutoSize = True
        Me.cb_GRP_TaskViewFinancialInfo.Location = New System.Drawing.Point(25, 789)
        Me.cb_GRP_TaskViewFinancialInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_TaskViewFinancialInfo.Name = "cb_GRP_TaskViewFinancialInfo"
        Me.cb_GRP_TaskViewFinancialInfo.Size = New System.Drawing.Size(186, 18)
        Me.cb_GRP_TaskViewFinancialInfo.TabIndex = 17
        Me.cb_GRP_TaskViewFinancialInfo.Text = "View financial information"
        Me.cb_GRP_TaskViewFinancialInfo.UseVisualStyleBackColor = True
        '
        'cb_GRP_TaskTimesheetBilling
        '
        Me.cb_GRP_TaskTimesheetBilling.AutoSize = True
        Me.cb_GRP_TaskTimesheetBilling.Location = New System.Drawing.Point(25, 730)
        Me.cb_GRP_TaskTimesheetBilling.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_TaskTimesheetBilling.Name = "cb_GRP_TaskTimesheetBilling"
        Me.cb_GRP_TaskTimesheetBilling.Size = New System.Drawing.Size(131, 18)
        Me.cb_GRP_TaskTimesheetBilling.TabIndex = 15
        Me.cb_GRP_TaskTimesheetBilling.Text = "Timesheet Billing"
        Me.cb_GRP_TaskTimesheetBilling.UseVisualStyleBackColor = True
        '
        'cb_GRP_TaskTasks
        '
        Me.cb_GRP_TaskTasks.AutoSize = True
        Me.cb_GRP_TaskTasks.Location = New System.Drawing.Point(25, 214)
        Me.cb_GRP_TaskTasks.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_TaskTasks.Name = "cb_GRP_TaskTasks"
        Me.cb_GRP_TaskTasks.Size = New System.Drawing.Size(201, 18)
        Me.cb_GRP_TaskTasks.TabIndex = 4
        Me.cb_GRP_TaskTasks.Text = "Create, Delete diary entries"
        Me.cb_GRP_TaskTasks.UseVisualStyleBackColor = True
        '
        'cb_GRP_TaskGroups
        '
        Me.cb_GRP_TaskGroups.AutoSize = True
        Me.cb_GRP_TaskGroups.Location = New System.Drawing.Point(25, 184)
        Me.cb_GRP_TaskGroups.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_GRP_TaskGroups.Name = "cb_GRP_TaskGroups"
        Me.cb_GRP_TaskGroups.Size = New System.Drawing.Size(253, 18)
        Me.cb_GRP_TaskGroups.TabIndex = 3
        Me.cb_GRP_TaskGroups.Text = "Assign clients to Distribution Groups"
        Me.cb_GRP_TaskGroups.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label15.Location = New System.Drawing.Point(19, 57)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(699, 22)
        Me.Label15.TabIndex = 30
        Me.Label15.Tag = "                                     "
        Me.Label15.Text = "                                                                                                                                                                               "
        '
        'cbo_GRP_Group
        '
        Me.cbo_GRP_Group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_GRP_Group.FormattingEnabled = True
        Me.cbo_GRP_Group.Location = New System.Drawing.Point(24, 31)
        Me.cbo_GRP_Group.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_GRP_Group.Name = "cbo_GRP_Group"
        Me.cbo_GRP_Group.Size = New System.Drawing.Size(405, 22)
        Me.cbo_GRP_Group.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(21, 11)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 15)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "For Group"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label18.Location = New System.Drawing.Point(19, 377)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(699, 22)
        Me.Label18.TabIndex = 21
        Me.Label18.Tag = "                                     "
        Me.Label18.Text = "                                                                                                                                                                               "
        '
        'cb_Grp_TaskEmail
        '
        Me.cb_Grp_TaskEmail.AutoSize = True
        Me.cb_Grp_TaskEmail.Location = New System.Drawing.Point(25, 120)
        Me.cb_Grp_TaskEmail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_Grp_TaskEmail.Name = "cb_Grp_TaskEmail"
        Me.cb_Grp_TaskEmail.Size = New System.Drawing.Size(149, 18)
        Me.cb_Grp_TaskEmail.TabIndex = 1
        Me.cb_Grp_TaskEmail.Text = "Send Email to client"
        Me.cb_Grp_TaskEmail.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(21, 86)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(58, 15)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "General"
        '
        'pnlClient
        '
        Me.pnlClient.AutoScroll = True
        Me.pnlClient.Controls.Add(Me.tb_Client_b_SeedFormat)
        Me.pnlClient.Controls.Add(Me.tb_Client_i_SeedFormat)
        Me.pnlClient.Controls.Add(Me.btn_Relationships)
        Me.pnlClient.Controls.Add(Me.Label9)
        Me.pnlClient.Controls.Add(Me.Label10)
        Me.pnlClient.Controls.Add(Me.Label11)
        Me.pnlClient.Controls.Add(Me.Label39)
        Me.pnlClient.Controls.Add(Me.cbo_Client_b_Auto)
        Me.pnlClient.Controls.Add(Me.cbo_Client_i_Auto)
        Me.pnlClient.Controls.Add(Me.cbo_Client_b_Separator)
        Me.pnlClient.Controls.Add(Me.Label92)
        Me.pnlClient.Controls.Add(Me.cbo_Client_i_Separator)
        Me.pnlClient.Controls.Add(Me.Label91)
        Me.pnlClient.Controls.Add(Me.tb_Client_b_Suffix)
        Me.pnlClient.Controls.Add(Me.Label43)
        Me.pnlClient.Controls.Add(Me.nud_Client_b_Seed)
        Me.pnlClient.Controls.Add(Me.Label44)
        Me.pnlClient.Controls.Add(Me.nud_Client_b_Chars)
        Me.pnlClient.Controls.Add(Me.lbl_Client_b_Chars)
        Me.pnlClient.Controls.Add(Me.tb_Client_b_Custom)
        Me.pnlClient.Controls.Add(Me.lbl_Client_b_Custom)
        Me.pnlClient.Controls.Add(Me.cbo_Client_b_Field)
        Me.pnlClient.Controls.Add(Me.Label49)
        Me.pnlClient.Controls.Add(Me.tb_Client_b_Prefix)
        Me.pnlClient.Controls.Add(Me.Label50)
        Me.pnlClient.Controls.Add(Me.Label51)
        Me.pnlClient.Controls.Add(Me.tb_Client_i_Suffix)
        Me.pnlClient.Controls.Add(Me.Label42)
        Me.pnlClient.Controls.Add(Me.nud_Client_i_Seed)
        Me.pnlClient.Controls.Add(Me.Label41)
        Me.pnlClient.Controls.Add(Me.nud_Client_i_Chars)
        Me.pnlClient.Controls.Add(Me.lbl_Client_i_Chars)
        Me.pnlClient.Controls.Add(Me.tb_Client_i_Custom)
        Me.pnlClient.Controls.Add(Me.lbl_Client_i_Custom)
        Me.pnlClient.Controls.Add(Me.cbo_Client_i_Field)
        Me.pnlClient.Controls.Add(Me.Label38)
        Me.pnlClient.Controls.Add(Me.tb_Client_i_Prefix)
        Me.pnlClient.Controls.Add(Me.Label37)
        Me.pnlClient.Controls.Add(Me.Label35)
        Me.pnlClient.Controls.Add(Me.Label36)
        Me.pnlClient.Controls.Add(Me.btn_Client_Types)
        Me.pnlClient.Controls.Add(Me.Label53)
        Me.pnlClient.Controls.Add(Me.btn_Client_Statuses)
        Me.pnlClient.Controls.Add(Me.Label52)
        Me.pnlClient.Controls.Add(Me.Label33)
        Me.pnlClient.Controls.Add(Me.Label34)
        Me.pnlClient.Controls.Add(Me.Label45)
        Me.pnlClient.Controls.Add(Me.Label46)
        Me.pnlClient.Location = New System.Drawing.Point(332, 12)
        Me.pnlClient.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(46, 39)
        Me.pnlClient.TabIndex = 8
        '
        'tb_Client_b_SeedFormat
        '
        Me.tb_Client_b_SeedFormat.Location = New System.Drawing.Point(194, 804)
        Me.tb_Client_b_SeedFormat.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_b_SeedFormat.Name = "tb_Client_b_SeedFormat"
        Me.tb_Client_b_SeedFormat.Size = New System.Drawing.Size(112, 22)
        Me.tb_Client_b_SeedFormat.TabIndex = 105
        '
        'tb_Client_i_SeedFormat
        '
        Me.tb_Client_i_SeedFormat.Location = New System.Drawing.Point(194, 474)
        Me.tb_Client_i_SeedFormat.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_i_SeedFormat.Name = "tb_Client_i_SeedFormat"
        Me.tb_Client_i_SeedFormat.Size = New System.Drawing.Size(112, 22)
        Me.tb_Client_i_SeedFormat.TabIndex = 104
        '
        'btn_Relationships
        '
        Me.btn_Relationships.Location = New System.Drawing.Point(608, 223)
        Me.btn_Relationships.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Relationships.Name = "btn_Relationships"
        Me.btn_Relationships.Size = New System.Drawing.Size(100, 25)
        Me.btn_Relationships.TabIndex = 100
        Me.btn_Relationships.Text = "Relationships"
        Me.btn_Relationships.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(37, 228)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 14)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Client relationships"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label10.Location = New System.Drawing.Point(15, 251)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(699, 22)
        Me.Label10.TabIndex = 102
        Me.Label10.Tag = "                                     "
        Me.Label10.Text = "                                                                                                                                                                               "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 194)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 14)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "Relationships"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(6, 992)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(707, 14)
        Me.Label39.TabIndex = 99
        Me.Label39.Tag = "                                     "
        Me.Label39.Text = "                                                                                                                                                                               "
        '
        'cbo_Client_b_Auto
        '
        Me.cbo_Client_b_Auto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbo_Client_b_Auto.Location = New System.Drawing.Point(37, 654)
        Me.cbo_Client_b_Auto.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Client_b_Auto.Name = "cbo_Client_b_Auto"
        Me.cbo_Client_b_Auto.Size = New System.Drawing.Size(180, 24)
        Me.cbo_Client_b_Auto.TabIndex = 10
        Me.cbo_Client_b_Auto.Text = "Use Auto ID's"
        Me.cbo_Client_b_Auto.UseVisualStyleBackColor = True
        '
        'cbo_Client_i_Auto
        '
        Me.cbo_Client_i_Auto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbo_Client_i_Auto.Location = New System.Drawing.Point(37, 323)
        Me.cbo_Client_i_Auto.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Client_i_Auto.Name = "cbo_Client_i_Auto"
        Me.cbo_Client_i_Auto.Size = New System.Drawing.Size(180, 24)
        Me.cbo_Client_i_Auto.TabIndex = 2
        Me.cbo_Client_i_Auto.Text = "Use Auto ID's"
        Me.cbo_Client_i_Auto.UseVisualStyleBackColor = True
        '
        'cbo_Client_b_Separator
        '
        Me.cbo_Client_b_Separator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Client_b_Separator.FormattingEnabled = True
        Me.cbo_Client_b_Separator.Items.AddRange(New Object() {"None", "/", "\", "-"})
        Me.cbo_Client_b_Separator.Location = New System.Drawing.Point(194, 879)
        Me.cbo_Client_b_Separator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Client_b_Separator.Name = "cbo_Client_b_Separator"
        Me.cbo_Client_b_Separator.Size = New System.Drawing.Size(160, 22)
        Me.cbo_Client_b_Separator.TabIndex = 17
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(37, 882)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(70, 14)
        Me.Label92.TabIndex = 96
        Me.Label92.Text = "Separator"
        '
        'cbo_Client_i_Separator
        '
        Me.cbo_Client_i_Separator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Client_i_Separator.FormattingEnabled = True
        Me.cbo_Client_i_Separator.Items.AddRange(New Object() {"None", "/", "\", "-"})
        Me.cbo_Client_i_Separator.Location = New System.Drawing.Point(194, 551)
        Me.cbo_Client_i_Separator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Client_i_Separator.Name = "cbo_Client_i_Separator"
        Me.cbo_Client_i_Separator.Size = New System.Drawing.Size(160, 22)
        Me.cbo_Client_i_Separator.TabIndex = 9
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(37, 554)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(70, 14)
        Me.Label91.TabIndex = 94
        Me.Label91.Text = "Separator"
        '
        'tb_Client_b_Suffix
        '
        Me.tb_Client_b_Suffix.Location = New System.Drawing.Point(194, 843)
        Me.tb_Client_b_Suffix.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_b_Suffix.Name = "tb_Client_b_Suffix"
        Me.tb_Client_b_Suffix.Size = New System.Drawing.Size(132, 22)
        Me.tb_Client_b_Suffix.TabIndex = 16
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(37, 847)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(112, 14)
        Me.Label43.TabIndex = 91
        Me.Label43.Text = "Suffix - end code"
        '
        'nud_Client_b_Seed
        '
        Me.nud_Client_b_Seed.Location = New System.Drawing.Point(308, 804)
        Me.nud_Client_b_Seed.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.nud_Client_b_Seed.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_Client_b_Seed.Name = "nud_Client_b_Seed"
        Me.nud_Client_b_Seed.Size = New System.Drawing.Size(18, 22)
        Me.nud_Client_b_Seed.TabIndex = 15
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(37, 807)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(100, 14)
        Me.Label44.TabIndex = 89
        Me.Label44.Text = "Number - seed"
        '
        'nud_Client_b_Chars
        '
        Me.nud_Client_b_Chars.Location = New System.Drawing.Point(194, 767)
        Me.nud_Client_b_Chars.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.nud_Client_b_Chars.Name = "nud_Client_b_Chars"
        Me.nud_Client_b_Chars.Size = New System.Drawing.Size(57, 22)
        Me.nud_Client_b_Chars.TabIndex = 13
        '
        'lbl_Client_b_Chars
        '
        Me.lbl_Client_b_Chars.AutoSize = True
        Me.lbl_Client_b_Chars.Location = New System.Drawing.Point(37, 769)
        Me.lbl_Client_b_Chars.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Client_b_Chars.Name = "lbl_Client_b_Chars"
        Me.lbl_Client_b_Chars.Size = New System.Drawing.Size(76, 14)
        Me.lbl_Client_b_Chars.TabIndex = 87
        Me.lbl_Client_b_Chars.Text = "Characters"
        '
        'tb_Client_b_Custom
        '
        Me.tb_Client_b_Custom.Location = New System.Drawing.Point(194, 767)
        Me.tb_Client_b_Custom.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_b_Custom.Name = "tb_Client_b_Custom"
        Me.tb_Client_b_Custom.Size = New System.Drawing.Size(132, 22)
        Me.tb_Client_b_Custom.TabIndex = 14
        '
        'lbl_Client_b_Custom
        '
        Me.lbl_Client_b_Custom.AutoSize = True
        Me.lbl_Client_b_Custom.Location = New System.Drawing.Point(37, 769)
        Me.lbl_Client_b_Custom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Client_b_Custom.Name = "lbl_Client_b_Custom"
        Me.lbl_Client_b_Custom.Size = New System.Drawing.Size(55, 14)
        Me.lbl_Client_b_Custom.TabIndex = 85
        Me.lbl_Client_b_Custom.Text = "Custom"
        '
        'cbo_Client_b_Field
        '
        Me.cbo_Client_b_Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Client_b_Field.FormattingEnabled = True
        Me.cbo_Client_b_Field.Items.AddRange(New Object() {"Name", "Contact Name 1", "Custom"})
        Me.cbo_Client_b_Field.Location = New System.Drawing.Point(194, 729)
        Me.cbo_Client_b_Field.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Client_b_Field.Name = "cbo_Client_b_Field"
        Me.cbo_Client_b_Field.Size = New System.Drawing.Size(160, 22)
        Me.cbo_Client_b_Field.TabIndex = 12
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(37, 733)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(36, 14)
        Me.Label49.TabIndex = 83
        Me.Label49.Text = "Field"
        '
        'tb_Client_b_Prefix
        '
        Me.tb_Client_b_Prefix.Location = New System.Drawing.Point(194, 693)
        Me.tb_Client_b_Prefix.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_b_Prefix.Name = "tb_Client_b_Prefix"
        Me.tb_Client_b_Prefix.Size = New System.Drawing.Size(132, 22)
        Me.tb_Client_b_Prefix.TabIndex = 11
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(37, 696)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(119, 14)
        Me.Label50.TabIndex = 81
        Me.Label50.Text = "Prefix - start code"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(21, 619)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(157, 14)
        Me.Label51.TabIndex = 80
        Me.Label51.Text = "Auto ID for Businesses"
        '
        'tb_Client_i_Suffix
        '
        Me.tb_Client_i_Suffix.Location = New System.Drawing.Point(194, 514)
        Me.tb_Client_i_Suffix.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_i_Suffix.Name = "tb_Client_i_Suffix"
        Me.tb_Client_i_Suffix.Size = New System.Drawing.Size(132, 22)
        Me.tb_Client_i_Suffix.TabIndex = 8
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(37, 517)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(112, 14)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "Suffix - end code"
        '
        'nud_Client_i_Seed
        '
        Me.nud_Client_i_Seed.Location = New System.Drawing.Point(308, 474)
        Me.nud_Client_i_Seed.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.nud_Client_i_Seed.Name = "nud_Client_i_Seed"
        Me.nud_Client_i_Seed.Size = New System.Drawing.Size(18, 22)
        Me.nud_Client_i_Seed.TabIndex = 7
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(37, 477)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 14)
        Me.Label41.TabIndex = 76
        Me.Label41.Text = "Number - seed"
        '
        'nud_Client_i_Chars
        '
        Me.nud_Client_i_Chars.Location = New System.Drawing.Point(194, 437)
        Me.nud_Client_i_Chars.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.nud_Client_i_Chars.Name = "nud_Client_i_Chars"
        Me.nud_Client_i_Chars.Size = New System.Drawing.Size(57, 22)
        Me.nud_Client_i_Chars.TabIndex = 5
        '
        'lbl_Client_i_Chars
        '
        Me.lbl_Client_i_Chars.AutoSize = True
        Me.lbl_Client_i_Chars.Location = New System.Drawing.Point(37, 440)
        Me.lbl_Client_i_Chars.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Client_i_Chars.Name = "lbl_Client_i_Chars"
        Me.lbl_Client_i_Chars.Size = New System.Drawing.Size(76, 14)
        Me.lbl_Client_i_Chars.TabIndex = 74
        Me.lbl_Client_i_Chars.Text = "Characters"
        '
        'tb_Client_i_Custom
        '
        Me.tb_Client_i_Custom.Location = New System.Drawing.Point(194, 437)
        Me.tb_Client_i_Custom.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_i_Custom.Name = "tb_Client_i_Custom"
        Me.tb_Client_i_Custom.Size = New System.Drawing.Size(132, 22)
        Me.tb_Client_i_Custom.TabIndex = 6
        '
        'lbl_Client_i_Custom
        '
        Me.lbl_Client_i_Custom.AutoSize = True
        Me.lbl_Client_i_Custom.Location = New System.Drawing.Point(37, 440)
        Me.lbl_Client_i_Custom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Client_i_Custom.Name = "lbl_Client_i_Custom"
        Me.lbl_Client_i_Custom.Size = New System.Drawing.Size(55, 14)
        Me.lbl_Client_i_Custom.TabIndex = 72
        Me.lbl_Client_i_Custom.Text = "Custom"
        '
        'cbo_Client_i_Field
        '
        Me.cbo_Client_i_Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Client_i_Field.FormattingEnabled = True
        Me.cbo_Client_i_Field.Items.AddRange(New Object() {"Surname", "Forename", "Contact Name 1", "Custom"})
        Me.cbo_Client_i_Field.Location = New System.Drawing.Point(194, 400)
        Me.cbo_Client_i_Field.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbo_Client_i_Field.Name = "cbo_Client_i_Field"
        Me.cbo_Client_i_Field.Size = New System.Drawing.Size(160, 22)
        Me.cbo_Client_i_Field.TabIndex = 4
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(37, 403)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 14)
        Me.Label38.TabIndex = 70
        Me.Label38.Text = "Field"
        '
        'tb_Client_i_Prefix
        '
        Me.tb_Client_i_Prefix.Location = New System.Drawing.Point(194, 363)
        Me.tb_Client_i_Prefix.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Client_i_Prefix.Name = "tb_Client_i_Prefix"
        Me.tb_Client_i_Prefix.Size = New System.Drawing.Size(132, 22)
        Me.tb_Client_i_Prefix.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(37, 366)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(119, 14)
        Me.Label37.TabIndex = 68
        Me.Label37.Text = "Prefix - start code"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label35.Location = New System.Drawing.Point(15, 587)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(707, 14)
        Me.Label35.TabIndex = 67
        Me.Label35.Tag = "                                     "
        Me.Label35.Text = "                                                                                                                                                                               "
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(21, 287)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(157, 14)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "Auto ID for Individuals"
        '
        'btn_Client_Types
        '
        Me.btn_Client_Types.Location = New System.Drawing.Point(608, 131)
        Me.btn_Client_Types.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Client_Types.Name = "btn_Client_Types"
        Me.btn_Client_Types.Size = New System.Drawing.Size(100, 25)
        Me.btn_Client_Types.TabIndex = 1
        Me.btn_Client_Types.Text = "Types"
        Me.btn_Client_Types.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(37, 136)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(75, 14)
        Me.Label53.TabIndex = 64
        Me.Label53.Text = "Client type"
        '
        'btn_Client_Statuses
        '
        Me.btn_Client_Statuses.Location = New System.Drawing.Point(608, 40)
        Me.btn_Client_Statuses.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Client_Statuses.Name = "btn_Client_Statuses"
        Me.btn_Client_Statuses.Size = New System.Drawing.Size(100, 25)
        Me.btn_Client_Statuses.TabIndex = 0
        Me.btn_Client_Statuses.Text = "Statuses"
        Me.btn_Client_Statuses.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(37, 44)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(87, 14)
        Me.Label52.TabIndex = 62
        Me.Label52.Text = "Client status"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label33.Location = New System.Drawing.Point(15, 159)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(699, 22)
        Me.Label33.TabIndex = 33
        Me.Label33.Tag = "                                     "
        Me.Label33.Text = "                                                                                                                                                                               "
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(21, 102)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 14)
        Me.Label34.TabIndex = 32
        Me.Label34.Text = "Types"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label45.Location = New System.Drawing.Point(15, 70)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(699, 22)
        Me.Label45.TabIndex = 30
        Me.Label45.Tag = "                                     "
        Me.Label45.Text = "                                                                                                                                                                               "
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(21, 11)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(49, 14)
        Me.Label46.TabIndex = 29
        Me.Label46.Text = "Status"
        '
        'pnlComms
        '
        Me.pnlComms.AutoScroll = True
        Me.pnlComms.Controls.Add(Me.Label61)
        Me.pnlComms.Controls.Add(Me.Label60)
        Me.pnlComms.Controls.Add(Me.Label59)
        Me.pnlComms.Controls.Add(Me.Label58)
        Me.pnlComms.Controls.Add(Me.btn_Comms_CommsStatus)
        Me.pnlComms.Controls.Add(Me.Label56)
        Me.pnlComms.Controls.Add(Me.Label57)
        Me.pnlComms.Controls.Add(Me.btn_Comms_SubjectTypes)
        Me.pnlComms.Controls.Add(Me.Label54)
        Me.pnlComms.Controls.Add(Me.Label55)
        Me.pnlComms.Controls.Add(Me.btn_Comms_Subjects)
        Me.pnlComms.Controls.Add(Me.btn_Comms_Templates)
        Me.pnlComms.Controls.Add(Me.Label71)
        Me.pnlComms.Controls.Add(Me.Label72)
        Me.pnlComms.Controls.Add(Me.Label73)
        Me.pnlComms.Controls.Add(Me.Label74)
        Me.pnlComms.Location = New System.Drawing.Point(194, 83)
        Me.pnlComms.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlComms.Name = "pnlComms"
        Me.pnlComms.Size = New System.Drawing.Size(56, 53)
        Me.pnlComms.TabIndex = 9
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(36, 314)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(291, 14)
        Me.Label61.TabIndex = 4
        Me.Label61.Text = "Add, edit and delete communication statuses"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(36, 223)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(321, 14)
        Me.Label60.TabIndex = 1
        Me.Label60.Text = "Add, edit and delete communication subject types"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(36, 132)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(289, 14)
        Me.Label59.TabIndex = 73
        Me.Label59.Text = "Add, edit and delete communication subjects"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(36, 39)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(218, 14)
        Me.Label58.TabIndex = 72
        Me.Label58.Text = "Template document management"
        '
        'btn_Comms_CommsStatus
        '
        Me.btn_Comms_CommsStatus.Location = New System.Drawing.Point(580, 309)
        Me.btn_Comms_CommsStatus.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Comms_CommsStatus.Name = "btn_Comms_CommsStatus"
        Me.btn_Comms_CommsStatus.Size = New System.Drawing.Size(128, 25)
        Me.btn_Comms_CommsStatus.TabIndex = 71
        Me.btn_Comms_CommsStatus.Text = "Statuses"
        Me.btn_Comms_CommsStatus.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(15, 341)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(699, 22)
        Me.Label56.TabIndex = 5
        Me.Label56.Tag = "                                     "
        Me.Label56.Text = "                                                                                                                                                                               "
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(21, 284)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(64, 14)
        Me.Label57.TabIndex = 3
        Me.Label57.Text = "Statuses"
        '
        'btn_Comms_SubjectTypes
        '
        Me.btn_Comms_SubjectTypes.Location = New System.Drawing.Point(580, 218)
        Me.btn_Comms_SubjectTypes.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Comms_SubjectTypes.Name = "btn_Comms_SubjectTypes"
        Me.btn_Comms_SubjectTypes.Size = New System.Drawing.Size(128, 25)
        Me.btn_Comms_SubjectTypes.TabIndex = 68
        Me.btn_Comms_SubjectTypes.Text = "Subject Types"
        Me.btn_Comms_SubjectTypes.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label54.Location = New System.Drawing.Point(15, 250)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(699, 22)
        Me.Label54.TabIndex = 2
        Me.Label54.Tag = "                                     "
        Me.Label54.Text = "                                                                                                                                                                               "
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(21, 193)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(100, 14)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "Subject Types"
        '
        'btn_Comms_Subjects
        '
        Me.btn_Comms_Subjects.Location = New System.Drawing.Point(580, 127)
        Me.btn_Comms_Subjects.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Comms_Subjects.Name = "btn_Comms_Subjects"
        Me.btn_Comms_Subjects.Size = New System.Drawing.Size(128, 25)
        Me.btn_Comms_Subjects.TabIndex = 65
        Me.btn_Comms_Subjects.Text = "Subjects"
        Me.btn_Comms_Subjects.UseVisualStyleBackColor = True
        '
        'btn_Comms_Templates
        '
        Me.btn_Comms_Templates.Location = New System.Drawing.Point(580, 37)
        Me.btn_Comms_Templates.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Comms_Templates.Name = "btn_Comms_Templates"
        Me.btn_Comms_Templates.Size = New System.Drawing.Size(128, 25)
        Me.btn_Comms_Templates.TabIndex = 63
        Me.btn_Comms_Templates.Text = "Templates"
        Me.btn_Comms_Templates.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label71.Location = New System.Drawing.Point(15, 159)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(699, 22)
        Me.Label71.TabIndex = 33
        Me.Label71.Tag = "                                     "
        Me.Label71.Text = "                                                                                                                                                                               "
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(21, 102)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(64, 14)
        Me.Label72.TabIndex = 32
        Me.Label72.Text = "Subjects"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label73.Location = New System.Drawing.Point(15, 70)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(699, 22)
        Me.Label73.TabIndex = 30
        Me.Label73.Tag = "                                     "
        Me.Label73.Text = "                                                                                                                                                                               "
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(21, 11)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(75, 14)
        Me.Label74.TabIndex = 29
        Me.Label74.Text = "Templates"
        '
        'pnlDistGroups
        '
        Me.pnlDistGroups.AutoScroll = True
        Me.pnlDistGroups.Controls.Add(Me.Label65)
        Me.pnlDistGroups.Controls.Add(Me.btn_DistGroups)
        Me.pnlDistGroups.Controls.Add(Me.Label76)
        Me.pnlDistGroups.Controls.Add(Me.Label77)
        Me.pnlDistGroups.Location = New System.Drawing.Point(331, 83)
        Me.pnlDistGroups.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlDistGroups.Name = "pnlDistGroups"
        Me.pnlDistGroups.Size = New System.Drawing.Size(54, 54)
        Me.pnlDistGroups.TabIndex = 10
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(36, 39)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(258, 14)
        Me.Label65.TabIndex = 72
        Me.Label65.Text = "Add, edit and delete distribution groups"
        '
        'btn_DistGroups
        '
        Me.btn_DistGroups.Location = New System.Drawing.Point(583, 37)
        Me.btn_DistGroups.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_DistGroups.Name = "btn_DistGroups"
        Me.btn_DistGroups.Size = New System.Drawing.Size(128, 25)
        Me.btn_DistGroups.TabIndex = 63
        Me.btn_DistGroups.Text = "Groups"
        Me.btn_DistGroups.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label76.Location = New System.Drawing.Point(15, 70)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(699, 22)
        Me.Label76.TabIndex = 30
        Me.Label76.Tag = "                                     "
        Me.Label76.Text = "                                                                                                                                                                               "
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(21, 11)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(135, 14)
        Me.Label77.TabIndex = 29
        Me.Label77.Text = "Distribution Groups"
        '
        'pnlGradeRates
        '
        Me.pnlGradeRates.AutoScroll = True
        Me.pnlGradeRates.Controls.Add(Me.Label62)
        Me.pnlGradeRates.Controls.Add(Me.btn_GradesRates)
        Me.pnlGradeRates.Controls.Add(Me.Label63)
        Me.pnlGradeRates.Controls.Add(Me.Label64)
        Me.pnlGradeRates.Location = New System.Drawing.Point(194, 12)
        Me.pnlGradeRates.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlGradeRates.Name = "pnlGradeRates"
        Me.pnlGradeRates.Size = New System.Drawing.Size(56, 53)
        Me.pnlGradeRates.TabIndex = 11
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(36, 39)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(280, 14)
        Me.Label62.TabIndex = 72
        Me.Label62.Text = "Add, edit and delete staff grades and rates"
        '
        'btn_GradesRates
        '
        Me.btn_GradesRates.Location = New System.Drawing.Point(583, 37)
        Me.btn_GradesRates.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_GradesRates.Name = "btn_GradesRates"
        Me.btn_GradesRates.Size = New System.Drawing.Size(128, 25)
        Me.btn_GradesRates.TabIndex = 63
        Me.btn_GradesRates.Text = "Grades && Rates"
        Me.btn_GradesRates.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label63.Location = New System.Drawing.Point(15, 70)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(699, 22)
        Me.Label63.TabIndex = 30
        Me.Label63.Tag = "                                     "
        Me.Label63.Text = "                                                                                                                                                                               "
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(21, 11)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(159, 14)
        Me.Label64.TabIndex = 1
        Me.Label64.Text = "Staff Grades and Rates"
        '
        'pnlInvoice
        '
        Me.pnlInvoice.AutoScroll = True
        Me.pnlInvoice.Controls.Add(Me.nud_InvoiceNumber)
        Me.pnlInvoice.Controls.Add(Me.Label66)
        Me.pnlInvoice.Controls.Add(Me.Label68)
        Me.pnlInvoice.Controls.Add(Me.Label69)
        Me.pnlInvoice.Location = New System.Drawing.Point(267, 83)
        Me.pnlInvoice.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlInvoice.Name = "pnlInvoice"
        Me.pnlInvoice.Size = New System.Drawing.Size(56, 53)
        Me.pnlInvoice.TabIndex = 12
        '
        'nud_InvoiceNumber
        '
        Me.nud_InvoiceNumber.Location = New System.Drawing.Point(197, 41)
        Me.nud_InvoiceNumber.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.nud_InvoiceNumber.Name = "nud_InvoiceNumber"
        Me.nud_InvoiceNumber.Size = New System.Drawing.Size(121, 22)
        Me.nud_InvoiceNumber.TabIndex = 83
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(41, 43)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(110, 14)
        Me.Label66.TabIndex = 82
        Me.Label66.Text = "Next Bill Number"
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label68.Location = New System.Drawing.Point(15, 69)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(699, 22)
        Me.Label68.TabIndex = 79
        Me.Label68.Tag = "                                     "
        Me.Label68.Text = "                                                                                                                                                                               "
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(21, 15)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(84, 14)
        Me.Label69.TabIndex = 78
        Me.Label69.Text = "Bill Number"
        '
        'pnlTimesheet
        '
        Me.pnlTimesheet.AutoScroll = True
        Me.pnlTimesheet.Controls.Add(Me.Label12)
        Me.pnlTimesheet.Controls.Add(Me.Label8)
        Me.pnlTimesheet.Controls.Add(Me.ln_DefaultStartDate)
        Me.pnlTimesheet.Controls.Add(Me.Label7)
        Me.pnlTimesheet.Controls.Add(Me.tb_WorkingWeekDate)
        Me.pnlTimesheet.Controls.Add(Me.Label6)
        Me.pnlTimesheet.Controls.Add(Me.cb_TimeSheet_Columns)
        Me.pnlTimesheet.Controls.Add(Me.Label70)
        Me.pnlTimesheet.Controls.Add(Me.Label75)
        Me.pnlTimesheet.Controls.Add(Me.Label79)
        Me.pnlTimesheet.Controls.Add(Me.Label80)
        Me.pnlTimesheet.Controls.Add(Me.btn_Timesheet_Disbursements)
        Me.pnlTimesheet.Controls.Add(Me.Label81)
        Me.pnlTimesheet.Controls.Add(Me.Label82)
        Me.pnlTimesheet.Controls.Add(Me.btn_Timesheet_NonChargeable)
        Me.pnlTimesheet.Controls.Add(Me.Label83)
        Me.pnlTimesheet.Controls.Add(Me.Label84)
        Me.pnlTimesheet.Location = New System.Drawing.Point(497, 12)
        Me.pnlTimesheet.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlTimesheet.Name = "pnlTimesheet"
        Me.pnlTimesheet.Size = New System.Drawing.Size(88, 62)
        Me.pnlTimesheet.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 305)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(383, 14)
        Me.Label12.TabIndex = 81
        Me.Label12.Text = "*nb. Please note that timesheet weeks run in blocks of 7 days"
        Me.Label12.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label8.Location = New System.Drawing.Point(13, 215)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(695, 14)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "                                                                                                                                                                            "
        Me.Label8.Visible = False
        '
        'ln_DefaultStartDate
        '
        Me.ln_DefaultStartDate.AutoSize = True
        Me.ln_DefaultStartDate.Enabled = False
        Me.ln_DefaultStartDate.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.ln_DefaultStartDate.Location = New System.Drawing.Point(338, 280)
        Me.ln_DefaultStartDate.Name = "ln_DefaultStartDate"
        Me.ln_DefaultStartDate.Size = New System.Drawing.Size(19, 14)
        Me.ln_DefaultStartDate.TabIndex = 79
        Me.ln_DefaultStartDate.TabStop = True
        Me.ln_DefaultStartDate.Text = "..."
        Me.ln_DefaultStartDate.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 278)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(194, 14)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = " Set the first day of week one"
        Me.Label7.Visible = False
        '
        'tb_WorkingWeekDate
        '
        Me.tb_WorkingWeekDate.BackColor = System.Drawing.SystemColors.Info
        Me.tb_WorkingWeekDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_WorkingWeekDate.Location = New System.Drawing.Point(238, 275)
        Me.tb_WorkingWeekDate.Mask = "00/00/0000"
        Me.tb_WorkingWeekDate.Name = "tb_WorkingWeekDate"
        Me.tb_WorkingWeekDate.ReadOnly = True
        Me.tb_WorkingWeekDate.Size = New System.Drawing.Size(83, 22)
        Me.tb_WorkingWeekDate.TabIndex = 77
        Me.tb_WorkingWeekDate.ValidatingType = GetType(Date)
        Me.tb_WorkingWeekDate.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 246)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(143, 14)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Timesheet start date"
        Me.Label6.Visible = False
        '
        'cb_TimeSheet_Columns
        '
        Me.cb_TimeSheet_Columns.AutoSize = True
        Me.cb_TimeSheet_Columns.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_TimeSheet_Columns.Location = New System.Drawing.Point(16, 194)
        Me.cb_TimeSheet_Columns.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_TimeSheet_Columns.Name = "cb_TimeSheet_Columns"
        Me.cb_TimeSheet_Columns.Size = New System.Drawing.Size(238, 18)
        Me.cb_TimeSheet_Columns.TabIndex = 75
        Me.cb_TimeSheet_Columns.Text = "Show Start and End time columns"
        Me.cb_TimeSheet_Columns.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(13, 121)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(305, 14)
        Me.Label70.TabIndex = 74
        Me.Label70.Text = "Add, edit and delete disbursement descriptions"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(16, 44)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(348, 14)
        Me.Label75.TabIndex = 73
        Me.Label75.Text = "Add, edit and delete non chargeable item descriptions"
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(21, 416)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(699, 22)
        Me.Label79.TabIndex = 70
        Me.Label79.Tag = "                                     "
        Me.Label79.Text = "                                                                                                                                                                               "
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(14, 164)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(63, 14)
        Me.Label80.TabIndex = 69
        Me.Label80.Text = "Columns"
        '
        'btn_Timesheet_Disbursements
        '
        Me.btn_Timesheet_Disbursements.Location = New System.Drawing.Point(568, 116)
        Me.btn_Timesheet_Disbursements.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Timesheet_Disbursements.Name = "btn_Timesheet_Disbursements"
        Me.btn_Timesheet_Disbursements.Size = New System.Drawing.Size(128, 25)
        Me.btn_Timesheet_Disbursements.TabIndex = 68
        Me.btn_Timesheet_Disbursements.Text = "Disbursements"
        Me.btn_Timesheet_Disbursements.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label81.Location = New System.Drawing.Point(14, 136)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(699, 22)
        Me.Label81.TabIndex = 67
        Me.Label81.Tag = "                                     "
        Me.Label81.Text = "                                                                                                                                                                               "
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(14, 91)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(105, 14)
        Me.Label82.TabIndex = 66
        Me.Label82.Text = "Disbursements"
        '
        'btn_Timesheet_NonChargeable
        '
        Me.btn_Timesheet_NonChargeable.Location = New System.Drawing.Point(568, 36)
        Me.btn_Timesheet_NonChargeable.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Timesheet_NonChargeable.Name = "btn_Timesheet_NonChargeable"
        Me.btn_Timesheet_NonChargeable.Size = New System.Drawing.Size(128, 25)
        Me.btn_Timesheet_NonChargeable.TabIndex = 65
        Me.btn_Timesheet_NonChargeable.Text = "Non-chargeable"
        Me.btn_Timesheet_NonChargeable.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label83.Location = New System.Drawing.Point(13, 60)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(699, 22)
        Me.Label83.TabIndex = 33
        Me.Label83.Tag = "                                     "
        Me.Label83.Text = "                                                                                                                                                                               "
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(16, 11)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(229, 14)
        Me.Label84.TabIndex = 32
        Me.Label84.Text = "Non-chargeable item descriptions"
        '
        'pnlServices
        '
        Me.pnlServices.AutoScroll = True
        Me.pnlServices.Controls.Add(Me.Label40)
        Me.pnlServices.Controls.Add(Me.btn_Services)
        Me.pnlServices.Controls.Add(Me.Label47)
        Me.pnlServices.Controls.Add(Me.Label48)
        Me.pnlServices.Location = New System.Drawing.Point(676, 13)
        Me.pnlServices.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.pnlServices.Name = "pnlServices"
        Me.pnlServices.Size = New System.Drawing.Size(157, 104)
        Me.pnlServices.TabIndex = 96
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(43, 42)
        Me.Label40.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(166, 14)
        Me.Label40.TabIndex = 72
        Me.Label40.Text = "Add, edit and delete jobs"
        '
        'btn_Services
        '
        Me.btn_Services.Location = New System.Drawing.Point(548, 37)
        Me.btn_Services.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Services.Name = "btn_Services"
        Me.btn_Services.Size = New System.Drawing.Size(171, 27)
        Me.btn_Services.TabIndex = 63
        Me.btn_Services.Text = "Jobs and Workflow"
        Me.btn_Services.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label47.Location = New System.Drawing.Point(20, 75)
        Me.Label47.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(699, 22)
        Me.Label47.TabIndex = 30
        Me.Label47.Tag = "                                     "
        Me.Label47.Text = "                                                                                                                                                                               "
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(24, 12)
        Me.Label48.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(134, 14)
        Me.Label48.TabIndex = 29
        Me.Label48.Text = "Jobs and Workflow"
        '
        'pnlUser
        '
        Me.pnlUser.AutoScroll = True
        Me.pnlUser.Controls.Add(Me.Label3)
        Me.pnlUser.Controls.Add(Me.btn_WorkingPatterns)
        Me.pnlUser.Controls.Add(Me.Label4)
        Me.pnlUser.Controls.Add(Me.Label5)
        Me.pnlUser.Controls.Add(Me.Label1)
        Me.pnlUser.Controls.Add(Me.btn_User_Maintain)
        Me.pnlUser.Controls.Add(Me.Label30)
        Me.pnlUser.Controls.Add(Me.Label29)
        Me.pnlUser.Location = New System.Drawing.Point(394, 83)
        Me.pnlUser.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.pnlUser.Name = "pnlUser"
        Me.pnlUser.Size = New System.Drawing.Size(54, 45)
        Me.pnlUser.TabIndex = 95
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 121)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(249, 14)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Add, edit and delete Working Patterns"
        '
        'btn_WorkingPatterns
        '
        Me.btn_WorkingPatterns.Location = New System.Drawing.Point(549, 114)
        Me.btn_WorkingPatterns.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_WorkingPatterns.Name = "btn_WorkingPatterns"
        Me.btn_WorkingPatterns.Size = New System.Drawing.Size(171, 27)
        Me.btn_WorkingPatterns.TabIndex = 68
        Me.btn_WorkingPatterns.Text = "Working Patterns"
        Me.btn_WorkingPatterns.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label4.Location = New System.Drawing.Point(24, 142)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(699, 22)
        Me.Label4.TabIndex = 67
        Me.Label4.Tag = "                                     "
        Me.Label4.Text = "                                                                                                                                                                               "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 93)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 14)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Working Patterns"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 14)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Add, edit and delete staff members"
        '
        'btn_User_Maintain
        '
        Me.btn_User_Maintain.Location = New System.Drawing.Point(550, 32)
        Me.btn_User_Maintain.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_User_Maintain.Name = "btn_User_Maintain"
        Me.btn_User_Maintain.Size = New System.Drawing.Size(171, 27)
        Me.btn_User_Maintain.TabIndex = 64
        Me.btn_User_Maintain.Text = "Staff"
        Me.btn_User_Maintain.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label30.Location = New System.Drawing.Point(25, 60)
        Me.Label30.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(699, 22)
        Me.Label30.TabIndex = 27
        Me.Label30.Tag = "                                     "
        Me.Label30.Text = "                                                                                                                                                                               "
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(28, 11)
        Me.Label29.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 14)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "Staff"
        '
        'pnlUpdates
        '
        Me.pnlUpdates.AutoScroll = True
        Me.pnlUpdates.Controls.Add(Me.Btn_CheckNow)
        Me.pnlUpdates.Controls.Add(Me.rb_AutoCheck)
        Me.pnlUpdates.Controls.Add(Me.rb_ManualCheck)
        Me.pnlUpdates.Controls.Add(Me.lblChecked)
        Me.pnlUpdates.Controls.Add(Me.Label14)
        Me.pnlUpdates.Controls.Add(Me.Label19)
        Me.pnlUpdates.Location = New System.Drawing.Point(267, 153)
        Me.pnlUpdates.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.pnlUpdates.Name = "pnlUpdates"
        Me.pnlUpdates.Size = New System.Drawing.Size(56, 59)
        Me.pnlUpdates.TabIndex = 97
        '
        'Btn_CheckNow
        '
        Me.Btn_CheckNow.Location = New System.Drawing.Point(500, 37)
        Me.Btn_CheckNow.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Btn_CheckNow.Name = "Btn_CheckNow"
        Me.Btn_CheckNow.Size = New System.Drawing.Size(171, 27)
        Me.Btn_CheckNow.TabIndex = 75
        Me.Btn_CheckNow.Text = "Check Now"
        Me.Btn_CheckNow.UseVisualStyleBackColor = True
        '
        'rb_AutoCheck
        '
        Me.rb_AutoCheck.AutoSize = True
        Me.rb_AutoCheck.Checked = True
        Me.rb_AutoCheck.Location = New System.Drawing.Point(500, 86)
        Me.rb_AutoCheck.Name = "rb_AutoCheck"
        Me.rb_AutoCheck.Size = New System.Drawing.Size(224, 18)
        Me.rb_AutoCheck.TabIndex = 74
        Me.rb_AutoCheck.TabStop = True
        Me.rb_AutoCheck.Text = "Automatically check for updates"
        Me.rb_AutoCheck.UseVisualStyleBackColor = True
        '
        'rb_ManualCheck
        '
        Me.rb_ManualCheck.AutoSize = True
        Me.rb_ManualCheck.Location = New System.Drawing.Point(500, 116)
        Me.rb_ManualCheck.Name = "rb_ManualCheck"
        Me.rb_ManualCheck.Size = New System.Drawing.Size(196, 18)
        Me.rb_ManualCheck.TabIndex = 73
        Me.rb_ManualCheck.Text = "Manually check for updates"
        Me.rb_ManualCheck.UseVisualStyleBackColor = True
        '
        'lblChecked
        '
        Me.lblChecked.AutoSize = True
        Me.lblChecked.Location = New System.Drawing.Point(43, 42)
        Me.lblChecked.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblChecked.Name = "lblChecked"
        Me.lblChecked.Size = New System.Drawing.Size(89, 14)
        Me.lblChecked.TabIndex = 72
        Me.lblChecked.Text = "Last checked"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label14.Location = New System.Drawing.Point(30, 167)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(699, 22)
        Me.Label14.TabIndex = 30
        Me.Label14.Tag = "                                     "
        Me.Label14.Text = "                                                                                                                                                                               "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(24, 12)
        Me.Label19.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(116, 14)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Manage Updates"
        '
        'pnlFiling
        '
        Me.pnlFiling.AutoScroll = True
        Me.pnlFiling.Controls.Add(Me.btn_Reset)
        Me.pnlFiling.Controls.Add(Me.lbl_Reset)
        Me.pnlFiling.Controls.Add(Me.lbl_VATFiler)
        Me.pnlFiling.Controls.Add(Me.Label95)
        Me.pnlFiling.Controls.Add(Me.lbl_OnlineSubmissions)
        Me.pnlFiling.Controls.Add(Me.tb_PAYEAgencyRef)
        Me.pnlFiling.Controls.Add(Me.tb_CTAgencyRef)
        Me.pnlFiling.Controls.Add(Me.tb_SAAgencyRef)
        Me.pnlFiling.Controls.Add(Me.lbl_PAYEAgency)
        Me.pnlFiling.Controls.Add(Me.lbl_CTAgency)
        Me.pnlFiling.Controls.Add(Me.lbl_SAAgency)
        Me.pnlFiling.Controls.Add(Me.btn_SubbmissionNumber)
        Me.pnlFiling.Controls.Add(Me.Label85)
        Me.pnlFiling.Controls.Add(Me.cb_SUB_IncludePresenter)
        Me.pnlFiling.Controls.Add(Me.tb_SUB_HMRC_Password)
        Me.pnlFiling.Controls.Add(Me.tb_SUB_HMRC_Username)
        Me.pnlFiling.Controls.Add(Me.tb_SUB_CH_Email)
        Me.pnlFiling.Controls.Add(Me.tb_SUB_CH_Password)
        Me.pnlFiling.Controls.Add(Me.tb_SUB_CH_Username)
        Me.pnlFiling.Controls.Add(Me.Label78)
        Me.pnlFiling.Controls.Add(Me.Label26)
        Me.pnlFiling.Controls.Add(Me.Label27)
        Me.pnlFiling.Controls.Add(Me.Label67)
        Me.pnlFiling.Controls.Add(Me.Label23)
        Me.pnlFiling.Controls.Add(Me.Label22)
        Me.pnlFiling.Controls.Add(Me.Label21)
        Me.pnlFiling.Controls.Add(Me.Label20)
        Me.pnlFiling.Controls.Add(Me.Label13)
        Me.pnlFiling.Location = New System.Drawing.Point(393, 12)
        Me.pnlFiling.Name = "pnlFiling"
        Me.pnlFiling.Size = New System.Drawing.Size(88, 53)
        Me.pnlFiling.TabIndex = 98
        '
        'btn_Reset
        '
        Me.btn_Reset.Location = New System.Drawing.Point(289, 513)
        Me.btn_Reset.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(100, 25)
        Me.btn_Reset.TabIndex = 61
        Me.btn_Reset.Text = "Reset"
        Me.btn_Reset.UseVisualStyleBackColor = True
        '
        'lbl_Reset
        '
        Me.lbl_Reset.AutoSize = True
        Me.lbl_Reset.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Reset.Location = New System.Drawing.Point(46, 517)
        Me.lbl_Reset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Reset.Name = "lbl_Reset"
        Me.lbl_Reset.Size = New System.Drawing.Size(207, 14)
        Me.lbl_Reset.TabIndex = 60
        Me.lbl_Reset.Text = "Reset all tokens within VAT Filer"
        '
        'lbl_VATFiler
        '
        Me.lbl_VATFiler.AutoSize = True
        Me.lbl_VATFiler.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VATFiler.Location = New System.Drawing.Point(16, 494)
        Me.lbl_VATFiler.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_VATFiler.Name = "lbl_VATFiler"
        Me.lbl_VATFiler.Size = New System.Drawing.Size(67, 14)
        Me.lbl_VATFiler.TabIndex = 59
        Me.lbl_VATFiler.Text = "VAT Filer"
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label95.Location = New System.Drawing.Point(3, 470)
        Me.Label95.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(699, 22)
        Me.Label95.TabIndex = 57
        Me.Label95.Tag = "                                     "
        Me.Label95.Text = "                                                                                                                                                                               "
        '
        'lbl_OnlineSubmissions
        '
        Me.lbl_OnlineSubmissions.AutoSize = True
        Me.lbl_OnlineSubmissions.Location = New System.Drawing.Point(192, 204)
        Me.lbl_OnlineSubmissions.Name = "lbl_OnlineSubmissions"
        Me.lbl_OnlineSubmissions.Size = New System.Drawing.Size(161, 14)
        Me.lbl_OnlineSubmissions.TabIndex = 56
        Me.lbl_OnlineSubmissions.Text = "Online 64-8 submissions"
        '
        'tb_PAYEAgencyRef
        '
        Me.tb_PAYEAgencyRef.Location = New System.Drawing.Point(195, 358)
        Me.tb_PAYEAgencyRef.Name = "tb_PAYEAgencyRef"
        Me.tb_PAYEAgencyRef.Size = New System.Drawing.Size(137, 22)
        Me.tb_PAYEAgencyRef.TabIndex = 55
        '
        'tb_CTAgencyRef
        '
        Me.tb_CTAgencyRef.Location = New System.Drawing.Point(195, 329)
        Me.tb_CTAgencyRef.Name = "tb_CTAgencyRef"
        Me.tb_CTAgencyRef.Size = New System.Drawing.Size(137, 22)
        Me.tb_CTAgencyRef.TabIndex = 54
        '
        'tb_SAAgencyRef
        '
        Me.tb_SAAgencyRef.Location = New System.Drawing.Point(195, 299)
        Me.tb_SAAgencyRef.Name = "tb_SAAgencyRef"
        Me.tb_SAAgencyRef.Size = New System.Drawing.Size(137, 22)
        Me.tb_SAAgencyRef.TabIndex = 53
        '
        'lbl_PAYEAgency
        '
        Me.lbl_PAYEAgency.AutoSize = True
        Me.lbl_PAYEAgency.Location = New System.Drawing.Point(37, 361)
        Me.lbl_PAYEAgency.Name = "lbl_PAYEAgency"
        Me.lbl_PAYEAgency.Size = New System.Drawing.Size(146, 14)
        Me.lbl_PAYEAgency.TabIndex = 52
        Me.lbl_PAYEAgency.Text = "CIS / PAYE Agency Ref"
        '
        'lbl_CTAgency
        '
        Me.lbl_CTAgency.AutoSize = True
        Me.lbl_CTAgency.Location = New System.Drawing.Point(37, 331)
        Me.lbl_CTAgency.Name = "lbl_CTAgency"
        Me.lbl_CTAgency.Size = New System.Drawing.Size(96, 14)
        Me.lbl_CTAgency.TabIndex = 51
        Me.lbl_CTAgency.Text = "CT Agency Ref"
        '
        'lbl_SAAgency
        '
        Me.lbl_SAAgency.AutoSize = True
        Me.lbl_SAAgency.Location = New System.Drawing.Point(37, 304)
        Me.lbl_SAAgency.Name = "lbl_SAAgency"
        Me.lbl_SAAgency.Size = New System.Drawing.Size(96, 14)
        Me.lbl_SAAgency.TabIndex = 50
        Me.lbl_SAAgency.Text = "SA Agency Ref"
        '
        'btn_SubbmissionNumber
        '
        Me.btn_SubbmissionNumber.Location = New System.Drawing.Point(40, 134)
        Me.btn_SubbmissionNumber.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_SubbmissionNumber.Name = "btn_SubbmissionNumber"
        Me.btn_SubbmissionNumber.Size = New System.Drawing.Size(186, 25)
        Me.btn_SubbmissionNumber.TabIndex = 49
        Me.btn_SubbmissionNumber.Text = "Reset Submission Number"
        Me.btn_SubbmissionNumber.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(16, 428)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(72, 14)
        Me.Label85.TabIndex = 48
        Me.Label85.Text = "Presenter"
        '
        'cb_SUB_IncludePresenter
        '
        Me.cb_SUB_IncludePresenter.AutoSize = True
        Me.cb_SUB_IncludePresenter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_SUB_IncludePresenter.Location = New System.Drawing.Point(35, 455)
        Me.cb_SUB_IncludePresenter.Name = "cb_SUB_IncludePresenter"
        Me.cb_SUB_IncludePresenter.Size = New System.Drawing.Size(435, 18)
        Me.cb_SUB_IncludePresenter.TabIndex = 47
        Me.cb_SUB_IncludePresenter.Text = "Include presenter details on Companies House form submissions"
        Me.cb_SUB_IncludePresenter.UseVisualStyleBackColor = True
        '
        'tb_SUB_HMRC_Password
        '
        Me.tb_SUB_HMRC_Password.Location = New System.Drawing.Point(195, 270)
        Me.tb_SUB_HMRC_Password.Name = "tb_SUB_HMRC_Password"
        Me.tb_SUB_HMRC_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_SUB_HMRC_Password.Size = New System.Drawing.Size(255, 22)
        Me.tb_SUB_HMRC_Password.TabIndex = 46
        '
        'tb_SUB_HMRC_Username
        '
        Me.tb_SUB_HMRC_Username.Location = New System.Drawing.Point(195, 242)
        Me.tb_SUB_HMRC_Username.Name = "tb_SUB_HMRC_Username"
        Me.tb_SUB_HMRC_Username.Size = New System.Drawing.Size(255, 22)
        Me.tb_SUB_HMRC_Username.TabIndex = 45
        '
        'tb_SUB_CH_Email
        '
        Me.tb_SUB_CH_Email.Location = New System.Drawing.Point(195, 98)
        Me.tb_SUB_CH_Email.Name = "tb_SUB_CH_Email"
        Me.tb_SUB_CH_Email.Size = New System.Drawing.Size(399, 22)
        Me.tb_SUB_CH_Email.TabIndex = 44
        '
        'tb_SUB_CH_Password
        '
        Me.tb_SUB_CH_Password.Location = New System.Drawing.Point(195, 70)
        Me.tb_SUB_CH_Password.Name = "tb_SUB_CH_Password"
        Me.tb_SUB_CH_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_SUB_CH_Password.Size = New System.Drawing.Size(255, 22)
        Me.tb_SUB_CH_Password.TabIndex = 43
        '
        'tb_SUB_CH_Username
        '
        Me.tb_SUB_CH_Username.Location = New System.Drawing.Point(195, 42)
        Me.tb_SUB_CH_Username.Name = "tb_SUB_CH_Username"
        Me.tb_SUB_CH_Username.Size = New System.Drawing.Size(255, 22)
        Me.tb_SUB_CH_Username.TabIndex = 42
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label78.Location = New System.Drawing.Point(16, 389)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(699, 22)
        Me.Label78.TabIndex = 41
        Me.Label78.Tag = "                                     "
        Me.Label78.Text = "                                                                                                                                                                               "
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(37, 274)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 14)
        Me.Label26.TabIndex = 40
        Me.Label26.Text = "Password"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(37, 246)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 14)
        Me.Label27.TabIndex = 39
        Me.Label27.Text = "Sender ID"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(16, 204)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 14)
        Me.Label67.TabIndex = 38
        Me.Label67.Text = "HMRC"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label23.Location = New System.Drawing.Point(16, 166)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(699, 22)
        Me.Label23.TabIndex = 37
        Me.Label23.Tag = "                                     "
        Me.Label23.Text = "                                                                                                                                                                               "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(37, 102)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 14)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Your e-mail address"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(37, 74)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 14)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Password"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(37, 46)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 14)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Sender ID"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 11)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 14)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Companies House"
        '
        'pnlSystem
        '
        Me.pnlSystem.AutoScroll = True
        Me.pnlSystem.Controls.Add(Me.cb_SYS_PDFLink)
        Me.pnlSystem.Controls.Add(Me.Label93)
        Me.pnlSystem.Controls.Add(Me.Label86)
        Me.pnlSystem.Controls.Add(Me.btn_Paths)
        Me.pnlSystem.Controls.Add(Me.Label87)
        Me.pnlSystem.Controls.Add(Me.Label88)
        Me.pnlSystem.Location = New System.Drawing.Point(332, 152)
        Me.pnlSystem.Name = "pnlSystem"
        Me.pnlSystem.Size = New System.Drawing.Size(53, 60)
        Me.pnlSystem.TabIndex = 99
        '
        'cb_SYS_PDFLink
        '
        Me.cb_SYS_PDFLink.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_SYS_PDFLink.Location = New System.Drawing.Point(43, 146)
        Me.cb_SYS_PDFLink.Name = "cb_SYS_PDFLink"
        Me.cb_SYS_PDFLink.Size = New System.Drawing.Size(398, 23)
        Me.cb_SYS_PDFLink.TabIndex = 78
        Me.cb_SYS_PDFLink.Text = "Link other modules PDF generation to Practice Manager"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(28, 122)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(81, 14)
        Me.Label93.TabIndex = 77
        Me.Label93.Text = "Integration"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(43, 46)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(209, 14)
        Me.Label86.TabIndex = 76
        Me.Label86.Text = "Paths used by Practice Manager"
        '
        'btn_Paths
        '
        Me.btn_Paths.Location = New System.Drawing.Point(587, 44)
        Me.btn_Paths.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Paths.Name = "btn_Paths"
        Me.btn_Paths.Size = New System.Drawing.Size(128, 25)
        Me.btn_Paths.TabIndex = 75
        Me.btn_Paths.Text = "Paths"
        Me.btn_Paths.UseVisualStyleBackColor = True
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label87.Location = New System.Drawing.Point(22, 77)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(699, 22)
        Me.Label87.TabIndex = 74
        Me.Label87.Tag = "                                     "
        Me.Label87.Text = "                                                                                                                                                                               "
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(28, 18)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(44, 14)
        Me.Label88.TabIndex = 73
        Me.Label88.Text = "Paths"
        '
        'ep_Options
        '
        Me.ep_Options.ContainerControl = Me
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(981, 581)
        Me.Controls.Add(Me.pnlGroup)
        Me.Controls.Add(Me.pnlSystem)
        Me.Controls.Add(Me.pnlFiling)
        Me.Controls.Add(Me.pnlClient)
        Me.Controls.Add(Me.pnlUpdates)
        Me.Controls.Add(Me.pnlUser)
        Me.Controls.Add(Me.pnlTimesheet)
        Me.Controls.Add(Me.pnlServices)
        Me.Controls.Add(Me.pnlComms)
        Me.Controls.Add(Me.pnlInvoice)
        Me.Controls.Add(Me.pnlDistGroups)
        Me.Controls.Add(Me.pnlGradeRates)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.exbUserOptions)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        CType(Me.exbUserOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlGroup.ResumeLayout(False)
        Me.pnlGroup.PerformLayout()
        CType(Me.grp_GRP_Credentials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_GRP_Credentials.ResumeLayout(False)
        Me.pnlClient.ResumeLayout(False)
        Me.pnlClient.PerformLayout()
        CType(Me.nud_Client_b_Seed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Client_b_Chars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Client_i_Seed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Client_i_Chars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlComms.ResumeLayout(False)
        Me.pnlComms.PerformLayout()
        Me.pnlDistGroups.ResumeLayout(False)
        Me.pnlDistGroups.PerformLayout()
        Me.pnlGradeRates.ResumeLayout(False)
        Me.pnlGradeRates.PerformLayout()
        Me.pnlInvoice.ResumeLayout(False)
        Me.pnlInvoice.PerformLayout()
        CType(Me.nud_InvoiceNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTimesheet.ResumeLayout(False)
        Me.pnlTimesheet.PerformLayout()
        Me.pnlServices.ResumeLayout(False)
        Me.pnlServices.PerformLayout()
        Me.pnlUser.ResumeLayout(False)
        Me.pnlUser.PerformLayout()
        Me.pnlUpdates.ResumeLayout(False)
        Me.pnlUpdates.PerformLayout()
        Me.pnlFiling.ResumeLayout(False)
        Me.pnlFiling.PerformLayout()
        Me.pnlSystem.ResumeLayout(False)
        Me.pnlSystem.PerformLayout()
        CType(Me.ep_Options, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
