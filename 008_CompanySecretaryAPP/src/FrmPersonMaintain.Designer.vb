Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonMaintain))
        Me.tb_Forenames = New System.Windows.Forms.TextBox
        Me.lb_RequiredFileds = New System.Windows.Forms.Label
        Me.tb_Surname = New System.Windows.Forms.TextBox
        Me.lb_Forenames = New System.Windows.Forms.Label
        Me.lb_Surname = New System.Windows.Forms.Label
        Me.lb_TitlePerson = New System.Windows.Forms.Label
        Me.tb_Reference = New System.Windows.Forms.TextBox
        Me.lb_Reference = New System.Windows.Forms.Label
        Me.bt_PrevName = New System.Windows.Forms.Button
        Me.UiLinks = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPerson = New Janus.Windows.UI.Tab.UITabPage
        Me.cb_VisibleToClientManager = New System.Windows.Forms.CheckBox
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab
        Me.tp_Address1 = New Janus.Windows.UI.Tab.UITabPage
        Me.tb_Mobile = New System.Windows.Forms.TextBox
        Me.lb_AddressType = New System.Windows.Forms.Label
        Me.tb_ContactName = New System.Windows.Forms.TextBox
        Me.tb_Premise = New System.Windows.Forms.TextBox
        Me.tb_Salutation = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.tb_ContactTelephone = New System.Windows.Forms.TextBox
        Me.tb_Street = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.lb_Postcode = New System.Windows.Forms.Label
        Me.tb_ContactFax = New System.Windows.Forms.TextBox
        Me.lb_Town = New System.Windows.Forms.Label
        Me.MCountryCombo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.tb_Town = New System.Windows.Forms.TextBox
        Me.lb_CountryOfResidence = New System.Windows.Forms.Label
        Me.tb_EmailAddress = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.lb_County = New System.Windows.Forms.Label
        Me.tb_Postcode = New System.Windows.Forms.TextBox
        Me.tb_County = New System.Windows.Forms.TextBox
        Me.lb_ResidentialAddress = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.tp_Address2 = New Janus.Windows.UI.Tab.UITabPage
        Me.tb_Mobile2 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.tb_ContactName2 = New System.Windows.Forms.TextBox
        Me.tb_Premise2 = New System.Windows.Forms.TextBox
        Me.tb_Salutation2 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.tb_ContactTelephone2 = New System.Windows.Forms.TextBox
        Me.tb_Street2 = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.tb_ContactFax2 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.MCountryCombo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.tb_Town2 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.tb_EmailAddress2 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.tb_Postcode2 = New System.Windows.Forms.TextBox
        Me.tb_County2 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.tp_Address3 = New Janus.Windows.UI.Tab.UITabPage
        Me.Label27 = New System.Windows.Forms.Label
        Me.tb_Mobile3 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.tb_ContactName3 = New System.Windows.Forms.TextBox
        Me.tb_Premise3 = New System.Windows.Forms.TextBox
        Me.tb_Salutation3 = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.tb_ContactTelephone3 = New System.Windows.Forms.TextBox
        Me.tb_Street3 = New System.Windows.Forms.TextBox
        Me.tb_ContactFax3 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.MCountryCombo3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.tb_Town3 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.tb_EmailAddress3 = New System.Windows.Forms.TextBox
        Me.tb_Postcode3 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.tb_County3 = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.UiPractice = New Janus.Windows.UI.Tab.UITab
        Me.tp_Detail = New Janus.Windows.UI.Tab.UITabPage
        Me.pnlBoth = New System.Windows.Forms.Panel
        Me.lblPAYERef = New System.Windows.Forms.Label
        Me.tb_AccountsOfficeRef = New System.Windows.Forms.TextBox
        Me.lblAccOffRef = New System.Windows.Forms.Label
        Me.lblPAYEDist = New System.Windows.Forms.Label
        Me.lblTaxDistrict = New System.Windows.Forms.Label
        Me.tb_PAYEDistrict = New System.Windows.Forms.TextBox
        Me.tb_PAYERef = New System.Windows.Forms.TextBox
        Me.tb_TaxDistrict = New System.Windows.Forms.TextBox
        Me.lblUTR = New System.Windows.Forms.Label
        Me.tb_UTR = New System.Windows.Forms.TextBox
        Me.PnlOfficer = New System.Windows.Forms.Panel
        Me.tb_DefaultOfficerForename = New System.Windows.Forms.TextBox
        Me.lb_OfficerForename = New System.Windows.Forms.Label
        Me.tb_DefaultOfficerSurname = New System.Windows.Forms.TextBox
        Me.lb_OfficerSurname = New System.Windows.Forms.Label
        Me.pnlCorpBoth = New System.Windows.Forms.Panel
        Me.PnlAuth = New System.Windows.Forms.Panel
        Me.Label38 = New System.Windows.Forms.Label
        Me.lb_Auth3 = New System.Windows.Forms.Label
        Me.lb_Auth2 = New System.Windows.Forms.Label
        Me.lb_Auth1 = New System.Windows.Forms.Label
        Me.tb_Auth3 = New System.Windows.Forms.TextBox
        Me.dd_Auth3 = New System.Windows.Forms.ComboBox
        Me.tb_Auth2 = New System.Windows.Forms.TextBox
        Me.dd_Auth2 = New System.Windows.Forms.ComboBox
        Me.tb_Auth1 = New System.Windows.Forms.TextBox
        Me.dd_Auth1 = New System.Windows.Forms.ComboBox
        Me.lblYearEnd = New System.Windows.Forms.Label
        Me.lblVatNo = New System.Windows.Forms.Label
        Me.tb_VATNo = New System.Windows.Forms.TextBox
        Me.tb_Started = New System.Windows.Forms.MaskedTextBox
        Me.lnkStarted = New System.Windows.Forms.LinkLabel
        Me.tb_YearEnd = New System.Windows.Forms.MaskedTextBox
        Me.lblCeased = New System.Windows.Forms.Label
        Me.lblStarted = New System.Windows.Forms.Label
        Me.lnkCeased = New System.Windows.Forms.LinkLabel
        Me.tb_Ceased = New System.Windows.Forms.MaskedTextBox
        Me.pnlCharity = New System.Windows.Forms.Panel
        Me.lblCountryOfLegislation = New System.Windows.Forms.Label
        Me.cboCountryOfLegislation = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lblCharityRegNo = New System.Windows.Forms.Label
        Me.tb_CharityRegno = New System.Windows.Forms.TextBox
        Me.PnlCorp = New System.Windows.Forms.Panel
        Me.lb_RegistrationNo = New System.Windows.Forms.Label
        Me.tb_RegistrationNo = New System.Windows.Forms.TextBox
        Me.lblCAC = New System.Windows.Forms.Label
        Me.dd_CompanyType = New System.Windows.Forms.ComboBox
        Me.lb_GoverningLaw = New System.Windows.Forms.Label
        Me.lb_LegalForm = New System.Windows.Forms.Label
        Me.lb_PlaceOfRegistration = New System.Windows.Forms.Label
        Me.cb_WithinTheEEA = New System.Windows.Forms.CheckBox
        Me.tb_PlaceOfRegistration = New System.Windows.Forms.TextBox
        Me.tb_GoverningLaw = New System.Windows.Forms.TextBox
        Me.tb_LegalForm = New System.Windows.Forms.TextBox
        Me.tb_CAC = New System.Windows.Forms.TextBox
        Me.pnlIndividual = New System.Windows.Forms.Panel
        Me.tb_Nationality = New System.Windows.Forms.TextBox
        Me.cbo_Nationality = New Janus.Windows.EditControls.UIComboBox
        Me.lb_DefaultOccupation = New System.Windows.Forms.Label
        Me.lb_Dob = New System.Windows.Forms.Label
        Me.tb_EmployerRef = New System.Windows.Forms.TextBox
        Me.cboSex = New System.Windows.Forms.ComboBox
        Me.chkDeceased = New Janus.Windows.EditControls.UICheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.tb_DefaultOccupation = New System.Windows.Forms.TextBox
        Me.tb_NINO = New System.Windows.Forms.TextBox
        Me.tb_DeceasedDate = New System.Windows.Forms.MaskedTextBox
        Me.tb_Dob = New System.Windows.Forms.MaskedTextBox
        Me.lb_Nationality = New System.Windows.Forms.Label
        Me.lnk_Dod = New System.Windows.Forms.LinkLabel
        Me.lnk_Dob = New System.Windows.Forms.LinkLabel
        Me.lb_NINO = New System.Windows.Forms.Label
        Me.tp_Practice = New Janus.Windows.UI.Tab.UITabPage
        Me.btn_ResetOpenspaceClient = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cbo_CommPreference = New Janus.Windows.EditControls.UIComboBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.btn_SelectOpenSpaceClient = New System.Windows.Forms.Button
        Me.cb_ConsentGiven = New Janus.Windows.EditControls.UICheckBox
        Me.lbl_OSUsername = New System.Windows.Forms.Label
        Me.lbl_OS = New System.Windows.Forms.Label
        Me.tb_OSUsername = New System.Windows.Forms.TextBox
        Me.mccAssignedTo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label32 = New System.Windows.Forms.Label
        Me.tb_Info = New System.Windows.Forms.TextBox
        Me.LinkWebSite = New System.Windows.Forms.LinkLabel
        Me.tb_Website = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.cmdLocked = New Janus.Windows.EditControls.UIButton
        Me.cboUType = New Janus.Windows.EditControls.UIComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cboStatus = New Janus.Windows.EditControls.UIComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.UiTabDistGroups = New Janus.Windows.UI.Tab.UITabPage
        Me.grdGroupsAndSubGroups = New Janus.Windows.GridEX.GridEX
        Me.cboEntityType = New Janus.Windows.EditControls.UIComboBox
        Me.lb_CompanyType = New System.Windows.Forms.Label
        Me.PnlShareholder = New System.Windows.Forms.Panel
        Me.MTitle = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lblgender = New System.Windows.Forms.Label
        Me.cboGender = New Janus.Windows.EditControls.UIComboBox
        Me.tb_BusinessName = New System.Windows.Forms.TextBox
        Me.lbl_BusinessName = New System.Windows.Forms.Label
        Me.UiTabOfficer = New Janus.Windows.UI.Tab.UITabPage
        Me.cb_ConsentToAct = New Janus.Windows.EditControls.UICheckBox
        Me.cbo_CharityOfficerType = New Janus.Windows.EditControls.UIComboBox
        Me.lblCharityOfficerType = New System.Windows.Forms.Label
        Me.bt_PreviousName = New Janus.Windows.EditControls.UIButton
        Me.PnlOfficerNames = New System.Windows.Forms.Panel
        Me.tb_officerforname = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.tb_officersurname = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.PnlOcc = New System.Windows.Forms.Panel
        Me.lb_OfficerOccupation = New System.Windows.Forms.Label
        Me.tb_OfficerOccupation = New System.Windows.Forms.TextBox
        Me.gp_Auth = New System.Windows.Forms.GroupBox
        Me.tb_OfficerAuth3 = New System.Windows.Forms.TextBox
        Me.dd_OfficerAuth3 = New System.Windows.Forms.ComboBox
        Me.tb_OfficerAuth2 = New System.Windows.Forms.TextBox
        Me.dd_OfficerAuth2 = New System.Windows.Forms.ComboBox
        Me.tb_OfficerAuth1 = New System.Windows.Forms.TextBox
        Me.lb_OfficerAuth3 = New System.Windows.Forms.Label
        Me.dd_OfficerAuth1 = New System.Windows.Forms.ComboBox
        Me.lb_OfficerAuth2 = New System.Windows.Forms.Label
        Me.lb_OfficerAuth1 = New System.Windows.Forms.Label
        Me.gp_MoveAddress = New System.Windows.Forms.GroupBox
        Me.bt_CopyToResAddress = New System.Windows.Forms.Button
        Me.cdateLeft = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cDateAppointed = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cb_UseDefaultAuth = New System.Windows.Forms.CheckBox
        Me.lb_DateLeft = New System.Windows.Forms.Label
        Me.lb_DateAppointed = New System.Windows.Forms.Label
        Me.gp_ServiceAddress = New System.Windows.Forms.GroupBox
        Me.rb_OtherAddress = New System.Windows.Forms.RadioButton
        Me.rb_RegisteredOfficeAddress = New System.Windows.Forms.RadioButton
        Me.rb_ResidentailAddress = New System.Windows.Forms.RadioButton
        Me.gp_OfficerType = New System.Windows.Forms.GroupBox
        Me.rb_Is_Secretary = New System.Windows.Forms.RadioButton
        Me.rb_Is_Director = New System.Windows.Forms.RadioButton
        Me.cb_DesignatedMember = New System.Windows.Forms.CheckBox
        Me.tb_CH_MemberRefNo = New System.Windows.Forms.TextBox
        Me.lb_CH_MemberRefNo = New System.Windows.Forms.Label
        Me.PnlServiceAddress = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.MServiceCountry = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label21 = New System.Windows.Forms.Label
        Me.tb_ServicePostcode = New System.Windows.Forms.TextBox
        Me.tb_ServiceCounty = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.tb_ServiceAdd2 = New System.Windows.Forms.TextBox
        Me.lb_OfficerServiceAddress = New System.Windows.Forms.Label
        Me.tb_ServiceTown = New System.Windows.Forms.TextBox
        Me.tb_ServiceAdd1 = New System.Windows.Forms.TextBox
        Me.tp_PSC = New Janus.Windows.UI.Tab.UITabPage
        Me.pnlPSCConditions = New System.Windows.Forms.Panel
        Me.gb_Restrictions = New Janus.Windows.EditControls.UIGroupBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.cbo_WithdrawalReason = New Janus.Windows.EditControls.UIComboBox
        Me.gb_Conditions = New Janus.Windows.EditControls.UIGroupBox
        Me.lblConditionHeader1 = New System.Windows.Forms.Label
        Me.lblConditionHeader2 = New System.Windows.Forms.Label
        Me.lblConditions = New System.Windows.Forms.Label
        Me.cb_Condition4 = New System.Windows.Forms.CheckBox
        Me.cbo_Condition1 = New Janus.Windows.EditControls.UIComboBox
        Me.cb_Condition3 = New System.Windows.Forms.CheckBox
        Me.cbo_Condition2 = New Janus.Windows.EditControls.UIComboBox
        Me.cc_ConditionsFrom = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cbo_PSCStatus = New Janus.Windows.EditControls.UIComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.PnlServiceAddressPSC = New System.Windows.Forms.Panel
        Me.Label65 = New System.Windows.Forms.Label
        Me.MServiceCountryPSC = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label66 = New System.Windows.Forms.Label
        Me.tb_ServicePostcodePSC = New System.Windows.Forms.TextBox
        Me.tb_ServiceCountyPSC = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.tb_ServiceAdd2PSC = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.tb_ServiceTownPSC = New System.Windows.Forms.TextBox
        Me.tb_ServiceAdd1PSC = New System.Windows.Forms.TextBox
        Me.gp_ServiceAddressPSC = New System.Windows.Forms.GroupBox
        Me.rb_RegisteredOfficeAddressPSC = New System.Windows.Forms.RadioButton
        Me.rb_ResidentialAddressPSC = New System.Windows.Forms.RadioButton
        Me.cc_PSCTo = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cc_PSCFrom = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.cbo_TrustOrFirm = New Janus.Windows.EditControls.UIComboBox
        Me.lbl_TrustOrFirm = New System.Windows.Forms.Label
        Me.cb_PSCFor = New System.Windows.Forms.CheckBox
        Me.UiTabShare = New Janus.Windows.UI.Tab.UITabPage
        Me.GrdAllocated = New Janus.Windows.GridEX.GridEX
        Me.lblSharesWarn = New System.Windows.Forms.Label
        Me.UiAllRoles = New Janus.Windows.UI.Tab.UITabPage
        Me.GrdAllRoles = New Janus.Windows.GridEX.GridEX
        Me.lblAllRolesWarn = New System.Windows.Forms.Label
        Me.UiStatus = New Janus.Windows.UI.Tab.UITabPage
        Me.UiCHData = New Janus.Windows.UI.Tab.UITab
        Me.tp_CHOfficer = New Janus.Windows.UI.Tab.UITabPage
        Me.PnlOfficerChanges = New System.Windows.Forms.Panel
        Me.tb_LLPMemberStatCorp_DateFiled = New System.Windows.Forms.TextBox
        Me.cb_LLPMemberStatCorp_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_LLPMemberStatCorp_Filed = New System.Windows.Forms.CheckBox
        Me.tb_Resigned_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_Appointed_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_Occupation_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_ServiceAddress_DateFiled = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cb_Occupation_DataChanged = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cb_ServiceAddress_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_ServiceAddress_Filed = New System.Windows.Forms.CheckBox
        Me.cb_Occupation_Filed = New System.Windows.Forms.CheckBox
        Me.cb_Appointed_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_Resigned_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_Resigned_Filed = New System.Windows.Forms.CheckBox
        Me.cb_Appointed_Filed = New System.Windows.Forms.CheckBox
        Me.pnlIndChanges = New System.Windows.Forms.Panel
        Me.tb_LLPMemberStat_DateFiled = New System.Windows.Forms.TextBox
        Me.PnlCorpChanges = New System.Windows.Forms.Panel
        Me.tb_GovLaw_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_LegalForm_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_PlaceOfReg_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_RegOffice_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_RegNo_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_CorpName_DateFiled = New System.Windows.Forms.TextBox
        Me.cb_GovLaw_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_LegalForm_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_PlaceOfReg_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_RegOffice_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_RegNo_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_CorpName_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_CorpName_Filed = New System.Windows.Forms.CheckBox
        Me.cb_PlaceOfReg_Filed = New System.Windows.Forms.CheckBox
        Me.cb_RegNo_Filed = New System.Windows.Forms.CheckBox
        Me.cb_RegOffice_Filed = New System.Windows.Forms.CheckBox
        Me.cb_GovLaw_Filed = New System.Windows.Forms.CheckBox
        Me.cb_LegalForm_Filed = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tb_CountryOfRes_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_ResAddress_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_Nationality_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_Name_DateFiled = New System.Windows.Forms.TextBox
        Me.cb_LLPMemberStat_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_CountryOfRes_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_ResAddress_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_Nationality_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_Name_DataChanged = New System.Windows.Forms.CheckBox
        Me.cb_Name_Filed = New System.Windows.Forms.CheckBox
        Me.cb_ResAddress_Filed = New System.Windows.Forms.CheckBox
        Me.cb_Nationality_Filed = New System.Windows.Forms.CheckBox
        Me.cb_LLPMemberStat_Filed = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cb_CountryOfRes_Filed = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tp_CHPSC = New Janus.Windows.UI.Tab.UITabPage
        Me.pnlPSCChanges = New System.Windows.Forms.Panel
        Me.tb_PSCEvent_datefiled = New System.Windows.Forms.TextBox
        Me.cb_PSCEvent_Filed = New System.Windows.Forms.CheckBox
        Me.cb_PSCEvent_DataChanged = New System.Windows.Forms.CheckBox
        Me.tb_Resigned_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_Appointed_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_Nature_DateFiled = New System.Windows.Forms.TextBox
        Me.tb_ServiceAddress_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.cb_Nature_DataChanged = New System.Windows.Forms.CheckBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.cb_ServiceAddress_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_ServiceAddress_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_Nature_Filed = New System.Windows.Forms.CheckBox
        Me.cb_Appointed_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_Resigned_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_Resigned_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_Appointed_FiledPSC = New System.Windows.Forms.CheckBox
        Me.PnlCorpChangesPSC = New System.Windows.Forms.Panel
        Me.tb_GovLaw_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_LegalForm_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_PlaceOfReg_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_RegOffice_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_RegNo_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_CorpName_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.cb_GovLaw_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_LegalForm_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_PlaceOfReg_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_RegOffice_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_RegNo_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_CorpName_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_CorpName_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_PlaceOfReg_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_RegNo_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_RegOffice_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_GovLaw_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_LegalForm_FiledPSC = New System.Windows.Forms.CheckBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.pnlIndChangesPSC = New System.Windows.Forms.Panel
        Me.tb_CountryOfRes_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_ResAddress_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_Nationality_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.tb_Name_DateFiledPSC = New System.Windows.Forms.TextBox
        Me.cb_CountryOfRes_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_ResAddress_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_Nationality_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_Name_DataChangedPSC = New System.Windows.Forms.CheckBox
        Me.cb_Name_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_ResAddress_FiledPSC = New System.Windows.Forms.CheckBox
        Me.cb_Nationality_FiledPSC = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.cb_CountryOfRes_FiledPSC = New System.Windows.Forms.CheckBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.UiServices = New Janus.Windows.UI.Tab.UITabPage
        Me.grd_JobsAndServices = New Janus.Windows.GridEX.GridEX
        Me.lblServicesWarn = New System.Windows.Forms.Label
        Me.UiComms = New Janus.Windows.UI.Tab.UITabPage
        Me.grd_Comms = New Janus.Windows.GridEX.GridEX
        Me.lblCommunicationsWarn = New System.Windows.Forms.Label
        Me.tp_PartnershipMembers = New Janus.Windows.UI.Tab.UITabPage
        Me.grd_PartnershipMembers = New Janus.Windows.GridEX.GridEX
        Me.lblPartnersWarn = New System.Windows.Forms.Label
        Me.UiLink = New Janus.Windows.UI.Tab.UITabPage
        Me.grd_Links = New Janus.Windows.GridEX.GridEX
        Me.lblLinksWarn = New System.Windows.Forms.Label
        Me.UiDocuments = New Janus.Windows.UI.Tab.UITabPage
        Me.GrdDocuments = New Janus.Windows.GridEX.GridEX
        Me.lblDocumentsWarn = New System.Windows.Forms.Label
        Me.cb_Add_JSHNames = New Janus.Windows.EditControls.UICheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChangeAction = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OnlineMandatory = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.ribSBPerson = New Janus.Windows.Ribbon.RibbonStatusBar
        Me.pnlStatus = New Janus.Windows.Ribbon.StatusBarPanel
        Me.rib_Person = New Janus.Windows.Ribbon.Ribbon
        Me.ilRibbon = New System.Windows.Forms.ImageList(Me.components)
        Me.rbt_Main = New Janus.Windows.Ribbon.RibbonTab
        Me.rgrp_Move = New Janus.Windows.Ribbon.RibbonGroup
        Me.btn_Back = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Next = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Edit = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_DD_Add = New Janus.Windows.Ribbon.DropDownCommand
        Me.rbtn_Add = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Edit = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Delete = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Extra = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_AllAddresses = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Shares = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_PrintShares = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_JointShares = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_AdditionalTypes = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_AddTPSC = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_ReappPSC = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_R64_8 = New Janus.Windows.Ribbon.RibbonGroup
        Me.ddc_R64_8 = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8SA = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SA_Authorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SA_ReAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SA_Activate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SA_DeActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_SA_Status = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8PAYE = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEReAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEDeActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PAYEStatus = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_64_8CIS = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISReAuthorise = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISDeActivate = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_CISStatus = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_ViewAllSubmissions = New Janus.Windows.Ribbon.DropDownCommand
        Me.ddc_PrintForm = New Janus.Windows.Ribbon.DropDownCommand
        Me.rgrp_Openspace = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_Openspace = New Janus.Windows.Ribbon.ButtonCommand
        Me.rGrp_Reports = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_ClientReports = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_Control = New Janus.Windows.Ribbon.RibbonGroup
        Me.BtArchive = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_Save = New Janus.Windows.Ribbon.ButtonCommand
        Me.btn_Close = New Janus.Windows.Ribbon.ButtonCommand
        Me.rtab_MainComms = New Janus.Windows.Ribbon.RibbonTab
        Me.rgrp_CMove = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_CBack = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CNext = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_CEdit = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_CAdd = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CEdit = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CDelete = New Janus.Windows.Ribbon.ButtonCommand
        Me.rgrp_CControl = New Janus.Windows.Ribbon.RibbonGroup
        Me.rbtn_CArchive = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CSave = New Janus.Windows.Ribbon.ButtonCommand
        Me.rbtn_CClose = New Janus.Windows.Ribbon.ButtonCommand
        Me.ribTab_Reports = New Janus.Windows.Ribbon.RibbonTab
        Me.bw_SetGrids = New System.ComponentModel.BackgroundWorker
        Me.jst_PSCCon = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pnlDownload = New Janus.Windows.UI.Dock.UIPanel
        Me.pnlDownloadContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btn_Update = New Janus.Windows.EditControls.UIButton
        Me.grdOfficerDownloadDiffs = New Janus.Windows.GridEX.GridEX
        Me.ep_Warn = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.UiLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiLinks.SuspendLayout()
        Me.UiTabPerson.SuspendLayout()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.tp_Address1.SuspendLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Address2.SuspendLayout()
        CType(Me.MCountryCombo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Address3.SuspendLayout()
        CType(Me.MCountryCombo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPractice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiPractice.SuspendLayout()
        Me.tp_Detail.SuspendLayout()
        Me.pnlBoth.SuspendLayout()
        Me.PnlOfficer.SuspendLayout()
        Me.pnlCorpBoth.SuspendLayout()
        Me.PnlAuth.SuspendLayout()
        Me.pnlCharity.SuspendLayout()
        CType(Me.cboCountryOfLegislation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlCorp.SuspendLayout()
        Me.pnlIndividual.SuspendLayout()
        Me.tp_Practice.SuspendLayout()
        CType(Me.mccAssignedTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabDistGroups.SuspendLayout()
        CType(Me.grdGroupsAndSubGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabOfficer.SuspendLayout()
        Me.PnlOfficerNames.SuspendLayout()
        Me.PnlOcc.SuspendLayout()
        Me.gp_Auth.SuspendLayout()
        Me.gp_MoveAddress.SuspendLayout()
        Me.gp_ServiceAddress.SuspendLayout()
        Me.gp_OfficerType.SuspendLayout()
        Me.PnlServiceAddress.SuspendLayout()
        CType(Me.MServiceCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_PSC.SuspendLayout()
        Me.pnlPSCConditions.SuspendLayout()
        CType(Me.gb_Restrictions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_Restrictions.SuspendLayout()
        CType(Me.gb_Conditions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_Conditions.SuspendLayout()
        Me.PnlServiceAddressPSC.SuspendLayout()
        CType(Me.MServiceCountryPSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_ServiceAddressPSC.SuspendLayout()
        Me.UiTabShare.SuspendLayout()
        CType(Me.GrdAllocated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiAllRoles.SuspendLayout()
        CType(Me.GrdAllRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiStatus.SuspendLayout()
        CType(Me.UiCHData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiCHData.SuspendLayout()
        Me.tp_CHOfficer.SuspendLayout()
        Me.PnlOfficerChanges.SuspendLayout()
        Me.pnlIndChanges.SuspendLayout()
        Me.PnlCorpChanges.SuspendLayout()
        Me.tp_CHPSC.SuspendLayout()
        Me.pnlPSCChanges.SuspendLayout()
        Me.PnlCorpChangesPSC.SuspendLayout()
        Me.pnlIndChangesPSC.SuspendLayout()
        Me.UiServices.SuspendLayout()
        CType(Me.grd_JobsAndServices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiComms.SuspendLayout()
        CType(Me.grd_Comms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_PartnershipMembers.SuspendLayout()
        CType(Me.grd_PartnershipMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiLink.SuspendLayout()
        CType(Me.grd_Links, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiDocuments.SuspendLayout()
        CType(Me.GrdDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChangeAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OnlineMandatory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rib_Person, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDownload.SuspendLayout()
        Me.pnlDownloadContainer.SuspendLayout()
        CType(Me.grdOfficerDownloadDiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ep_Warn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tb_Forenames
        '
        Me.tb_Forenames.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Forenames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Forenames.Location = New System.Drawing.Point(125, 58)
        Me.tb_Forenames.Name = "tb_Forenames"
        Me.tb_Forenames.Size = New System.Drawing.Size(150, 20)
        Me.tb_Forenames.TabIndex = 2
        '
        'lb_RequiredFileds
        '
        Me.lb_RequiredFileds.AutoSize = True
        Me.lb_RequiredFileds.BackColor = System.Drawing.Color.Transparent
        Me.lb_RequiredFileds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_RequiredFileds.Location = New System.Drawing.Point(19, 8)
        Me.lb_RequiredFileds.Name = "lb_RequiredFileds"
        Me.lb_RequiredFileds.Size = New System.Drawing.Size(119, 15)
        Me.lb_RequiredFileds.TabIndex = 9
        Me.lb_RequiredFileds.Text = "* Required Fields"
        '
        'tb_Surname
        '
        Me.tb_Surname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Surname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Surname.Location = New System.Drawing.Point(387, 58)
        Me.tb_Surname.Name = "tb_Surname"
        Me.tb_Surname.Size = New System.Drawing.Size(150, 20)
        Me.tb_Surname.TabIndex = 3
        '
        'lb_Forenames
        '
        Me.lb_Forenames.AutoSize = True
        Me.lb_Forenames.BackColor = System.Drawing.Color.Transparent
        Me.lb_Forenames.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Forenames.Location = New System.Drawing.Point(19, 61)
        Me.lb_Forenames.Name = "lb_Forenames"
        Me.lb_Forenames.Size = New System.Drawing.Size(78, 15)
        Me.lb_Forenames.TabIndex = 16
        Me.lb_Forenames.Text = "Forenames *"
        '
        'lb_Surname
        '
        Me.lb_Surname.AutoSize = True
        Me.lb_Surname.BackColor = System.Drawing.Color.Transparent
        Me.lb_Surname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Surname.Location = New System.Drawing.Point(310, 61)
        Me.lb_Surname.Name = "lb_Surname"
        Me.lb_Surname.Size = New System.Drawing.Size(66, 15)
        Me.lb_Surname.TabIndex = 13
        Me.lb_Surname.Text = "Surname *"
        '
        'lb_TitlePerson
        '
        Me.lb_TitlePerson.AutoSize = True
        Me.lb_TitlePerson.BackColor = System.Drawing.Color.Transparent
        Me.lb_TitlePerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_TitlePerson.Location = New System.Drawing.Point(19, 38)
        Me.lb_TitlePerson.Name = "lb_TitlePerson"
        Me.lb_TitlePerson.Size = New System.Drawing.Size(38, 15)
        Me.lb_TitlePerson.TabIndex = 15
        Me.lb_TitlePerson.Text = "Title *"
        '
        'tb_Reference
        '
        Me.tb_Reference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Reference.Location = New System.Drawing.Point(125, 104)
        Me.tb_Reference.MaxLength = 15
        Me.tb_Reference.Name = "tb_Reference"
        Me.tb_Reference.Size = New System.Drawing.Size(150, 20)
        Me.tb_Reference.TabIndex = 5
        '
        'lb_Reference
        '
        Me.lb_Reference.AutoSize = True
        Me.lb_Reference.BackColor = System.Drawing.Color.Transparent
        Me.lb_Reference.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Reference.Location = New System.Drawing.Point(19, 107)
        Me.lb_Reference.Name = "lb_Reference"
        Me.lb_Reference.Size = New System.Drawing.Size(53, 15)
        Me.lb_Reference.TabIndex = 18
        Me.lb_Reference.Text = "Client ID"
        '
        'bt_PrevName
        '
        Me.bt_PrevName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_PrevName.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_PrevName.Location = New System.Drawing.Point(14818, 277)
        Me.bt_PrevName.Name = "bt_PrevName"
        Me.bt_PrevName.Size = New System.Drawing.Size(36, 69)
        Me.bt_PrevName.TabIndex = 100
        Me.bt_PrevName.TabStop = False
        Me.bt_PrevName.Text = "Previous Officer Name"
        Me.bt_PrevName.UseVisualStyleBackColor = True
        Me.bt_PrevName.Visible = False
        '
        'UiLinks
        '
        Me.UiLinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiLinks.FirstTabOffset = 2
        Me.UiLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiLinks.ItemSize = New System.Drawing.Size(108, 30)
        Me.UiLinks.Location = New System.Drawing.Point(3, 148)
        Me.UiLinks.Name = "UiLinks"
        Me.UiLinks.ShowToolTips = False
        Me.UiLinks.Size = New System.Drawing.Size(1018, 504)
        Me.UiLinks.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.UiLinks.TabIndex = 11
        Me.UiLinks.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPerson, Me.UiTabOfficer, Me.tp_PSC, Me.UiTabShare, Me.UiAllRoles, Me.UiStatus, Me.UiServices, Me.UiComms, Me.tp_PartnershipMembers, Me.UiLink, Me.UiDocuments})
        Me.UiLinks.TabsStateStyles.FormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiLinks.TabsStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Black
        Me.UiLinks.VisualStyle = CType(4, Janus.Windows.UI.Tab.TabVisualStyle)
        '
        'UiTabPerson
        '
        Me.UiTabPerson.AutoScroll = True
        Me.UiTabPerson.Controls.Add(Me.cb_VisibleToClientManager)
        Me.UiTabPerson.Controls.Add(Me.UiTab1)
        Me.UiTabPerson.Controls.Add(Me.UiPractice)
        Me.UiTabPerson.Controls.Add(Me.cboEntityType)
        Me.UiTabPerson.Controls.Add(Me.lb_CompanyType)
        Me.UiTabPerson.Controls.Add(Me.lb_RequiredFileds)
        Me.UiTabPerson.Controls.Add(Me.PnlShareholder)
        Me.UiTabPerson.Controls.Add(Me.tb_Reference)
        Me.UiTabPerson.Controls.Add(Me.lb_Reference)
        Me.UiTabPerson.Controls.Add(Me.MTitle)
        Me.UiTabPerson.Controls.Add(Me.lblgender)
        Me.UiTabPerson.Controls.Add(Me.cboGender)
        Me.UiTabPerson.Controls.Add(Me.bt_PrevName)
        Me.UiTabPerson.Controls.Add(Me.tb_Forenames)
        Me.UiTabPerson.Controls.Add(Me.lb_Forenames)
        Me.UiTabPerson.Controls.Add(Me.tb_Surname)
        Me.UiTabPerson.Controls.Add(Me.lb_Surname)
        Me.UiTabPerson.Controls.Add(Me.lb_TitlePerson)
        Me.UiTabPerson.Controls.Add(Me.tb_BusinessName)
        Me.UiTabPerson.Controls.Add(Me.lbl_BusinessName)
        Me.UiTabPerson.Enabled = False
        Me.UiTabPerson.Key = "UIPerson"
        Me.UiTabPerson.Location = New System.Drawing.Point(1, 33)
        Me.UiTabPerson.Name = "UiTabPerson"
        Me.UiTabPerson.Size = New System.Drawing.Size(1014, 468)
        Me.UiTabPerson.TabStop = True
        Me.UiTabPerson.Text = "Person"
        '
        'cb_VisibleToClientManager
        '
        Me.cb_VisibleToClientManager.BackColor = System.Drawing.Color.Transparent
        Me.cb_VisibleToClientManager.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_VisibleToClientManager.Location = New System.Drawing.Point(343, 9)
        Me.cb_VisibleToClientManager.Name = "cb_VisibleToClientManager"
        Me.cb_VisibleToClientManager.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cb_VisibleToClientManager.Size = New System.Drawing.Size(195, 20)
        Me.cb_VisibleToClientManager.TabIndex = 162
        Me.cb_VisibleToClientManager.TabStop = False
        Me.cb_VisibleToClientManager.Text = "Make visible to Practice Manager"
        Me.cb_VisibleToClientManager.UseVisualStyleBackColor = False
        '
        'UiTab1
        '
        Me.UiTab1.BackColor = System.Drawing.Color.Transparent
        Me.UiTab1.FirstTabOffset = 2
        Me.UiTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiTab1.Location = New System.Drawing.Point(14, 127)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.Size = New System.Drawing.Size(523, 289)
        Me.UiTab1.TabIndex = 7
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.tp_Address1, Me.tp_Address2, Me.tp_Address3})
        '
        'tp_Address1
        '
        Me.tp_Address1.Controls.Add(Me.tb_Mobile)
        Me.tp_Address1.Controls.Add(Me.lb_AddressType)
        Me.tp_Address1.Controls.Add(Me.tb_ContactName)
        Me.tp_Address1.Controls.Add(Me.tb_Premise)
        Me.tp_Address1.Controls.Add(Me.tb_Salutation)
        Me.tp_Address1.Controls.Add(Me.Label26)
        Me.tp_Address1.Controls.Add(Me.tb_ContactTelephone)
        Me.tp_Address1.Controls.Add(Me.tb_Street)
        Me.tp_Address1.Controls.Add(Me.Label23)
        Me.tp_Address1.Controls.Add(Me.lb_Postcode)
        Me.tp_Address1.Controls.Add(Me.tb_ContactFax)
        Me.tp_Address1.Controls.Add(Me.lb_Town)
        Me.tp_Address1.Controls.Add(Me.MCountryCombo)
        Me.tp_Address1.Controls.Add(Me.tb_Town)
        Me.tp_Address1.Controls.Add(Me.lb_CountryOfResidence)
        Me.tp_Address1.Controls.Add(Me.tb_EmailAddress)
        Me.tp_Address1.Controls.Add(Me.Label24)
        Me.tp_Address1.Controls.Add(Me.lb_County)
        Me.tp_Address1.Controls.Add(Me.tb_Postcode)
        Me.tp_Address1.Controls.Add(Me.tb_County)
        Me.tp_Address1.Controls.Add(Me.lb_ResidentialAddress)
        Me.tp_Address1.Controls.Add(Me.Label37)
        Me.tp_Address1.Controls.Add(Me.Label36)
        Me.tp_Address1.Key = "tp_Address1"
        Me.tp_Address1.Location = New System.Drawing.Point(1, 23)
        Me.tp_Address1.Name = "tp_Address1"
        Me.tp_Address1.Size = New System.Drawing.Size(519, 263)
        Me.tp_Address1.TabStop = True
        Me.tp_Address1.Text = "Home Address"
        '
        'tb_Mobile
        '
        Me.tb_Mobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Mobile.Location = New System.Drawing.Point(107, 213)
        Me.tb_Mobile.MaxLength = 12
        Me.tb_Mobile.Name = "tb_Mobile"
        Me.tb_Mobile.Size = New System.Drawing.Size(270, 21)
        Me.tb_Mobile.TabIndex = 10
        '
        'lb_AddressType
        '
        Me.lb_AddressType.AutoSize = True
        Me.lb_AddressType.BackColor = System.Drawing.Color.Transparent
        Me.lb_AddressType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_AddressType.Location = New System.Drawing.Point(4, 9)
        Me.lb_AddressType.Name = "lb_AddressType"
        Me.lb_AddressType.Size = New System.Drawing.Size(51, 15)
        Me.lb_AddressType.TabIndex = 12
        Me.lb_AddressType.Text = "Address"
        '
        'tb_ContactName
        '
        Me.tb_ContactName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactName.Location = New System.Drawing.Point(107, 121)
        Me.tb_ContactName.MaxLength = 150
        Me.tb_ContactName.Name = "tb_ContactName"
        Me.tb_ContactName.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactName.TabIndex = 6
        '
        'tb_Premise
        '
        Me.tb_Premise.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Premise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Premise.Location = New System.Drawing.Point(107, 6)
        Me.tb_Premise.MaxLength = 50
        Me.tb_Premise.Name = "tb_Premise"
        Me.tb_Premise.Size = New System.Drawing.Size(270, 21)
        Me.tb_Premise.TabIndex = 0
        '
        'tb_Salutation
        '
        Me.tb_Salutation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Salutation.Location = New System.Drawing.Point(107, 144)
        Me.tb_Salutation.MaxLength = 150
        Me.tb_Salutation.Name = "tb_Salutation"
        Me.tb_Salutation.Size = New System.Drawing.Size(270, 21)
        Me.tb_Salutation.TabIndex = 7
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(4, 216)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 15)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Mobile"
        '
        'tb_ContactTelephone
        '
        Me.tb_ContactTelephone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactTelephone.Location = New System.Drawing.Point(107, 167)
        Me.tb_ContactTelephone.MaxLength = 150
        Me.tb_ContactTelephone.Name = "tb_ContactTelephone"
        Me.tb_ContactTelephone.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactTelephone.TabIndex = 8
        '
        'tb_Street
        '
        Me.tb_Street.BackColor = System.Drawing.SystemColors.Window
        Me.tb_Street.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Street.Location = New System.Drawing.Point(107, 29)
        Me.tb_Street.MaxLength = 50
        Me.tb_Street.Name = "tb_Street"
        Me.tb_Street.Size = New System.Drawing.Size(270, 21)
        Me.tb_Street.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(4, 193)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 15)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Fax"
        '
        'lb_Postcode
        '
        Me.lb_Postcode.AutoSize = True
        Me.lb_Postcode.BackColor = System.Drawing.Color.Transparent
        Me.lb_Postcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Postcode.Location = New System.Drawing.Point(229, 78)
        Me.lb_Postcode.Name = "lb_Postcode"
        Me.lb_Postcode.Size = New System.Drawing.Size(58, 15)
        Me.lb_Postcode.TabIndex = 15
        Me.lb_Postcode.Text = "Postcode"
        '
        'tb_ContactFax
        '
        Me.tb_ContactFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactFax.Location = New System.Drawing.Point(107, 190)
        Me.tb_ContactFax.MaxLength = 100
        Me.tb_ContactFax.Name = "tb_ContactFax"
        Me.tb_ContactFax.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactFax.TabIndex = 9
        '
        'lb_Town
        '
        Me.lb_Town.AutoSize = True
        Me.lb_Town.BackColor = System.Drawing.Color.Transparent
        Me.lb_Town.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Town.Location = New System.Drawing.Point(4, 55)
        Me.lb_Town.Name = "lb_Town"
        Me.lb_Town.Size = New System.Drawing.Size(37, 15)
        Me.lb_Town.TabIndex = 13
        Me.lb_Town.Text = "Town"
        '
        'MCountryCombo
        '
        Me.MCountryCombo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MCountryCombo.BorderStyle = CType(1, Janus.Windows.GridEX.BorderStyle)
        Me.MCountryCombo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo.ControlThemedAreas = CType(0, Janus.Windows.GridEX.ControlThemedAreas)
        GridEXLayout1.LayoutString = resources.GetString("MCountryCombo_DesignTimeLayout.LayoutString")
        Me.MCountryCombo.DesignTimeLayout = GridEXLayout1
        Me.MCountryCombo.Location = New System.Drawing.Point(107, 98)
        Me.MCountryCombo.MaxLength = 50
        Me.MCountryCombo.Name = "MCountryCombo"
        Me.MCountryCombo.SelectedIndex = -1
        Me.MCountryCombo.SelectedItem = Nothing
        Me.MCountryCombo.Size = New System.Drawing.Size(270, 21)
        Me.MCountryCombo.TabIndex = 5
        '
        'tb_Town
        '
        Me.tb_Town.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Town.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Town.Location = New System.Drawing.Point(107, 52)
        Me.tb_Town.MaxLength = 50
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
