Partial Class frm_Client
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Client))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim JanusLayoutReference1 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column1.Image")
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.RbnClients = New Janus.Windows.Ribbon.Ribbon()
        Me.rbtClients = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup3 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.bt_Create = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateIndividual = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateCoShares = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateCoGuarantee = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreatePartner = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateLLP = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateTrust = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateCharity = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateCharityIncorporated = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateCharityUnincorporated = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateCharitableTrust = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateSole = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateOther = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateContact = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateContactIndividual = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_CreateContactBusiness = New Janus.Windows.Ribbon.DropDownCommand()
        Me.bt_Open = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bt_Delete = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_ChangeEntity = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_DistributionGroups = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ddc_DeleteOption = New Janus.Windows.Ribbon.DropDownCommand()
        Me.ddc_Delete = New Janus.Windows.Ribbon.DropDownCommand()
        Me.ddc_BulkDelete = New Janus.Windows.Ribbon.DropDownCommand()
        Me.RibbonGroup2 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.bt_ViewClients = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bt_ViewContacts = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bt_ViewCompanyType = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bt_ViewJobs = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_Reset = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Archive = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroup4 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_ExcelExport = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Print = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Comms = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_Letter = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_Email = New Janus.Windows.Ribbon.DropDownCommand()
        Me.btn_DataMining = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Export = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ddc_Columns = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColCode = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColName = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColTitle = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColForename = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColSurname = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColContact = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColPhone = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColEmail = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColFax = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColType = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColMobile = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColWeb = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColAssigned = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColType2 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColStatus = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColBusName = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColVATNo = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_ColUTR = New Janus.Windows.Ribbon.DropDownCommand()
        Me.RibbonGroup5 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_ShowReminders = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rGrp_Addins = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbtn_Word = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_CMOutlook = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rgrp_Openspace = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbtn_Openspace = New Janus.Windows.Ribbon.ButtonCommand()
        Me.BackstageTabControl1 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.BackstageTabControl2 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.BackstageTabControl3 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.BackstageTabControl4 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.BackstageTabControl5 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.BackstageTabControl6 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.dg_Clients = New Janus.Windows.GridEX.GridEX()
        Me.IList_Grid = New System.Windows.Forms.ImageList(Me.components)
        Me.IlstCompany = New System.Windows.Forms.ImageList(Me.components)
        Me.sfd_Client = New System.Windows.Forms.SaveFileDialog()
        Me.grd_Export = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.grd_Printer = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.ppd_Clients = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialogClients = New System.Windows.Forms.PrintDialog()
        CType(Me.RbnClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg_Clients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RbnClients
        '
        Me.RbnClients.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>File" & _
    "</Text></BackstageMenu>"
        Me.RbnClients.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.None
        Me.RbnClients.HelpButton.Key = "HelpButton"
        Me.RbnClients.Location = New System.Drawing.Point(0, 0)
        Me.RbnClients.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RbnClients.MinimizeOnDoubleClick = False
        Me.RbnClients.Name = "RbnClients"
        Me.RbnClients.ShowCustomizeButton = False
        Me.RbnClients.ShowQuickCustomizeMenu = False
        Me.RbnClients.Size = New System.Drawing.Size(1275, 145)
        Me.RbnClients.SuperTipComponent.AutoPopDelay = 2000
        Me.RbnClients.SuperTipComponent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbnClients.SuperTipComponent.ImageList = Nothing
        Me.RbnClients.TabIndex = 0
        Me.RbnClients.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rbtClients})
        Me.RbnClients.Text = ""
        Me.RbnClients.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'rbtClients
        '
        Me.rbtClients.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup3, Me.RibbonGroup2, Me.RibbonGroup4, Me.RibbonGroup1, Me.RibbonGroup5, Me.rGrp_Addins, Me.rgrp_Openspace})
        Me.rbtClients.Key = "KeyClients"
        Me.rbtClients.Name = "rbtClients"
        Me.rbtClients.Text = "Clients"
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.bt_Create, Me.bt_Open, Me.bt_Delete, Me.rbtn_ChangeEntity, Me.rbtn_DistributionGroups, Me.ddc_DeleteOption})
        Me.RibbonGroup3.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup3
        Me.RibbonGroup3.ImageKey = ""
        Me.RibbonGroup3.Key = "RibbonGroup3"
        Me.RibbonGroup3.Name = "RibbonGroup3"
        Me.RibbonGroup3.Text = "Client"
        '
        'bt_Create
        '
        Me.bt_Create.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.dd_CreateIndividual, Me.dd_CreateCoShares, Me.dd_CreateCoGuarantee, Me.dd_CreatePartner, Me.dd_CreateLLP, Me.dd_CreateTrust, Me.dd_CreateCharity, Me.dd_CreateSole, Me.dd_CreateOther, Me.dd_CreateContact})
        Me.bt_Create.Image = CType(resources.GetObject("bt_Create.Image"), System.Drawing.Image)
        Me.bt_Create.Key = "DropDownCommand1"
        Me.bt_Create.Name = "bt_Create"
        Me.bt_Create.Text = "Add"
        '
        'dd_CreateIndividual
        '
        Me.dd_CreateIndividual.Key = "KeyCreateIndividual"
        Me.dd_CreateIndividual.Name = "dd_CreateIndividual"
        Me.dd_CreateIndividual.Text = "Individual"
        '
        'dd_CreateCoShares
        '
        Me.dd_CreateCoShares.Key = "KeyCreateShares"
        Me.dd_CreateCoShares.Name = "dd_CreateCoShares"
        Me.dd_CreateCoShares.Text = "Company limited by shares"
        '
        'dd_CreateCoGuarantee
        '
        Me.dd_CreateCoGuarantee.Key = "KeyCreateGuarantee"
        Me.dd_CreateCoGuarantee.Name = "dd_CreateCoGuarantee"
        Me.dd_CreateCoGuarantee.Text = "Company limited by guarantee"
        '
        'dd_CreatePartner
        '
        Me.dd_CreatePartner.Key = "KeyCreatePartner"
        Me.dd_CreatePartner.Name = "dd_CreatePartner"
        Me.dd_CreatePartner.Text = "Partnership"
        '
        'dd_CreateLLP
        '
        Me.dd_CreateLLP.Key = "KeyCreateLLP"
        Me.dd_CreateLLP.Name = "dd_CreateLLP"
        Me.dd_CreateLLP.Text = "LLP"
        '
        'dd_CreateTrust
        '
        Me.dd_CreateTrust.Key = "KeyCreateTrust"
        Me.dd_CreateTrust.Name = "dd_CreateTrust"
        Me.dd_CreateTrust.Text = "Trust"
        '
        'dd_CreateCharity
        '
        Me.dd_CreateCharity.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.dd_CreateCharityIncorporated, Me.dd_CreateCharityUnincorporated, Me.dd_CreateCharitableTrust})
        Me.dd_CreateCharity.Key = "KeyCreateCharity"
        Me.dd_CreateCharity.Name = "dd_CreateCharity"
        Me.dd_CreateCharity.Text = "Charity"
        '
        'dd_CreateCharityIncorporated
        '
        Me.dd_CreateCharityIncorporated.Key = "KeyCreateCharityIncorporated"
        Me.dd_CreateCharityIncorporated.Name = "dd_CreateCharityIncorporated"
        Me.dd_CreateCharityIncorporated.Text = "Incorporated"
        '
        'dd_CreateCharityUnincorporated
        '
        Me.dd_CreateCharityUnincorporated.Key = "KeyCreateCharityUnincorporated"
        Me.dd_CreateCharityUnincorporated.Name = "dd_CreateCharityUnincorporated"
        Me.dd_CreateCharityUnincorporated.Text = "Unincorporated"
        '
        'dd_CreateCharitableTrust
        '
        Me.dd_CreateCharitableTrust.Key = "KeyCreateCharitableTrust"
        Me.dd_CreateCharitableTrust.Name = "dd_CreateCharitableTrust"
        Me.dd_CreateCharitableTrust.Text = "Charitable Trust"
        '
        'dd_CreateSole
        '
        Me.dd_CreateSole.Key = "KeyCreateSole"
        Me.dd_CreateSole.Name = "dd_CreateSole"
        Me.dd_CreateSole.Text = "Sole Trader"
        '
        'dd_CreateOther
        '
        Me.dd_CreateOther.Key = "KeyCreateOther"
        Me.dd_CreateOther.Name = "dd_CreateOther"
        Me.dd_CreateOther.Text = "Other"
        '
        'dd_CreateContact
        '
        Me.dd_CreateContact.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.dd_CreateContactIndividual, Me.dd_CreateContactBusiness})
        Me.dd_CreateContact.Key = "KeyCreateContact"
        Me.dd_CreateContact.Name = "dd_CreateContact"
        Me.dd_CreateContact.Text = "Contact"
        Me.dd_CreateContact.Visible = False
        '
        'dd_CreateContactIndividual
        '
        Me.dd_CreateContactIndividual.Key = "KeyCreateContactIndividual"
        Me.dd_CreateContactIndividual.Name = "dd_CreateContactIndividual"
        Me.dd_CreateContactIndividual.Text = "Individual"
        '
        'dd_CreateContactBusiness
        '
        Me.dd_CreateContactBusiness.Key = "KeyCreateContactBusiness"
        Me.dd_CreateContactBusiness.Name = "dd_CreateContactBusiness"
        Me.dd_CreateContactBusiness.Text = "Business"
        '
        'bt_Open
        '
        Me.bt_Open.Image = CType(resources.GetObject("bt_Open.Image"), System.Drawing.Image)
        Me.bt_Open.Key = "ButtonCommand2"
        Me.bt_Open.Name = "bt_Open"
        Me.bt_Open.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_Open.Style = Janus.Windows.Ribbon.CommandStyle.ImageAndText
        Me.bt_Open.Text = "Open"
        '
        'bt_Delete
        '
        Me.bt_Delete.Image = CType(resources.GetObject("bt_Delete.Image"), System.Drawing.Image)
        Me.bt_Delete.Key = "ButtonCommand3"
        Me.bt_Delete.Name = "bt_Delete"
        Me.bt_Delete.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_Delete.Style = Janus.Windows.Ribbon.CommandStyle.ImageAndText
        Me.bt_Delete.Text = "Delete"
        '
        'rbtn_ChangeEntity
        '
        Me.rbtn_ChangeEntity.Image = CType(resources.GetObject("rbtn_ChangeEntity.Image"), System.Drawing.Image)
        Me.rbtn_ChangeEntity.Key = "rbtn_ChangeEntity"
        Me.rbtn_ChangeEntity.Name = "rbtn_ChangeEntity"
        Me.rbtn_ChangeEntity.Text = "Change Type"
        '
        'rbtn_DistributionGroups
        '
        Me.rbtn_DistributionGroups.Image = CType(resources.GetObject("rbtn_DistributionGroups.Image"), System.Drawing.Image)
        Me.rbtn_DistributionGroups.Key = "rbtn_DistributionGroups"
        Me.rbtn_DistributionGroups.Name = "rbtn_DistributionGroups"
        Me.rbtn_DistributionGroups.Text = "Distribution Groups"
        Me.rbtn_DistributionGroups.Visible = False
        '
        'ddc_DeleteOption
        '
        Me.ddc_DeleteOption.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_Delete, Me.ddc_BulkDelete})
        Me.ddc_DeleteOption.Image = CType(resources.GetObject("ddc_DeleteOption.Image"), System.Drawing.Image)
        Me.ddc_DeleteOption.Key = "ddc_DeleteOption"
        Me.ddc_DeleteOption.Name = "ddc_DeleteOption"
        Me.ddc_DeleteOption.Text = "Delete"
        '
        'ddc_Delete
        '
        Me.ddc_Delete.Key = "ddc_Delete"
        Me.ddc_Delete.Name = "ddc_Delete"
        Me.ddc_Delete.Text = "Delete Client"
        '
        'ddc_BulkDelete
        '
        Me.ddc_BulkDelete.Key = "ddc_BulkDelete"
        Me.ddc_BulkDelete.Name = "ddc_BulkDelete"
        Me.ddc_BulkDelete.Text = "Multiple Client Delete"
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.bt_ViewClients, Me.bt_ViewContacts, Me.bt_ViewCompanyType, Me.bt_ViewJobs, Me.rbtn_Reset, Me.btn_Archive})
        Me.RibbonGroup2.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup2
        Me.RibbonGroup2.ImageKey = ""
        Me.RibbonGroup2.Key = "RibbonGroup2"
        Me.RibbonGroup2.MergeOrder = 0
        Me.RibbonGroup2.Name = "RibbonGroup2"
        Me.RibbonGroup2.Text = "Views"
        '
        'bt_ViewClients
        '
        Me.bt_ViewClients.ActAsOptionButton = True
        Me.bt_ViewClients.Checked = True
        Me.bt_ViewClients.Image = CType(resources.GetObject("bt_ViewClients.Image"), System.Drawing.Image)
        Me.bt_ViewClients.Key = "1"
        Me.bt_ViewClients.Name = "bt_ViewClients"
        Me.bt_ViewClients.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_ViewClients.Style = Janus.Windows.Ribbon.CommandStyle.ImageAndText
        Me.bt_ViewClients.Text = "Clients"
        '
        'bt_ViewContacts
        '
        Me.bt_ViewContacts.ActAsOptionButton = True
        Me.bt_ViewContacts.Image = CType(resources.GetObject("bt_ViewContacts.Image"), System.Drawing.Image)
        Me.bt_ViewContacts.Key = "4"
        Me.bt_ViewContacts.Name = "bt_ViewContacts"
        Me.bt_ViewContacts.Text = "Contacts"
        Me.bt_ViewContacts.Visible = False
        '
        'bt_ViewCompanyType
        '
        Me.bt_ViewCompanyType.ActAsOptionButton = True
        Me.bt_ViewCompanyType.Image = CType(resources.GetObject("bt_ViewCompanyType.Image"), System.Drawing.Image)
        Me.bt_ViewCompanyType.Key = "2"
        Me.bt_ViewCompanyType.Name = "bt_ViewCompanyType"
        Me.bt_ViewCompanyType.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_ViewCompanyType.Style = Janus.Windows.Ribbon.CommandStyle.ImageAndText
        Me.bt_ViewCompanyType.Text = "Company"
        '
        'bt_ViewJobs
        '
        Me.bt_ViewJobs.ActAsOptionButton = True
        Me.bt_ViewJobs.Image = CType(resources.GetObject("bt_ViewJobs.Image"), System.Drawing.Image)
        Me.bt_ViewJobs.Key = "3"
        Me.bt_ViewJobs.Name = "bt_ViewJobs"
        Me.bt_ViewJobs.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.bt_ViewJobs.Style = Janus.Windows.Ribbon.CommandStyle.ImageAndText
        Me.bt_ViewJobs.Text = "Deadlines"
        '
        'rbtn_Reset
        '
        Me.rbtn_Reset.Image = CType(resources.GetObject("rbtn_Reset.Image"), System.Drawing.Image)
        Me.rbtn_Reset.Key = "rbtn_Reset"
        Me.rbtn_Reset.Name = "rbtn_Reset"
        Me.rbtn_Reset.Text = "Reset"
        '
        'btn_Archive
        '
        Me.btn_Archive.CheckOnClick = True
        Me.btn_Archive.Key = "ButtonCommand1"
        Me.btn_Archive.LargeImage = CType(resources.GetObject("btn_Archive.LargeImage"), System.Drawing.Image)
        Me.btn_Archive.Name = "btn_Archive"
        Me.btn_Archive.Text = "Show Archived"
        '
        'RibbonGroup4
        '
        Me.RibbonGroup4.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_ExcelExport, Me.btn_Print, Me.btn_Comms, Me.btn_DataMining, Me.btn_Export})
        Me.RibbonGroup4.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup4
        Me.RibbonGroup4.ImageKey = ""
        Me.RibbonGroup4.Key = "RibbonGroup4"
        Me.RibbonGroup4.MergeOrder = 1
        Me.RibbonGroup4.Name = "RibbonGroup4"
        Me.RibbonGroup4.Text = "Output"
        '
        'btn_ExcelExport
        '
        Me.btn_ExcelExport.Image = CType(resources.GetObject("btn_ExcelExport.Image"), System.Drawing.Image)
        Me.btn_ExcelExport.Key = "btn_ExcelExport"
        Me.btn_ExcelExport.Name = "btn_ExcelExport"
        Me.btn_ExcelExport.Text = "Excel"
        Me.btn_ExcelExport.Visible = False
        '
        'btn_Print
        '
        Me.btn_Print.Image = CType(resources.GetObject("btn_Print.Image"), System.Drawing.Image)
        Me.btn_Print.Key = "btn_Print"
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Text = "Print"
        Me.btn_Print.Visible = False
        '
        'btn_Comms
        '
        Me.btn_Comms.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.dd_Letter, Me.dd_Email})
        Me.btn_Comms.Image = CType(resources.GetObject("btn_Comms.Image"), System.Drawing.Image)
        Me.btn_Comms.Key = "btn_Comms"
        Me.btn_Comms.Name = "btn_Comms"
        Me.btn_Comms.Text = "Communication"
        '
        'dd_Letter
        '
        Me.dd_Letter.Image = CType(resources.GetObject("dd_Letter.Image"), System.Drawing.Image)
        Me.dd_Letter.Key = "dd_Letter"
        Me.dd_Letter.Name = "dd_Letter"
        Me.dd_Letter.Text = "Letter"
        '
        'dd_Email
        '
        Me.dd_Email.Image = CType(resources.GetObject("dd_Email.Image"), System.Drawing.Image)
        Me.dd_Email.Key = "dd_Email"
        Me.dd_Email.Name = "dd_Email"
        Me.dd_Email.Text = "Email"
        '
        'btn_DataMining
        '
        Me.btn_DataMining.Image = CType(resources.GetObject("btn_DataMining.Image"), System.Drawing.Image)
        Me.btn_DataMining.Key = "btn_DataMining"
        Me.btn_DataMining.Name = "btn_DataMining"
        Me.btn_DataMining.Text = "Datamine"
        '
        'btn_Export
        '
        Me.btn_Export.Image = CType(resources.GetObject("btn_Export.Image"), System.Drawing.Image)
        Me.btn_Export.Key = "btn_Export"
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Text = "Export"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_Columns})
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.ImageKey = ""
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.MergeOrder = 3
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Text = "Columns"
        '
        'ddc_Columns
        '
        Me.ddc_Columns.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.dd_ColCode, Me.dd_ColName, Me.dd_ColTitle, Me.dd_ColForename, Me.dd_ColSurname, Me.dd_ColContact, Me.dd_ColPhone, Me.dd_ColEmail, Me.dd_ColFax, Me.dd_ColType, Me.dd_ColMobile, Me.dd_ColWeb, Me.dd_ColAssigned, Me.dd_ColType2, Me.dd_ColStatus, Me.dd_ColBusName, Me.dd_ColVATNo, Me.dd_ColUTR})
        Me.ddc_Columns.Image = CType(resources.GetObject("ddc_Columns.Image"), System.Drawing.Image)
        Me.ddc_Columns.Key = "DropDownCommand1"
        Me.ddc_Columns.Name = "ddc_Columns"
        Me.ddc_Columns.Text = "Show/Hide"
        '
        'dd_ColCode
        '
        Me.dd_ColCode.Key = "CODE"
        Me.dd_ColCode.Name = "dd_ColCode"
        Me.dd_ColCode.Text = "Code"
        '
        'dd_ColName
        '
        Me.dd_ColName.Key = "NAME"
        Me.dd_ColName.Name = "dd_ColName"
        Me.dd_ColName.Text = "Name"
        '
        'dd_ColTitle
        '
        Me.dd_ColTitle.Key = "TITLE"
        Me.dd_ColTitle.Name = "dd_ColTitle"
        Me.dd_ColTitle.Text = "Title"
        '
        'dd_ColForename
        '
        Me.dd_ColForename.Key = "FORENAME"
        Me.dd_ColForename.Name = "dd_ColForename"
        Me.dd_ColForename.Text = "Forename"
        '
        'dd_ColSurname
        '
        Me.dd_ColSurname.Key = "SURNAME"
        Me.dd_ColSurname.Name = "dd_ColSurname"
        Me.dd_ColSurname.Text = "Surname"
        '
        'dd_ColContact
        '
        Me.dd_ColContact.Key = "CONTACT"
        Me.dd_ColContact.Name = "dd_ColContact"
        Me.dd_ColContact.Text = "Contact"
        '
        'dd_ColPhone
        '
        Me.dd_ColPhone.Key = "PHONE"
        Me.dd_ColPhone.Name = "dd_ColPhone"
        Me.dd_ColPhone.Text = "Phone"
        '
        'dd_ColEmail
        '
        Me.dd_ColEmail.Key = "EMAIL"
        Me.dd_ColEmail.Name = "dd_ColEmail"
        Me.dd_ColEmail.Text = "Email"
        '
        'dd_ColFax
        '
        Me.dd_ColFax.Key = "FAX"
        Me.dd_ColFax.Name = "dd_ColFax"
        Me.dd_ColFax.Text = "Fax"
        '
        'dd_ColType
        '
        Me.dd_ColType.Key = "TYPE"
        Me.dd_ColType.Name = "dd_ColType"
        Me.dd_ColType.Text = "Client Type"
        '
        'dd_ColMobile
        '
        Me.dd_ColMobile.Key = "MOBILE"
        Me.dd_ColMobile.Name = "dd_ColMobile"
        Me.dd_ColMobile.Text = "Mobile"
        '
        'dd_ColWeb
        '
        Me.dd_ColWeb.Key = "WEB"
        Me.dd_ColWeb.Name = "dd_ColWeb"
        Me.dd_ColWeb.Text = "Web"
        '
        'dd_ColAssigned
        '
        Me.dd_ColAssigned.Key = "ASSIGNEDTO"
        Me.dd_ColAssigned.Name = "dd_ColAssigned"
        Me.dd_ColAssigned.Text = "Assigned To"
        '
        'dd_ColType2
        '
        Me.dd_ColType2.Key = "TYPE2"
        Me.dd_ColType2.Name = "dd_ColType2"
        Me.dd_ColType2.Text = "Category"
        '
        'dd_ColStatus
        '
        Me.dd_ColStatus.Key = "STATUS"
        Me.dd_ColStatus.Name = "dd_ColStatus"
        Me.dd_ColStatus.Text = "Status"
        '
        'dd_ColBusName
        '
        Me.dd_ColBusName.Key = "BUSINESSNAME"
        Me.dd_ColBusName.Name = "dd_ColBusName"
        Me.dd_ColBusName.Text = "Business Name"
        '
        'dd_ColVATNo
        '
        Me.dd_ColVATNo.Key = "VATNO"
        Me.dd_ColVATNo.Name = "dd_ColVATNo"
        Me.dd_ColVATNo.Text = "VAT No."
        '
        'dd_ColUTR
        '
        Me.dd_ColUTR.Key = "UTR"
        Me.dd_ColUTR.Name = "dd_ColUTR"
        Me.dd_ColUTR.Text = "UTR"
        '
        'RibbonGroup5
        '
        Me.RibbonGroup5.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_ShowReminders})
        Me.RibbonGroup5.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup5
        Me.RibbonGroup5.ImageKey = ""
        Me.RibbonGroup5.Key = "RibbonGroup5"
        Me.RibbonGroup5.MergeOrder = 4
        Me.RibbonGroup5.Name = "RibbonGroup5"
        Me.RibbonGroup5.Text = "Window"
        '
        'btn_ShowReminders
        '
        Me.btn_ShowReminders.Image = CType(resources.GetObject("btn_ShowReminders.Image"), System.Drawing.Image)
        Me.btn_ShowReminders.Key = "btn_ShowReminders"
        Me.btn_ShowReminders.Name = "btn_ShowReminders"
        Me.btn_ShowReminders.Text = "Show Reminders"
        '
        'rGrp_Addins
        '
        Me.rGrp_Addins.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_Word, Me.btn_CMOutlook})
        Me.rGrp_Addins.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Addins
        Me.rGrp_Addins.ImageKey = ""
        Me.rGrp_Addins.Key = "rGrp_Addins"
        Me.rGrp_Addins.MergeOrder = 5
        Me.rGrp_Addins.Name = "rGrp_Addins"
        Me.rGrp_Addins.Text = "Add-Ins"
        '
        'rbtn_Word
        '
        Me.rbtn_Word.Image = CType(resources.GetObject("rbtn_Word.Image"), System.Drawing.Image)
        Me.rbtn_Word.Key = "rbtn_Word"
        Me.rbtn_Word.Name = "rbtn_Word"
        Me.rbtn_Word.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Install Ad" & _
    "d-in</HeaderText></SupertipSettings>"
        Me.rbtn_Word.Text = "Word"
        '
        'btn_CMOutlook
        '
        Me.btn_CMOutlook.Image = CType(resources.GetObject("btn_CMOutlook.Image"), System.Drawing.Image)
        Me.btn_CMOutlook.Key = "btn_CMOutlook"
        Me.btn_CMOutlook.Name = "btn_CMOutlook"
        Me.btn_CMOutlook.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Install Ad" & _
    "d-in</HeaderText></SupertipSettings>"
        Me.btn_CMOutlook.Text = "Outlook"
        '
        'rgrp_Openspace
        '
        Me.rgrp_Openspace.CenterItems = True
        Me.rgrp_Openspace.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_Openspace})
        Me.rgrp_Openspace.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Openspace
        Me.rgrp_Openspace.ImageKey = ""
        Me.rgrp_Openspace.Key = "rgrp_Openspace"
        Me.rgrp_Openspace.MergeOrder = 5
        Me.rgrp_Openspace.Name = "rgrp_Openspace"
        Me.rgrp_Openspace.Text = "Logs"
        Me.rgrp_Openspace.Visible = False
        '
        'rbtn_Openspace
        '
        Me.rbtn_Openspace.Image = CType(resources.GetObject("rbtn_Openspace.Image"), System.Drawing.Image)
        Me.rbtn_Openspace.Key = "rbtn_Openspace"
        Me.rbtn_Openspace.Name = "rbtn_Openspace"
        Me.rbtn_Openspace.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rbtn_Openspace.Text = "OpenSpace"
        '
        'BackstageTabControl1
        '
        Me.BackstageTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl1.Name = "BackstageTabControl1"
        Me.BackstageTabControl1.Size = New System.Drawing.Size(1382, 580)
        Me.BackstageTabControl1.TabIndex = 0
        '
        'BackstageTabControl2
        '
        Me.BackstageTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl2.Name = "BackstageTabControl2"
        Me.BackstageTabControl2.Size = New System.Drawing.Size(0, 0)
        Me.BackstageTabControl2.TabIndex = 0
        '
        'BackstageTabControl3
        '
        Me.BackstageTabControl3.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl3.Name = "BackstageTabControl3"
        Me.BackstageTabControl3.Size = New System.Drawing.Size(0, 0)
        Me.BackstageTabControl3.TabIndex = 0
        '
        'BackstageTabControl4
        '
        Me.BackstageTabControl4.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl4.Name = "BackstageTabControl4"
        Me.BackstageTabControl4.Size = New System.Drawing.Size(0, 0)
        Me.BackstageTabControl4.TabIndex = 0
        '
        'BackstageTabControl5
        '
        Me.BackstageTabControl5.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl5.Name = "BackstageTabControl5"
        Me.BackstageTabControl5.Size = New System.Drawing.Size(0, 0)
        Me.BackstageTabControl5.TabIndex = 0
        '
        'BackstageTabControl6
        '
        Me.BackstageTabControl6.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl6.Name = "BackstageTabControl6"
        Me.BackstageTabControl6.Size = New System.Drawing.Size(0, 0)
        Me.BackstageTabControl6.TabIndex = 0
        '
        'dg_Clients
        '
        Me.dg_Clients.AlternatingColors = True
        Me.dg_Clients.ColumnAutoResize = True
        Me.dg_Clients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_Clients.DynamicFiltering = True
        Me.dg_Clients.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.dg_Clients.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.dg_Clients.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.dg_Clients.ImageList = Me.IList_Grid
        GridEXLayout1.IsCurrentLayout = True
        GridEXLayout1.Key = "ClientView"
        GridEXLayout1.LayoutString = resources.GetString("dg_Clients_Layout_0.LayoutString")
        GridEXLayout2.Key = "CompanyType"
        JanusLayoutReference1.Instance = resources.GetObject("dg_Clients_Layout_1_Reference_0.Instance")
        GridEXLayout2.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {JanusLayoutReference1})
        GridEXLayout2.LayoutString = resources.GetString("dg_Clients_Layout_1.LayoutString")
        GridEXLayout3.Key = "Deadline"
        GridEXLayout3.LayoutString = resources.GetString("dg_Clients_Layout_2.LayoutString")
        GridEXLayout4.Key = "Company"
        GridEXLayout4.LayoutString = resources.GetString("dg_Clients_Layout_3.LayoutString")
        GridEXLayout5.Key = "Contacts"
        GridEXLayout5.LayoutString = resources.GetString("dg_Clients_Layout_4.LayoutString")
        Me.dg_Clients.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout1, GridEXLayout2, GridEXLayout3, GridEXLayout4, GridEXLayout5})
        Me.dg_Clients.Location = New System.Drawing.Point(0, 145)
        Me.dg_Clients.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.dg_Clients.Name = "dg_Clients"
        Me.dg_Clients.Size = New System.Drawing.Size(1275, 524)
        Me.dg_Clients.TabIndex = 3
        Me.dg_Clients.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'IList_Grid
        '
        Me.IList_Grid.ImageStream = CType(resources.GetObject("IList_Grid.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IList_Grid.TransparentColor = System.Drawing.Color.Transparent
        Me.IList_Grid.Images.SetKeyName(0, "add.bmp")
        Me.IList_Grid.Images.SetKeyName(1, "Pause.bmp")
        Me.IList_Grid.Images.SetKeyName(2, "stop.bmp")
        Me.IList_Grid.Images.SetKeyName(3, "Delete.bmp")
        Me.IList_Grid.Images.SetKeyName(4, "close.bmp")
        Me.IList_Grid.Images.SetKeyName(5, "First.png")
        Me.IList_Grid.Images.SetKeyName(6, "Previous.png")
        Me.IList_Grid.Images.SetKeyName(7, "Next.png")
        Me.IList_Grid.Images.SetKeyName(8, "Last.png")
        '
        'IlstCompany
        '
        Me.IlstCompany.ImageStream = CType(resources.GetObject("IlstCompany.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IlstCompany.TransparentColor = System.Drawing.Color.Transparent
        Me.IlstCompany.Images.SetKeyName(0, "1393609676_73054.ico")
        Me.IlstCompany.Images.SetKeyName(1, "ProgressWarn.ico")
        Me.IlstCompany.Images.SetKeyName(2, "set as default.ico")
        '
        'grd_Printer
        '
        Me.grd_Printer.ExpandFarColumn = False
        Me.grd_Printer.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.grd_Printer.GridEX = Me.dg_Clients
        '
        'ppd_Clients
        '
        Me.ppd_Clients.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppd_Clients.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppd_Clients.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppd_Clients.Enabled = True
        Me.ppd_Clients.Icon = CType(resources.GetObject("ppd_Clients.Icon"), System.Drawing.Icon)
        Me.ppd_Clients.Name = "ppd_Clients"
        Me.ppd_Clients.Visible = False
        '
        'PrintDialogClients
        '
        Me.PrintDialogClients.UseEXDialog = True
        '
        'frm_Client
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1275, 669)
        Me.Controls.Add(Me.dg_Clients)
        Me.Controls.Add(Me.RbnClients)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Client"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clients"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RbnClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg_Clients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
