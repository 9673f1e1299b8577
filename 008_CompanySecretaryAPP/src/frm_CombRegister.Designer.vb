Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdShareCertificates_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CombRegister))
        Dim grd_Comms_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GrdDocuments_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GrdDividends_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grd_Links_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grd_PSCs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GrdShareType_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GrdShareHolders_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grd_JobsAndServices_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GrdOfficers_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.grdShareCertificates = New Janus.Windows.GridEX.GridEX
        Me.lblShareCertificatesWarn = New System.Windows.Forms.Label
        Me.grd_Minutes = New Janus.Windows.GridEX.GridEX
        Me.lblMinutesWarn = New System.Windows.Forms.Label
        Me.grd_Comms = New Janus.Windows.GridEX.GridEX
        Me.imgStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCommunicationsWarn = New System.Windows.Forms.Label
        Me.GrdDocuments = New Janus.Windows.GridEX.GridEX
        Me.lblDocumentsWarn = New System.Windows.Forms.Label
        Me.GrdDividends = New Janus.Windows.GridEX.GridEX
        Me.lblDividendsWarn = New System.Windows.Forms.Label
        Me.grd_Links = New Janus.Windows.GridEX.GridEX
        Me.lblLinksWarn = New System.Windows.Forms.Label
        Me.grd_PSCs = New Janus.Windows.GridEX.GridEX
        Me.lblPSCWarn = New System.Windows.Forms.Label
        Me.pnlPSCReg = New System.Windows.Forms.Panel
        Me.lblDateFrom = New System.Windows.Forms.Label
        Me.cc_DateFrom = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cbo_CompanyStatement = New Janus.Windows.EditControls.UIComboBox
        Me.lblPSCStatement = New System.Windows.Forms.Label
        Me.GrdShareType = New Janus.Windows.GridEX.GridEX
        Me.lblShareTypesWarn = New System.Windows.Forms.Label
        Me.GrdShareHolders = New Janus.Windows.GridEX.GridEX
        Me.lblShareHoldersWarn = New System.Windows.Forms.Label
        Me.grd_JobsAndServices = New Janus.Windows.GridEX.GridEX
        Me.lblServicesWarn = New System.Windows.Forms.Label
        Me.GrdOfficers = New Janus.Windows.GridEX.GridEX
        Me.lblOfficersWarn = New System.Windows.Forms.Label
        Me.lblAccountsOfficeChangeDateFiled = New System.Windows.Forms.Label
        Me.lblRegOfficeAddressChangeDateFiled = New System.Windows.Forms.Label
        Me.lblCompanyNameDateFiled = New System.Windows.Forms.Label
        Me.tb_AnnualReturnDateChangeDateFiled = New Janus.Windows.GridEX.EditControls.EditBox
        Me.tb_AccountsReferenceChangeDateFiled = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cb_AnnualReturnDateChangeFiled = New Janus.Windows.EditControls.UICheckBox
        Me.cb_AccountsOfficeReferenceDateChangeFiled = New Janus.Windows.EditControls.UICheckBox
        Me.tb_RegOfficeAddressChangeDateFiled = New Janus.Windows.GridEX.EditControls.EditBox
        Me.tb_CompanyNameChangeDateFiled = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cb_RegOfficeAddressChangeFiled = New Janus.Windows.EditControls.UICheckBox
        Me.cb_CompanyNameChangeFiled = New Janus.Windows.EditControls.UICheckBox
        Me.cb_AnnualReturnDateChange = New Janus.Windows.EditControls.UICheckBox
        Me.cb_AccountsReferenceDateChange = New Janus.Windows.EditControls.UICheckBox
        Me.cb_RegOfficeAddressChange = New Janus.Windows.EditControls.UICheckBox
        Me.cb_CompanyNameChange = New Janus.Windows.EditControls.UICheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.gb_AnnualReturn = New System.Windows.Forms.GroupBox
        Me.ln_LastMembersList = New System.Windows.Forms.LinkLabel
        Me.ln_Next_AR_Due = New System.Windows.Forms.LinkLabel
        Me.ln_Next_AR_MadeUpTo = New System.Windows.Forms.LinkLabel
        Me.ln_Last_AR_MadeUpTo = New System.Windows.Forms.LinkLabel
        Me.tb_LastMembersList = New System.Windows.Forms.MaskedTextBox
        Me.lb_LastMembersList = New System.Windows.Forms.Label
        Me.tb_Next_AR_Due = New System.Windows.Forms.MaskedTextBox
        Me.lb_Next_AR_Due = New System.Windows.Forms.Label
        Me.tb_Next_AR_MadeUpTo = New System.Windows.Forms.MaskedTextBox
        Me.lb_Next_AR_MadeUpTo = New System.Windows.Forms.Label
        Me.tb_Last_AR_MadeUpTo = New System.Windows.Forms.MaskedTextBox
        Me.lb_Last_AR_MadeUpTo = New System.Windows.Forms.Label
        Me.gb_Accounts = New System.Windows.Forms.GroupBox
        Me.lblNextAccWarning = New System.Windows.Forms.Label
        Me.ln_NextAccountsDue = New System.Windows.Forms.LinkLabel
        Me.ln_NextAccountsMadeUpTo = New System.Windows.Forms.LinkLabel
        Me.ln_LastAccountsMadeUpTo = New System.Windows.Forms.LinkLabel
        Me.tb_NextAccountsDue = New System.Windows.Forms.MaskedTextBox
        Me.lb_NextAccountsDue = New System.Windows.Forms.Label
        Me.tb_NextAccountsMadeUpTo = New System.Windows.Forms.MaskedTextBox
        Me.lb_NextAccountsMadeUpTo = New System.Windows.Forms.Label
        Me.tb_LastAccountsMadeUpTo = New System.Windows.Forms.MaskedTextBox
        Me.lb_LastAccountsMadeUpTo = New System.Windows.Forms.Label
        Me.cbo_Section60 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lblSection60 = New System.Windows.Forms.Label
        Me.UITabDetails = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage
        Me.lblCountryOfLegislation = New System.Windows.Forms.Label
        Me.cboCountryOfLegislation = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lblCharityRegNo = New System.Windows.Forms.Label
        Me.tb_CharityRegno = New System.Windows.Forms.TextBox
        Me.lb_DissolvedDate = New System.Windows.Forms.Label
        Me.lblYearEndWarn = New System.Windows.Forms.Label
        Me.lb_PlaceOfReg = New System.Windows.Forms.Label
        Me.ln_DissolvedDate = New System.Windows.Forms.LinkLabel
        Me.MPlaceOfReg = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lb_RegNo = New System.Windows.Forms.Label
        Me.tb_DissolvedDate = New System.Windows.Forms.MaskedTextBox
        Me.tb_RegisteredNo = New System.Windows.Forms.TextBox
        Me.cb_Proof = New System.Windows.Forms.CheckBox
        Me.ln_DateOfIncorporation = New System.Windows.Forms.LinkLabel
        Me.lb_PROOF = New System.Windows.Forms.Label
        Me.tb_DateOfIncorporation = New System.Windows.Forms.MaskedTextBox
        Me.tb_CAC = New System.Windows.Forms.TextBox
        Me.lb_DateOfIncorporation = New System.Windows.Forms.Label
        Me.lbl_VatNo = New System.Windows.Forms.Label
        Me.tb_YearEndDate = New System.Windows.Forms.MaskedTextBox
        Me.tb_VATNo = New System.Windows.Forms.TextBox
        Me.lblYearEnd = New System.Windows.Forms.Label
        Me.lbl_PAYEReference = New System.Windows.Forms.Label
        Me.cb_DoormantCompany = New System.Windows.Forms.CheckBox
        Me.tb_PAYERef = New System.Windows.Forms.TextBox
        Me.lbl_PAYEDistrict = New System.Windows.Forms.Label
        Me.tb_PAYEDistrict = New System.Windows.Forms.TextBox
        Me.lbl_AccountOffRef = New System.Windows.Forms.Label
        Me.tb_AccountsOfficeRef = New System.Windows.Forms.TextBox
        Me.tb_TaxDistrict = New System.Windows.Forms.TextBox
        Me.lblTaxDistrict = New System.Windows.Forms.Label
        Me.tb_UTR = New System.Windows.Forms.TextBox
        Me.lbl_UTR = New System.Windows.Forms.Label
        Me.UiTabView = New Janus.Windows.UI.Tab.UITabPage
        Me.btn_ResetOpenspaceClient = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbo_CommPreference = New Janus.Windows.EditControls.UIComboBox
        Me.btn_SelectOpenSpaceClient = New System.Windows.Forms.Button
        Me.cb_ConsentGiven = New Janus.Windows.EditControls.UICheckBox
        Me.lbl_OSUsername = New System.Windows.Forms.Label
        Me.lbl_OS = New System.Windows.Forms.Label
        Me.tb_OSUsername = New System.Windows.Forms.TextBox
        Me.linkWebsite = New System.Windows.Forms.LinkLabel
        Me.Label32 = New System.Windows.Forms.Label
        Me.tb_Info = New System.Windows.Forms.TextBox
        Me.tb_Website = New System.Windows.Forms.TextBox
        Me.cboStatus = New Janus.Windows.EditControls.UIComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboUType = New Janus.Windows.EditControls.UIComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmdLocked = New Janus.Windows.EditControls.UIButton
        Me.lb_Manager = New System.Windows.Forms.Label
        Me.MAssignedTo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage
        Me.grdGroupsAndSubGroups = New Janus.Windows.GridEX.GridEX
        Me.UitabSIC = New Janus.Windows.UI.Tab.UITabPage
        Me.btn_SIC_Previous = New System.Windows.Forms.Button
        Me.tb_SIC4_DESC = New System.Windows.Forms.TextBox
        Me.tb_SIC3_DESC = New System.Windows.Forms.TextBox
        Me.tb_SIC2_DESC = New System.Windows.Forms.TextBox
        Me.tb_SIC1_DESC = New System.Windows.Forms.TextBox
        Me.ln_SIC4 = New System.Windows.Forms.LinkLabel
        Me.ln_SIC3 = New System.Windows.Forms.LinkLabel
        Me.ln_SIC2 = New System.Windows.Forms.LinkLabel
        Me.ln_SIC1 = New System.Windows.Forms.LinkLabel
        Me.tb_SIC2 = New System.Windows.Forms.MaskedTextBox
        Me.tb_SIC4 = New System.Windows.Forms.MaskedTextBox
        Me.tb_SIC3 = New System.Windows.Forms.MaskedTextBox
        Me.tb_SIC1 = New System.Windows.Forms.MaskedTextBox
        Me.lb_SIC4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lb_SIC3 = New System.Windows.Forms.Label
        Me.lb_SIC1 = New System.Windows.Forms.Label
        Me.TABAddresses = New Janus.Windows.UI.Tab.UITab
        Me.UiTabAddress1 = New Janus.Windows.UI.Tab.UITabPage
        Me.panelAddress3 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.tb_Mobile3 = New System.Windows.Forms.TextBox
        Me.tb_Salutation3 = New System.Windows.Forms.TextBox
        Me.tb_ContactEmail3 = New System.Windows.Forms.TextBox
        Me.tb_ContactFax3 = New System.Windows.Forms.TextBox
        Me.tb_ContactTelephone3 = New System.Windows.Forms.TextBox
        Me.tb_ContactName3 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.tb_PostCode3 = New System.Windows.Forms.TextBox
        Me.MCountryCombo3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.tb_County3 = New System.Windows.Forms.TextBox
        Me.tb_PostTown3 = New System.Windows.Forms.TextBox
        Me.tb_Street3 = New System.Windows.Forms.TextBox
        Me.tb_Premise3 = New System.Windows.Forms.TextBox
        Me.UiTabAddress3 = New Janus.Windows.UI.Tab.UITabPage
        Me.panelAddress1 = New System.Windows.Forms.Panel
        Me.lbl_Salutation = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.bt_CopyPresenterAddress = New System.Windows.Forms.Button
        Me.tb_Mobile = New System.Windows.Forms.TextBox
        Me.tb_Salutation = New System.Windows.Forms.TextBox
        Me.lb_Telephone = New System.Windows.Forms.Label
        Me.lb_Name = New System.Windows.Forms.Label
        Me.lb_Country = New System.Windows.Forms.Label
        Me.tb_ContactEmail = New System.Windows.Forms.TextBox
        Me.lb_Email = New System.Windows.Forms.Label
        Me.lb_County = New System.Windows.Forms.Label
        Me.lb_PostTown = New System.Windows.Forms.Label
        Me.lb_Fax = New System.Windows.Forms.Label
        Me.lb_Address = New System.Windows.Forms.Label
        Me.tb_ContactFax = New System.Windows.Forms.TextBox
        Me.lb_Postcode = New System.Windows.Forms.Label
        Me.tb_PostCode = New System.Windows.Forms.TextBox
        Me.tb_ContactTelephone = New System.Windows.Forms.TextBox
        Me.MCountryCombo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.tb_County = New System.Windows.Forms.TextBox
        Me.tb_ContactName = New System.Windows.Forms.TextBox
        Me.tb_PostTown = New System.Windows.Forms.TextBox
        Me.tb_Street = New System.Windows.Forms.TextBox
        Me.tb_Premise = New System.Windows.Forms.TextBox
        Me.UiTabAddress2 = New Janus.Windows.UI.Tab.UITabPage
        Me.panelAddress2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.tb_Mobile2 = New System.Windows.Forms.TextBox
        Me.tb_Salutation2 = New System.Windows.Forms.TextBox
        Me.tb_ContactEmail2 = New System.Windows.Forms.TextBox
        Me.tb_ContactFax2 = New System.Windows.Forms.TextBox
        Me.tb_ContactTelephone2 = New System.Windows.Forms.TextBox
        Me.tb_ContactName2 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tb_PostCode2 = New System.Windows.Forms.TextBox
        Me.MCountryCombo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.tb_County2 = New System.Windows.Forms.TextBox
        Me.tb_PostTown2 = New System.Windows.Forms.TextBox
        Me.tb_Street2 = New System.Windows.Forms.TextBox
        Me.tb_Premise2 = New System.Windows.Forms.TextBox
        Me.MCompanyType = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lb_CompanyType = New System.Windows.Forms.Label
        Me.bt_LastName = New System.Windows.Forms.Button
        Me.tb_CompanyName = New System.Windows.Forms.TextBox
        Me.lb_ClientRef = New System.Windows.Forms.Label
        Me.tb_ClientRef = New System.Windows.Forms.TextBox
        Me.lb_CoName = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.ChangeAction = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ctxmnu_Add = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmnu_New = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbn_StatusBar = New Janus.Windows.Ribbon.RibbonStatusBar
        Me.pnlStatus = New Janus.Windows.Ribbon.StatusBarPanel
        Me.TlStripLabel = New Janus.Windows.Ribbon.LabelCommand
        Me.rib_CombReg = New Janus.Windows.Ribbon.Ribbon
        Me.ilRibbon = New System.Windows.Forms.ImageList(Me.components)
        Me.rtab_Main = New Janus.Windows.Ribbon.RibbonTab
        Me.rGrp_Move = New Janus.Windows.Ribbon.RibbonGroup
        Me.btn_Back = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Next = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Secretary = New Janus.Windows.Ribbon.RibbonGroup
        Me.rlbl_Spacer = New Janus.Windows.Ribbon.LabelCommand
        Me.bt_Check = New Janus.Windows.Ribbon.ButtonCommand
        Me.UiAnnualReturn = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_PSCReg = New Janus.Windows.Ribbon.ButtonCommand
        Me.bt_Sail = New Janus.Windows.Ribbon.ButtonCommand
        Me.bt_EventLogs = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_EventLogs = New Janus.Windows.Ribbon.DropDownCommand
        Me.bt_eLogs = New Janus.Windows.Ribbon.DropDownCommand
        Me.rbtn_PSCLogs = New Janus.Windows.Ribbon.DropDownCommand
        Me.btn_FilingHistoryDownload = New Janus.Windows.Ribbon.ButtonCommand
        Me.UiBtn_Activate = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Edit = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_DD_Add = New Janus.Windows.Ribbon.DropDownCommand
        Me.rbtn_Add = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Edit = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Delete = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Template = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_R64_8 = New Janus.Windows.Ribbon.RibbonGroup
        Me.ddc_64_8Submit = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8Corporation = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8CTAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8CTReAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8CTActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8CTDeActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8CTStatus = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_EmployerPAYE = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEReAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEDeActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEStatus = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CIS = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISReAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISDeActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISStatus = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8SA = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SAAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SAReAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SAActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SADeActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SAStatus = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_ViewAllSubmissions = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PrintForm = New Janus.Windows.Ribbon.DropDownCommand
        Me.rgrp_Extra = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_AllAddress = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_Openspace = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_Openspace = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Reports = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_ClientReports = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Control = New Janus.Windows.Ribbon.RibbonGroup
        Me.BtArchive = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Save = New Janus.Windows.Ribbon.ButtonCommand
        Me.bt_Close = New Janus.Windows.Ribbon.ButtonCommand
        Me.rtab_MainComms = New Janus.Windows.Ribbon.RibbonTab
        Me.rgrp_CMove = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_CBack = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CNext = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_CEdit = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_CAdd = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CEdit = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CDelete = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_CSecretary = New Janus.Windows.Ribbon.RibbonGroup
        Me.LabelCommand1 = New Janus.Windows.Ribbon.LabelCommand
        Me.rbtn_FilingHistoryDownload = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_CControl = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_CArchive = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CSave = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CClose = New Janus.Windows.Ribbon.ButtonCommand
        Me.ribTab_Reports = New Janus.Windows.Ribbon.RibbonTab
        Me.ep_Warn = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pnlDownload = New Janus.Windows.UI.Dock.UIPanel
        Me.pnlDownloadContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.pnlDDiffsButtons = New System.Windows.Forms.Panel
        Me.btn_DDPrevious = New Janus.Windows.EditControls.UIButton
        Me.btn_DDNext = New Janus.Windows.EditControls.UIButton
        Me.btn_UpdateCompanyChanges = New Janus.Windows.EditControls.UIButton
        Me.TAB_DownloadChanges = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage
        Me.grdCompanyDownloadDiffs = New Janus.Windows.GridEX.GridEX
        Me.UiTabPage4 = New Janus.Windows.UI.Tab.UITabPage
        Me.grdOfficerDownloadDiffs = New Janus.Windows.GridEX.GridEX
        Me.UiTabPage5 = New Janus.Windows.UI.Tab.UITabPage
        Me.grdPSCDownloadDiffs = New Janus.Windows.GridEX.GridEX
        Me.UiTabPage6 = New Janus.Windows.UI.Tab.UITabPage
        Me.grdShareCapitalDownloadDiffs = New Janus.Windows.GridEX.GridEX
        Me.tp_ShareHoldingsDiffs = New Janus.Windows.UI.Tab.UITabPage
        Me.grd_ShareHoldingsDiffs = New Janus.Windows.GridEX.GridEX
        Me.TAB_CombinedRegister = New Janus.Windows.UI.Tab.UITab
        Me.tp_Company = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_More_Info = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Companies_House = New Janus.Windows.UI.Tab.UITabPage
        Me.lbl_PSCEvent_DateChanged = New System.Windows.Forms.Label
        Me.cb_PSCEventFiled = New Janus.Windows.EditControls.UICheckBox
        Me.cb_PSCEventChange = New Janus.Windows.EditControls.UICheckBox
        Me.tp_Officers = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_PSCs = New Janus.Windows.UI.Tab.UITabPage
        Me.grd_PSCStatements = New Janus.Windows.GridEX.GridEX
        Me.tp_Jobs = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Share_Types = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_ShareHolders = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Links = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Communications = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Dividends = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Minutes = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Share_Certs = New Janus.Windows.UI.Tab.UITabPage
        Me.tp_Documents = New Janus.Windows.UI.Tab.UITabPage
        Me.cmdClearCache1 = New Janus.Windows.UI.CommandBars.UICommand("cmdClearCache")
        Me.cmdReset1 = New Janus.Windows.UI.CommandBars.UICommand("cmdReset")
        CType(Me.grdShareCertificates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_Minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_Comms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdDividends, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_Links, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_PSCs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPSCReg.SuspendLayout()
        CType(Me.GrdShareType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdShareHolders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_JobsAndServices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdOfficers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_AnnualReturn.SuspendLayout()
        Me.gb_Accounts.SuspendLayout()
        CType(Me.cbo_Section60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UITabDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UITabDetails.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        CType(Me.cboCountryOfLegislation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MPlaceOfReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabView.SuspendLayout()
        CType(Me.MAssignedTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage3.SuspendLayout()
        CType(Me.grdGroupsAndSubGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UitabSIC.SuspendLayout()
        CType(Me.TABAddresses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TABAddresses.SuspendLayout()
        Me.UiTabAddress1.SuspendLayout()
        Me.panelAddress3.SuspendLayout()
        CType(Me.MCountryCombo3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabAddress3.SuspendLayout()
        Me.panelAddress1.SuspendLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabAddress2.SuspendLayout()
        Me.panelAddress2.SuspendLayout()
        CType(Me.MCountryCombo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MCompanyType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChangeAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rib_CombReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep_Warn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDownload.SuspendLayout()
        Me.pnlDownloadContainer.SuspendLayout()
        Me.pnlDDiffsButtons.SuspendLayout()
        CType(Me.TAB_DownloadChanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_DownloadChanges.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        CType(Me.grdCompanyDownloadDiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage4.SuspendLayout()
        CType(Me.grdOfficerDownloadDiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage5.SuspendLayout()
        CType(Me.grdPSCDownloadDiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage6.SuspendLayout()
        CType(Me.grdShareCapitalDownloadDiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_ShareHoldingsDiffs.SuspendLayout()
        CType(Me.grd_ShareHoldingsDiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TAB_CombinedRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CombinedRegister.SuspendLayout()
        Me.tp_Company.SuspendLayout()
        Me.tp_More_Info.SuspendLayout()
        Me.tp_Companies_House.SuspendLayout()
        Me.tp_Officers.SuspendLayout()
        Me.tp_PSCs.SuspendLayout()
        CType(Me.grd_PSCStatements, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Jobs.SuspendLayout()
        Me.tp_Share_Types.SuspendLayout()
        Me.tp_ShareHolders.SuspendLayout()
        Me.tp_Links.SuspendLayout()
        Me.tp_Communications.SuspendLayout()
        Me.tp_Dividends.SuspendLayout()
        Me.tp_Minutes.SuspendLayout()
        Me.tp_Share_Certs.SuspendLayout()
        Me.tp_Documents.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdShareCertificates
        '
        Me.grdShareCertificates.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdShareCertificates.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        grdShareCertificates_DesignTimeLayout.LayoutString = resources.GetString("grdShareCertificates_DesignTimeLayout.LayoutString")
        Me.grdShareCertificates.DesignTimeLayout = grdShareCertificates_DesignTimeLayout
        Me.grdShareCertificates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdShareCertificates.Location = New System.Drawing.Point(0, 42)
        Me.grdShareCertificates.Name = "grdShareCertificates"
        Me.grdShareCertificates.Size = New System.Drawing.Size(830, 371)
        Me.grdShareCertificates.TabIndex = 25
        '
        'lblShareCertificatesWarn
        '
        Me.lblShareCertificatesWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblShareCertificatesWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShareCertificatesWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShareCertificatesWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblShareCertificatesWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblShareCertificatesWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblShareCertificatesWarn.Name = "lblShareCertificatesWarn"
        Me.lblShareCertificatesWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblShareCertificatesWarn.TabIndex = 24
        Me.lblShareCertificatesWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShareCertificatesWarn.Visible = False
        '
        'grd_Minutes
        '
        Me.grd_Minutes.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_Minutes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Minutes.Location = New System.Drawing.Point(0, 42)
        Me.grd_Minutes.Name = "grd_Minutes"
        Me.grd_Minutes.Size = New System.Drawing.Size(830, 371)
        Me.grd_Minutes.TabIndex = 13
        '
        'lblMinutesWarn
        '
        Me.lblMinutesWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblMinutesWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinutesWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMinutesWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMinutesWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMinutesWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblMinutesWarn.Name = "lblMinutesWarn"
        Me.lblMinutesWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblMinutesWarn.TabIndex = 12
        Me.lblMinutesWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMinutesWarn.Visible = False
        '
        'grd_Comms
        '
        Me.grd_Comms.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grd_Comms.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_Comms.ColumnAutoResize = True
        grd_Comms_DesignTimeLayout.LayoutString = resources.GetString("grd_Comms_DesignTimeLayout.LayoutString")
        Me.grd_Comms.DesignTimeLayout = grd_Comms_DesignTimeLayout
        Me.grd_Comms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Comms.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grd_Comms.ImageList = Me.imgStatus
        Me.grd_Comms.Location = New System.Drawing.Point(0, 42)
        Me.grd_Comms.Name = "grd_Comms"
        Me.grd_Comms.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.grd_Comms.Size = New System.Drawing.Size(830, 371)
        Me.grd_Comms.TabIndex = 12
        '
        'imgStatus
        '
        Me.imgStatus.ImageStream = CType(resources.GetObject("imgStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.imgStatus.Images.SetKeyName(0, "1393609677_73054.ico")
        Me.imgStatus.Images.SetKeyName(1, "chain.png")
        Me.imgStatus.Images.SetKeyName(2, "lanviria.ico")
        Me.imgStatus.Images.SetKeyName(3, "partner.ico")
        Me.imgStatus.Images.SetKeyName(4, "paperclip4_black.png")
        Me.imgStatus.Images.SetKeyName(5, "1.png")
        Me.imgStatus.Images.SetKeyName(6, "2.png")
        Me.imgStatus.Images.SetKeyName(7, "3.png")
        Me.imgStatus.Images.SetKeyName(8, "4.png")
        Me.imgStatus.Images.SetKeyName(9, "5.png")
        Me.imgStatus.Images.SetKeyName(10, "6.png")
        Me.imgStatus.Images.SetKeyName(11, "7.png")
        Me.imgStatus.Images.SetKeyName(12, "8.png")
        Me.imgStatus.Images.SetKeyName(13, "9.png")
        Me.imgStatus.Images.SetKeyName(14, "10.png")
        Me.imgStatus.Images.SetKeyName(15, "11.png")
        Me.imgStatus.Images.SetKeyName(16, "12.png")
        Me.imgStatus.Images.SetKeyName(17, "question_blue.png")
        Me.imgStatus.Images.SetKeyName(18, "ap.ico")
        Me.imgStatus.Images.SetKeyName(19, "ap-plus.ico")
        Me.imgStatus.Images.SetKeyName(20, "cs.ico")
        Me.imgStatus.Images.SetKeyName(21, "c-tax.ico")
        Me.imgStatus.Images.SetKeyName(22, "p11d.ico")
        Me.imgStatus.Images.SetKeyName(23, "pay.ico")
        Me.imgStatus.Images.SetKeyName(24, "pm.ico")
        Me.imgStatus.Images.SetKeyName(25, "p-tax.ico")
        Me.imgStatus.Images.SetKeyName(26, "t-tax.ico")
        Me.imgStatus.Images.SetKeyName(27, "vat-filer.ico")
        '
        'lblCommunicationsWarn
        '
        Me.lblCommunicationsWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblCommunicationsWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCommunicationsWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCommunicationsWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCommunicationsWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCommunicationsWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblCommunicationsWarn.Name = "lblCommunicationsWarn"
        Me.lblCommunicationsWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblCommunicationsWarn.TabIndex = 11
        Me.lblCommunicationsWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCommunicationsWarn.Visible = False
        '
        'GrdDocuments
        '
        Me.GrdDocuments.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdDocuments.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GrdDocuments.ColumnAutoResize = True
        GrdDocuments_DesignTimeLayout.LayoutString = resources.GetString("GrdDocuments_DesignTimeLayout.LayoutString")
        Me.GrdDocuments.DesignTimeLayout = GrdDocuments_DesignTimeLayout
        Me.GrdDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdDocuments.ImageList = Me.imgStatus
        Me.GrdDocuments.Location = New System.Drawing.Point(0, 42)
        Me.GrdDocuments.Name = "GrdDocuments"
        Me.GrdDocuments.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.GrdDocuments.Size = New System.Drawing.Size(830, 371)
        Me.GrdDocuments.TabIndex = 10
        '
        'lblDocumentsWarn
        '
        Me.lblDocumentsWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblDocumentsWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDocumentsWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDocumentsWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDocumentsWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblDocumentsWarn.Name = "lblDocumentsWarn"
        Me.lblDocumentsWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblDocumentsWarn.TabIndex = 9
        Me.lblDocumentsWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDocumentsWarn.Visible = False
        '
        'GrdDividends
        '
        Me.GrdDividends.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdDividends.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GrdDividends.ColumnAutoResize = True
        GrdDividends_DesignTimeLayout.LayoutString = resources.GetString("GrdDividends_DesignTimeLayout.LayoutString")
        Me.GrdDividends.DesignTimeLayout = GrdDividends_DesignTimeLayout
        Me.GrdDividends.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdDividends.GroupByBoxVisible = False
        Me.GrdDividends.Location = New System.Drawing.Point(0, 48)
        Me.GrdDividends.Name = "GrdDividends"
        Me.GrdDividends.ScrollBars = Janus.Windows.GridEX.ScrollBars.Horizontal
        Me.GrdDividends.Size = New System.Drawing.Size(851, 373)
        Me.GrdDividends.TabIndex = 14
        '
        'lblDividendsWarn
        '
        Me.lblDividendsWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblDividendsWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDividendsWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDividendsWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDividendsWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDividendsWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblDividendsWarn.Name = "lblDividendsWarn"
        Me.lblDividendsWarn.Size = New System.Drawing.Size(851, 48)
        Me.lblDividendsWarn.TabIndex = 13
        Me.lblDividendsWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDividendsWarn.Visible = False
        '
        'grd_Links
        '
        Me.grd_Links.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grd_Links.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_Links.ColumnAutoResize = True
        grd_Links_DesignTimeLayout.LayoutString = resources.GetString("grd_Links_DesignTimeLayout.LayoutString")
        Me.grd_Links.DesignTimeLayout = grd_Links_DesignTimeLayout
        Me.grd_Links.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Links.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grd_Links.Location = New System.Drawing.Point(0, 42)
        Me.grd_Links.Name = "grd_Links"
        Me.grd_Links.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.grd_Links.Size = New System.Drawing.Size(830, 371)
        Me.grd_Links.TabIndex = 27
        '
        'lblLinksWarn
        '
        Me.lblLinksWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblLinksWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLinksWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLinksWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblLinksWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLinksWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblLinksWarn.Name = "lblLinksWarn"
        Me.lblLinksWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblLinksWarn.TabIndex = 26
        Me.lblLinksWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLinksWarn.Visible = False
        '
        'grd_PSCs
        '
        Me.grd_PSCs.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grd_PSCs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_PSCs.ColumnAutoResize = True
        grd_PSCs_DesignTimeLayout.LayoutString = resources.GetString("grd_PSCs_DesignTimeLayout.LayoutString")
        Me.grd_PSCs.DesignTimeLayout = grd_PSCs_DesignTimeLayout
        Me.grd_PSCs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_PSCs.GroupByBoxVisible = False
        Me.grd_PSCs.ImageList = Me.imgStatus
        Me.grd_PSCs.KeepRowSettings = True
        Me.grd_PSCs.Location = New System.Drawing.Point(0, 89)
        Me.grd_PSCs.Name = "grd_PSCs"
        Me.grd_PSCs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.grd_PSCs.Size = New System.Drawing.Size(830, 324)
        Me.grd_PSCs.TabIndex = 24
        '
        'lblPSCWarn
        '
        Me.lblPSCWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblPSCWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSCWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPSCWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPSCWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblPSCWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblPSCWarn.Name = "lblPSCWarn"
        Me.lblPSCWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblPSCWarn.TabIndex = 23
        Me.lblPSCWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPSCWarn.Visible = False
        '
        'pnlPSCReg
        '
        Me.pnlPSCReg.BackColor = System.Drawing.Color.Transparent
        Me.pnlPSCReg.Controls.Add(Me.lblDateFrom)
        Me.pnlPSCReg.Controls.Add(Me.cc_DateFrom)
        Me.pnlPSCReg.Controls.Add(Me.cbo_CompanyStatement)
        Me.pnlPSCReg.Controls.Add(Me.lblPSCStatement)
        Me.pnlPSCReg.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPSCReg.Location = New System.Drawing.Point(0, 42)
        Me.pnlPSCReg.Name = "pnlPSCReg"
        Me.pnlPSCReg.Size = New System.Drawing.Size(830, 47)
        Me.pnlPSCReg.TabIndex = 24
        '
        'lblDateFrom
        '
        Me.lblDateFrom.AutoSize = True
        Me.lblDateFrom.Location = New System.Drawing.Point(588, 17)
        Me.lblDateFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(64, 13)
        Me.lblDateFrom.TabIndex = 7
        Me.lblDateFrom.Text = "Applies from"
        '
        'cc_DateFrom
        '
        Me.cc_DateFrom.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.cc_DateFrom.IsNullDate = True
        Me.cc_DateFrom.Location = New System.Drawing.Point(678, 14)
        Me.cc_DateFrom.Name = "cc_DateFrom"
        Me.cc_DateFrom.NullButtonText = "Clear"
        Me.cc_DateFrom.ShowNullButton = True
        Me.cc_DateFrom.Size = New System.Drawing.Size(122, 20)
        Me.cc_DateFrom.TabIndex = 6
        Me.cc_DateFrom.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'cbo_CompanyStatement
        '
        Me.cbo_CompanyStatement.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cbo_CompanyStatement.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_CompanyStatement.Location = New System.Drawing.Point(142, 14)
        Me.cbo_CompanyStatement.Name = "cbo_CompanyStatement"
        Me.cbo_CompanyStatement.Size = New System.Drawing.Size(410, 20)
        Me.cbo_CompanyStatement.TabIndex = 5
        Me.cbo_CompanyStatement.UseThemes = False
        '
        'lblPSCStatement
        '
        Me.lblPSCStatement.AutoSize = True
        Me.lblPSCStatement.Location = New System.Drawing.Point(17, 17)
        Me.lblPSCStatement.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPSCStatement.Name = "lblPSCStatement"
        Me.lblPSCStatement.Size = New System.Drawing.Size(50, 13)
        Me.lblPSCStatement.TabIndex = 4
        Me.lblPSCStatement.Text = "No PSCs"
        '
        'GrdShareType
        '
        Me.GrdShareType.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdShareType.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GrdShareType.ColumnAutoResize = True
        GrdShareType_DesignTimeLayout.LayoutString = resources.GetString("GrdShareType_DesignTimeLayout.LayoutString")
        Me.GrdShareType.DesignTimeLayout = GrdShareType_DesignTimeLayout
        Me.GrdShareType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdShareType.ExpandableGroups = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GrdShareType.GroupTotals = Janus.Windows.GridEX.GroupTotals.Auto
        Me.GrdShareType.ImageList = Me.imgStatus
        Me.GrdShareType.Location = New System.Drawing.Point(0, 42)
        Me.GrdShareType.Name = "GrdShareType"
        Me.GrdShareType.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.GrdShareType.Size = New System.Drawing.Size(854, 371)
        Me.GrdShareType.TabIndex = 20
        '
        'lblShareTypesWarn
        '
        Me.lblShareTypesWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblShareTypesWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShareTypesWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShareTypesWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblShareTypesWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblShareTypesWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblShareTypesWarn.Name = "lblShareTypesWarn"
        Me.lblShareTypesWarn.Size = New System.Drawing.Size(854, 42)
        Me.lblShareTypesWarn.TabIndex = 19
        Me.lblShareTypesWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShareTypesWarn.Visible = False
        '
        'GrdShareHolders
        '
        Me.GrdShareHolders.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdShareHolders.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        GrdShareHolders_DesignTimeLayout.LayoutString = resources.GetString("GrdShareHolders_DesignTimeLayout.LayoutString")
        Me.GrdShareHolders.DesignTimeLayout = GrdShareHolders_DesignTimeLayout
        Me.GrdShareHolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdShareHolders.GroupByBoxVisible = False
        Me.GrdShareHolders.ImageList = Me.imgStatus
        Me.GrdShareHolders.Location = New System.Drawing.Point(0, 42)
        Me.GrdShareHolders.Name = "GrdShareHolders"
        Me.GrdShareHolders.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.GrdShareHolders.Size = New System.Drawing.Size(854, 368)
        Me.GrdShareHolders.TabIndex = 2
        '
        'lblShareHoldersWarn
        '
        Me.lblShareHoldersWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblShareHoldersWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShareHoldersWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShareHoldersWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblShareHoldersWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblShareHoldersWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblShareHoldersWarn.Margin = New System.Windows.Forms.Padding(0)
        Me.lblShareHoldersWarn.Name = "lblShareHoldersWarn"
        Me.lblShareHoldersWarn.Size = New System.Drawing.Size(854, 42)
        Me.lblShareHoldersWarn.TabIndex = 11
        Me.lblShareHoldersWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShareHoldersWarn.Visible = False
        '
        'grd_JobsAndServices
        '
        Me.grd_JobsAndServices.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_JobsAndServices.CellToolTip = Janus.Windows.GridEX.CellToolTip.NoToolTip
        Me.grd_JobsAndServices.ColumnAutoResize = True
        grd_JobsAndServices_DesignTimeLayout.LayoutString = resources.GetString("grd_JobsAndServices_DesignTimeLayout.LayoutString")
        Me.grd_JobsAndServices.DesignTimeLayout = grd_JobsAndServices_DesignTimeLayout
        Me.grd_JobsAndServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_JobsAndServices.GroupByBoxVisible = False
        Me.grd_JobsAndServices.HideSelection = Janus.Windows.GridEX.HideSelection.[False]
        Me.grd_JobsAndServices.Hierarchical = True
        Me.grd_JobsAndServices.ImageList = Me.imgStatus
        Me.grd_JobsAndServices.KeepRowSettings = True
        Me.grd_JobsAndServices.Location = New System.Drawing.Point(0, 42)
        Me.grd_JobsAndServices.Name = "grd_JobsAndServices"
        Me.grd_JobsAndServices.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.grd_JobsAndServices.Size = New System.Drawing.Size(830, 371)
        Me.grd_JobsAndServices.TabIndex = 11
        '
        'lblServicesWarn
        '
        Me.lblServicesWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblServicesWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblServicesWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblServicesWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServicesWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblServicesWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblServicesWarn.Name = "lblServicesWarn"
        Me.lblServicesWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblServicesWarn.TabIndex = 10
        Me.lblServicesWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblServicesWarn.Visible = False
        '
        'GrdOfficers
        '
        Me.GrdOfficers.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdOfficers.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        GrdOfficers_DesignTimeLayout.LayoutString = resources.GetString("GrdOfficers_DesignTimeLayout.LayoutString")
        Me.GrdOfficers.DesignTimeLayout = GrdOfficers_DesignTimeLayout
        Me.GrdOfficers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdOfficers.GroupByBoxVisible = False
        Me.GrdOfficers.ImageList = Me.imgStatus
        Me.GrdOfficers.Location = New System.Drawing.Point(0, 42)
        Me.GrdOfficers.Name = "GrdOfficers"
        Me.GrdOfficers.Size = New System.Drawing.Size(830, 371)
        Me.GrdOfficers.TabIndex = 3
        '
        'lblOfficersWarn
        '
        Me.lblOfficersWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblOfficersWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOfficersWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOfficersWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblOfficersWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblOfficersWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblOfficersWarn.Name = "lblOfficersWarn"
        Me.lblOfficersWarn.Size = New System.Drawing.Size(830, 42)
        Me.lblOfficersWarn.TabIndex = 20
        Me.lblOfficersWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOfficersWarn.Visible = False
        '
        'lblAccountsOfficeChangeDateFiled
        '
        Me.lblAccountsOfficeChangeDateFiled.AutoSize = True
        Me.lblAccountsOfficeChangeDateFiled.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountsOfficeChangeDateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAccountsOfficeChangeDateFiled.Location = New System.Drawing.Point(514, 162)
        Me.lblAccountsOfficeChangeDateFiled.MaximumSize = New System.Drawing.Size(150, 25)
        Me.lblAccountsOfficeChangeDateFiled.MinimumSize = New System.Drawing.Size(150, 25)
        Me.lblAccountsOfficeChangeDateFiled.Name = "lblAccountsOfficeChangeDateFiled"
        Me.lblAccountsOfficeChangeDateFiled.Size = New System.Drawing.Size(150, 25)
        Me.lblAccountsOfficeChangeDateFiled.TabIndex = 5
        '
        'lblRegOfficeAddressChangeDateFiled
        '
        Me.lblRegOfficeAddressChangeDateFiled.AutoSize = True
        Me.lblRegOfficeAddressChangeDateFiled.BackColor = System.Drawing.Color.Transparent
        Me.lblRegOfficeAddressChangeDateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRegOfficeAddressChangeDateFiled.Location = New System.Drawing.Point(514, 116)
        Me.lblRegOfficeAddressChangeDateFiled.MaximumSize = New System.Drawing.Size(150, 25)
        Me.lblRegOfficeAddressChangeDateFiled.MinimumSize = New System.Drawing.Size(150, 25)
        Me.lblRegOfficeAddressChangeDateFiled.Name = "lblRegOfficeAddressChangeDateFiled"
        Me.lblRegOfficeAddressChangeDateFiled.Size = New System.Drawing.Size(150, 25)
        Me.lblRegOfficeAddressChangeDateFiled.TabIndex = 4
        '
        'lblCompanyNameDateFiled
        '
        Me.lblCompanyNameDateFiled.AutoSize = True
        Me.lblCompanyNameDateFiled.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyNameDateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCompanyNameDateFiled.Location = New System.Drawing.Point(514, 69)
        Me.lblCompanyNameDateFiled.MaximumSize = New System.Drawing.Size(150, 25)
        Me.lblCompanyNameDateFiled.MinimumSize = New System.Drawing.Size(150, 25)
        Me.lblCompanyNameDateFiled.Name = "lblCompanyNameDateFiled"
        Me.lblCompanyNameDateFiled.Size = New System.Drawing.Size(150, 25)
        Me.lblCompanyNameDateFiled.TabIndex = 3
        '
        'tb_AnnualReturnDateChangeDateFiled
        '
        Me.tb_AnnualReturnDateChangeDateFiled.BackColor = System.Drawing.SystemColors.Control
        Me.tb_AnnualReturnDateChangeDateFiled.Location = New System.Drawing.Point(525, 337)
        Me.tb_AnnualReturnDateChangeDateFiled.Name = "tb_AnnualReturnDateChangeDateFiled"
        Me.tb_AnnualReturnDateChangeDateFiled.Size = New System.Drawing.Size(211, 20)
        Me.tb_AnnualReturnDateChangeDateFiled.TabIndex = 9
        Me.tb_AnnualReturnDateChangeDateFiled.Visible = False
        '
        'tb_AccountsReferenceChangeDateFiled
        '
        Me.tb_AccountsReferenceChangeDateFiled.BackColor = System.Drawing.SystemColors.Control
        Me.tb_AccountsReferenceChangeDateFiled.Location = New System.Drawing.Point(525, 310)
        Me.tb_AccountsReferenceChangeDateFiled.Name = "tb_AccountsReferenceChangeDateFiled"
        Me.tb_AccountsReferenceChangeDateFiled.Size = New System.Drawing.Size(209, 20)
        Me.tb_AccountsReferenceChangeDateFiled.TabIndex = 8
        Me.tb_AccountsReferenceChangeDateFiled.Visible = False
        '
        'cb_AnnualReturnDateChangeFiled
        '
        Me.cb_AnnualReturnDateChangeFiled.BackColor = System.Drawing.Color.Transparent
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
