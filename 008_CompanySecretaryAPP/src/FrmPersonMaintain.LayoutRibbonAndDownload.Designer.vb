Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonMaintain))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.lblCommunicationsWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCommunicationsWarn.Visible = False
        Me.tp_PartnershipMembers.Controls.Add(Me.grd_PartnershipMembers)
        Me.tp_PartnershipMembers.Controls.Add(Me.lblPartnersWarn)
        Me.tp_PartnershipMembers.Key = "tp_PartnershipMembers"
        Me.tp_PartnershipMembers.Location = New System.Drawing.Point(1, 33)
        Me.tp_PartnershipMembers.Name = "tp_PartnershipMembers"
        Me.tp_PartnershipMembers.Size = New System.Drawing.Size(980, 418)
        Me.tp_PartnershipMembers.TabStop = True
        Me.tp_PartnershipMembers.TabVisible = False
        Me.tp_PartnershipMembers.Text = "Partners"
        '
        'grd_PartnershipMembers
        '
        Me.grd_PartnershipMembers.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_PartnershipMembers.ColumnAutoResize = True
        GridEXLayout1.LayoutString = resources.GetString("grd_PartnershipMembers_DesignTimeLayout.LayoutString")
        Me.grd_PartnershipMembers.DesignTimeLayout = GridEXLayout1
        Me.grd_PartnershipMembers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_PartnershipMembers.Location = New System.Drawing.Point(0, 42)
        Me.grd_PartnershipMembers.Name = "grd_PartnershipMembers"
        Me.grd_PartnershipMembers.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grd_PartnershipMembers.Size = New System.Drawing.Size(980, 376)
        Me.grd_PartnershipMembers.TabIndex = 26
        '
        'lblPartnersWarn
        '
        Me.lblPartnersWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblPartnersWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPartnersWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPartnersWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblPartnersWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblPartnersWarn.Name = "lblPartnersWarn"
        Me.lblPartnersWarn.Size = New System.Drawing.Size(980, 42)
        Me.lblPartnersWarn.TabIndex = 25
        Me.lblPartnersWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPartnersWarn.Visible = False
        '
        'UiLink
        '
        Me.UiLink.Controls.Add(Me.grd_Links)
        Me.UiLink.Controls.Add(Me.lblLinksWarn)
        Me.UiLink.Key = "UILink"
        Me.UiLink.Location = New System.Drawing.Point(1, 33)
        Me.UiLink.Name = "UiLink"
        Me.UiLink.Size = New System.Drawing.Size(980, 418)
        Me.UiLink.TabStop = True
        Me.UiLink.TabVisible = False
        Me.UiLink.Text = "Links"
        '
        'grd_Links
        '
        Me.grd_Links.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grd_Links.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_Links.ColumnAutoResize = True
        GridEXLayout2.LayoutString = resources.GetString("grd_Links_DesignTimeLayout.LayoutString")
        Me.grd_Links.DesignTimeLayout = GridEXLayout2
        Me.grd_Links.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Links.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grd_Links.ImageList = Me.ImageList1
        Me.grd_Links.Location = New System.Drawing.Point(0, 42)
        Me.grd_Links.Name = "grd_Links"
        Me.grd_Links.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grd_Links.Size = New System.Drawing.Size(980, 376)
        Me.grd_Links.TabIndex = 27
        '
        'lblLinksWarn
        '
        Me.lblLinksWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblLinksWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLinksWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLinksWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLinksWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblLinksWarn.Name = "lblLinksWarn"
        Me.lblLinksWarn.Size = New System.Drawing.Size(980, 42)
        Me.lblLinksWarn.TabIndex = 26
        Me.lblLinksWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLinksWarn.Visible = False
        '
        'UiDocuments
        '
        Me.UiDocuments.Controls.Add(Me.GrdDocuments)
        Me.UiDocuments.Controls.Add(Me.lblDocumentsWarn)
        Me.UiDocuments.Key = "UiDocuments"
        Me.UiDocuments.Location = New System.Drawing.Point(1, 33)
        Me.UiDocuments.Name = "UiDocuments"
        Me.UiDocuments.Size = New System.Drawing.Size(974, 428)
        Me.UiDocuments.TabStop = True
        Me.UiDocuments.Text = "Documents"
        '
        'GrdDocuments
        '
        Me.GrdDocuments.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdDocuments.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GrdDocuments.ColumnAutoResize = True
        GridEXLayout3.LayoutString = resources.GetString("GrdDocuments_DesignTimeLayout.LayoutString")
        Me.GrdDocuments.DesignTimeLayout = GridEXLayout3
        Me.GrdDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdDocuments.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.GrdDocuments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrdDocuments.Location = New System.Drawing.Point(0, 42)
        Me.GrdDocuments.Name = "GrdDocuments"
        Me.GrdDocuments.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.GrdDocuments.Size = New System.Drawing.Size(974, 386)
        Me.GrdDocuments.TabIndex = 28
        '
        'lblDocumentsWarn
        '
        Me.lblDocumentsWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblDocumentsWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDocumentsWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDocumentsWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDocumentsWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblDocumentsWarn.Name = "lblDocumentsWarn"
        Me.lblDocumentsWarn.Size = New System.Drawing.Size(974, 42)
        Me.lblDocumentsWarn.TabIndex = 27
        Me.lblDocumentsWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDocumentsWarn.Visible = False
        '
        'cb_Add_JSHNames
        '
        Me.cb_Add_JSHNames.BackColor = System.Drawing.Color.Transparent
        Me.cb_Add_JSHNames.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_Add_JSHNames.Location = New System.Drawing.Point(451, 594)
        Me.cb_Add_JSHNames.Name = "cb_Add_JSHNames"
        Me.cb_Add_JSHNames.Size = New System.Drawing.Size(149, 14)
        Me.cb_Add_JSHNames.TabIndex = 160
        Me.cb_Add_JSHNames.Text = "Add Joint Shareholders"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(458, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Auth3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(458, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 15)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "Auth2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(458, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 15)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "Auth1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 338)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 15)
        Me.Label7.TabIndex = 139
        Me.Label7.Text = "Email Address"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 304)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 15)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "Country of Residence"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(235, 278)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 136
        Me.Label9.Text = "Postcode"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 280)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 15)
        Me.Label10.TabIndex = 134
        Me.Label10.Text = "County"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 255)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 15)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "Town"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 202)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(116, 15)
        Me.Label12.TabIndex = 129
        Me.Label12.Text = "Residential Address"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ChangeAction
        '
        Me.ChangeAction.ContainerControl = Me
        Me.ChangeAction.Icon = CType(resources.GetObject("ChangeAction.Icon"), System.Drawing.Icon)
        '
        'OnlineMandatory
        '
        Me.OnlineMandatory.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.OnlineMandatory.ContainerControl = Me
        Me.OnlineMandatory.Icon = CType(resources.GetObject("OnlineMandatory.Icon"), System.Drawing.Icon)
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.PrintCollapsedRows = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.GridEXPrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'ribSBPerson
        '
        Me.ribSBPerson.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.pnlStatus})
        Me.ribSBPerson.Location = New System.Drawing.Point(0, 655)
        Me.ribSBPerson.Name = "ribSBPerson"
        Me.ribSBPerson.Size = New System.Drawing.Size(1024, 23)
        Me.ribSBPerson.SuperTipComponent.AutoPopDelay = 2000
        Me.ribSBPerson.SuperTipComponent.ImageList = Nothing
        Me.ribSBPerson.TabIndex = 167
        Me.ribSBPerson.Text = "RibbonStatusBar1"
        '
        'pnlStatus
        '
        Me.pnlStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStatus.Key = "StatusBarPanel1"
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.PanelBehavior = Janus.Windows.Ribbon.PanelBehavior.ImageAndText
        Me.pnlStatus.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.ImageAndTextOnStatusBar
        Me.pnlStatus.Text = "Loading"
        '
        'rib_Person
        '
        Me.rib_Person.AllowMinimize = False
        Me.rib_Person.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>F" & _
            "ile</Text></BackstageMenu>"
        Me.rib_Person.CausesValidation = False
        Me.rib_Person.ControlBoxDoubleClickAction = Janus.Windows.Ribbon.ControlBoxDoubleClickAction.None
        Me.rib_Person.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.ApplicationClose
        Me.rib_Person.EnableGlassEffect = False
        Me.rib_Person.FirstTabOffset = 0
        Me.rib_Person.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rib_Person.HelpButton.Image = CType(resources.GetObject("rib_Person.HelpButton.Image"), System.Drawing.Image)
        Me.rib_Person.HelpButton.Key = "HelpButton"
        Me.rib_Person.ImageList = Me.ilRibbon
        Me.rib_Person.Location = New System.Drawing.Point(0, 0)
        Me.rib_Person.Name = "rib_Person"
        Me.rib_Person.ShowCustomizeButton = False
        Me.rib_Person.ShowQuickCustomizeMenu = False
        Me.rib_Person.Size = New System.Drawing.Size(1024, 145)
        Me.rib_Person.SuperTipComponent.AutoPopDelay = 2000
        Me.rib_Person.SuperTipComponent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rib_Person.SuperTipComponent.ImageList = Me.ilRibbon
        Me.rib_Person.TabIndex = 168
        Me.rib_Person.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rbt_Main, Me.rtab_MainComms, Me.ribTab_Reports})
        Me.rib_Person.Text = ""
        Me.rib_Person.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'ilRibbon
        '
        Me.ilRibbon.ImageStream = CType(resources.GetObject("ilRibbon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilRibbon.TransparentColor = System.Drawing.Color.Transparent
        Me.ilRibbon.Images.SetKeyName(0, "PreviousBlue")
        Me.ilRibbon.Images.SetKeyName(1, "NextBlue")
        Me.ilRibbon.Images.SetKeyName(2, "AllAdrs")
        Me.ilRibbon.Images.SetKeyName(3, "Printer")
        Me.ilRibbon.Images.SetKeyName(4, "Joint")
        Me.ilRibbon.Images.SetKeyName(5, "PSCAdd")
        Me.ilRibbon.Images.SetKeyName(6, "PSCReappoint")
        Me.ilRibbon.Images.SetKeyName(7, "648")
        Me.ilRibbon.Images.SetKeyName(8, "BRAROZOLogo")
        Me.ilRibbon.Images.SetKeyName(9, "Archive")
        Me.ilRibbon.Images.SetKeyName(10, "Save")
        Me.ilRibbon.Images.SetKeyName(11, "Close")
        Me.ilRibbon.Images.SetKeyName(12, "AddThing")
        Me.ilRibbon.Images.SetKeyName(13, "EditThing")
        Me.ilRibbon.Images.SetKeyName(14, "DeleteThing")
        Me.ilRibbon.Images.SetKeyName(15, "Reports")
        '
        'rbt_Main
        '
        Me.rbt_Main.AllowMerge = False
        Me.rbt_Main.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rgrp_Move, Me.rGrp_Edit, Me.rGrp_Extra, Me.rGrp_Shares, Me.rgrp_AdditionalTypes, Me.rgrp_R64_8, Me.rgrp_Openspace, Me.rGrp_Reports, Me.rgrp_Control})
        Me.rbt_Main.Key = "rbt_Main"
        Me.rbt_Main.MergeType = Janus.Windows.Ribbon.CommandMergeType.[New]
        Me.rbt_Main.Name = "rbt_Main"
        Me.rbt_Main.Text = "Main"
        '
        'rgrp_Move
        '
        Me.rgrp_Move.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Back, Me.btn_Next})
        Me.rgrp_Move.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Move
        Me.rgrp_Move.ImageKey = ""
        Me.rgrp_Move.Key = "rgrp_Move"
        Me.rgrp_Move.Name = "rgrp_Move"
        Me.rgrp_Move.Text = "Move"
        '
        'btn_Back
        '
        Me.btn_Back.ImageIndex = 0
        Me.btn_Back.Key = "btn_Back"
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Text = "Previous"
        '
        'btn_Next
        '
        Me.btn_Next.ImageIndex = 1
        Me.btn_Next.Key = "btn_Next"
        Me.btn_Next.Name = "btn_Next"
        Me.btn_Next.Text = "Next"
        '
        'rGrp_Edit
        '
        Me.rGrp_Edit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_DD_Add, Me.rbtn_Add, Me.rbtn_Edit, Me.rbtn_Delete})
        Me.rGrp_Edit.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Edit
        Me.rGrp_Edit.ImageKey = ""
        Me.rGrp_Edit.Key = "rGrp_Edit"
        Me.rGrp_Edit.Name = "rGrp_Edit"
        Me.rGrp_Edit.Text = "Edit"
        Me.rGrp_Edit.Visible = False
        '
        'rbtn_DD_Add
        '
        Me.rbtn_DD_Add.ImageIndex = 12
        Me.rbtn_DD_Add.Key = "rbtn_DD_Add"
        Me.rbtn_DD_Add.Name = "rbtn_DD_Add"
        Me.rbtn_DD_Add.Style = Janus.Windows.Ribbon.CommandStyle.DropDownButton
        Me.rbtn_DD_Add.Text = "Add"
        '
        'rbtn_Add
        '
        Me.rbtn_Add.ImageIndex = 12
        Me.rbtn_Add.Key = "rbtn_Add"
        Me.rbtn_Add.Name = "rbtn_Add"
        Me.rbtn_Add.Text = "Add"
        '
        'rbtn_Edit
        '
        Me.rbtn_Edit.ImageIndex = 13
        Me.rbtn_Edit.Key = "rbtn_Edit"
        Me.rbtn_Edit.Name = "rbtn_Edit"
        Me.rbtn_Edit.Text = "Edit"
        '
        'rbtn_Delete
        '
        Me.rbtn_Delete.ImageIndex = 14
        Me.rbtn_Delete.Key = "rbtn_Delete"
        Me.rbtn_Delete.Name = "rbtn_Delete"
        Me.rbtn_Delete.Text = "Delete"
        '
        'rGrp_Extra
        '
        Me.rGrp_Extra.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_AllAddresses})
        Me.rGrp_Extra.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Extra
        Me.rGrp_Extra.ImageKey = ""
        Me.rGrp_Extra.Key = "rGrp_Addresses"
        Me.rGrp_Extra.Name = "rGrp_Extra"
        Me.rGrp_Extra.Text = "Extra"
        '
        'rbtn_AllAddresses
        '
        Me.rbtn_AllAddresses.ImageIndex = 2
        Me.rbtn_AllAddresses.Key = "rbtn_AllAddresses"
        Me.rbtn_AllAddresses.Name = "rbtn_AllAddresses"
        Me.rbtn_AllAddresses.Text = "All Addresses"
        '
        'rGrp_Shares
        '
        Me.rGrp_Shares.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_PrintShares, Me.rbtn_JointShares})
        Me.rGrp_Shares.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Shares
        Me.rGrp_Shares.ImageKey = ""
        Me.rGrp_Shares.Key = "rGrp_Shares"
        Me.rGrp_Shares.Name = "rGrp_Shares"
        Me.rGrp_Shares.Text = "Shares"
        '
        'rbtn_PrintShares
        '
        Me.rbtn_PrintShares.ImageIndex = 3
        Me.rbtn_PrintShares.Key = "rbtn_PrintShares"
        Me.rbtn_PrintShares.Name = "rbtn_PrintShares"
        Me.rbtn_PrintShares.Text = "Print"
        '
        'rbtn_JointShares
        '
        Me.rbtn_JointShares.ImageIndex = 4
        Me.rbtn_JointShares.Key = "rbtn_JointShares"
        Me.rbtn_JointShares.Name = "rbtn_JointShares"
        Me.rbtn_JointShares.Text = "Joint Holdings"
        '
        'rgrp_AdditionalTypes
        '
        Me.rgrp_AdditionalTypes.CenterItems = True
        Me.rgrp_AdditionalTypes.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_AddTPSC, Me.rbtn_ReappPSC})
        Me.rgrp_AdditionalTypes.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_AdditionalTypes
        Me.rgrp_AdditionalTypes.ImageKey = ""
        Me.rgrp_AdditionalTypes.Key = "rgrp_AdditionalTypes"
        Me.rgrp_AdditionalTypes.Name = "rgrp_AdditionalTypes"
        Me.rgrp_AdditionalTypes.Text = "PSC"
        '
        'rbtn_AddTPSC
        '
        Me.rbtn_AddTPSC.ImageIndex = 5
        Me.rbtn_AddTPSC.Key = "rbtn_AddTPSC"
        Me.rbtn_AddTPSC.Name = "rbtn_AddTPSC"
        Me.rbtn_AddTPSC.Text = "Add"
        '
        'rbtn_ReappPSC
        '
        Me.rbtn_ReappPSC.ImageIndex = 6
        Me.rbtn_ReappPSC.Key = "rbtn_ReappPSC"
        Me.rbtn_ReappPSC.Name = "rbtn_ReappPSC"
        Me.rbtn_ReappPSC.Text = "Re-appoint"
        '
        'rgrp_R64_8
        '
        Me.rgrp_R64_8.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_R64_8})
        Me.rgrp_R64_8.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_R64_8
        Me.rgrp_R64_8.ImageKey = ""
        Me.rgrp_R64_8.Key = "RibbonGroup1"
        Me.rgrp_R64_8.Name = "rgrp_R64_8"
        Me.rgrp_R64_8.Text = "HMRC"
        '
        'ddc_R64_8
        '
        Me.ddc_R64_8.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_64_8SA, Me.ddc_64_8PAYE, Me.ddc_64_8CIS, Me.ddc_ViewAllSubmissions, Me.ddc_PrintForm})
        Me.ddc_R64_8.ImageIndex = 7
        Me.ddc_R64_8.Key = "DropDownCommand1"
        Me.ddc_R64_8.Name = "ddc_R64_8"
        Me.ddc_R64_8.Text = "64-8"
        '
        'ddc_64_8SA
        '
        Me.ddc_64_8SA.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_SA_Authorise, Me.ddc_SA_ReAuthorise, Me.ddc_SA_Activate, Me.ddc_SA_DeActivate, Me.ddc_SA_Status})
        Me.ddc_64_8SA.Key = "DropDownCommand1"
        Me.ddc_64_8SA.Name = "ddc_64_8SA"
        Me.ddc_64_8SA.Text = "SA Online "
        '
        'ddc_SA_Authorise
        '
        Me.ddc_SA_Authorise.Key = "DropDownCommand1"
        Me.ddc_SA_Authorise.Name = "ddc_SA_Authorise"
        Me.ddc_SA_Authorise.Text = "Authorise"
        '
        'ddc_SA_ReAuthorise
        '
        Me.ddc_SA_ReAuthorise.Key = "DropDownCommand2"
        Me.ddc_SA_ReAuthorise.Name = "ddc_SA_ReAuthorise"
        Me.ddc_SA_ReAuthorise.Text = "Re-authorise"
        '
        'ddc_SA_Activate
        '
        Me.ddc_SA_Activate.Key = "DropDownCommand3"
        Me.ddc_SA_Activate.Name = "ddc_SA_Activate"
        Me.ddc_SA_Activate.Text = "Activate"
        '
        'ddc_SA_DeActivate
        '
        Me.ddc_SA_DeActivate.Key = "DropDownCommand4"
        Me.ddc_SA_DeActivate.Name = "ddc_SA_DeActivate"
        Me.ddc_SA_DeActivate.Text = "De-activate"
        '
        'ddc_SA_Status
        '
        Me.ddc_SA_Status.Key = "DropDownCommand5"
        Me.ddc_SA_Status.Name = "ddc_SA_Status"
        Me.ddc_SA_Status.Text = "Status"
        '
        'ddc_64_8PAYE
        '
        Me.ddc_64_8PAYE.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_PAYEAuthorise, Me.ddc_PAYEReAuthorise, Me.ddc_PAYEActivate, Me.ddc_PAYEDeActivate, Me.ddc_PAYEStatus})
        Me.ddc_64_8PAYE.Key = "DropDownCommand1"
        Me.ddc_64_8PAYE.Name = "ddc_64_8PAYE"
        Me.ddc_64_8PAYE.Text = "PAYE Online"
        '
        'ddc_PAYEAuthorise
        '
        Me.ddc_PAYEAuthorise.Key = "DropDownCommand6"
        Me.ddc_PAYEAuthorise.Name = "ddc_PAYEAuthorise"
        Me.ddc_PAYEAuthorise.Text = "Authorise"
        '
        'ddc_PAYEReAuthorise
        '
        Me.ddc_PAYEReAuthorise.Key = "DropDownCommand7"
        Me.ddc_PAYEReAuthorise.Name = "ddc_PAYEReAuthorise"
        Me.ddc_PAYEReAuthorise.Text = "Re-authorise"
        '
        'ddc_PAYEActivate
        '
        Me.ddc_PAYEActivate.Key = "DropDownCommand8"
        Me.ddc_PAYEActivate.Name = "ddc_PAYEActivate"
        Me.ddc_PAYEActivate.Text = "Activate"
        '
        'ddc_PAYEDeActivate
        '
        Me.ddc_PAYEDeActivate.Key = "DropDownCommand9"
        Me.ddc_PAYEDeActivate.Name = "ddc_PAYEDeActivate"
        Me.ddc_PAYEDeActivate.Text = "De-activate"
        '
        'ddc_PAYEStatus
        '
        Me.ddc_PAYEStatus.Key = "DropDownCommand10"
        Me.ddc_PAYEStatus.Name = "ddc_PAYEStatus"
        Me.ddc_PAYEStatus.Text = "Status"
        '
        'ddc_64_8CIS
        '
        Me.ddc_64_8CIS.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_CISAuthorise, Me.ddc_CISReAuthorise, Me.ddc_CISActivate, Me.ddc_CISDeActivate, Me.ddc_CISStatus})
        Me.ddc_64_8CIS.Key = "DropDownCommand2"
        Me.ddc_64_8CIS.Name = "ddc_64_8CIS"
        Me.ddc_64_8CIS.Text = "CIS Online"
        '
        'ddc_CISAuthorise
        '
        Me.ddc_CISAuthorise.Key = "DropDownCommand1"
        Me.ddc_CISAuthorise.Name = "ddc_CISAuthorise"
        Me.ddc_CISAuthorise.Text = "Authorise"
        '
        'ddc_CISReAuthorise
        '
        Me.ddc_CISReAuthorise.Key = "DropDownCommand2"
        Me.ddc_CISReAuthorise.Name = "ddc_CISReAuthorise"
        Me.ddc_CISReAuthorise.Text = "Re-authorise"
        '
        'ddc_CISActivate
        '
        Me.ddc_CISActivate.Key = "DropDownCommand3"
        Me.ddc_CISActivate.Name = "ddc_CISActivate"
        Me.ddc_CISActivate.Text = "Activate"
        '
        'ddc_CISDeActivate
        '
        Me.ddc_CISDeActivate.Key = "DropDownCommand4"
        Me.ddc_CISDeActivate.Name = "ddc_CISDeActivate"
        Me.ddc_CISDeActivate.Text = "De-activate"
        '
        'ddc_CISStatus
        '
        Me.ddc_CISStatus.Key = "DropDownCommand5"
        Me.ddc_CISStatus.Name = "ddc_CISStatus"
        Me.ddc_CISStatus.Text = "Status"
        '
        'ddc_ViewAllSubmissions
        '
        Me.ddc_ViewAllSubmissions.Key = "DropDownCommand1"
        Me.ddc_ViewAllSubmissions.Name = "ddc_ViewAllSubmissions"
        Me.ddc_ViewAllSubmissions.Text = "View Submissions"
        '
        'ddc_PrintForm
        '
        Me.ddc_PrintForm.Key = "DropDownCommand1"
        Me.ddc_PrintForm.Name = "ddc_PrintForm"
        Me.ddc_PrintForm.Text = "Print Form"
        '
        'rgrp_Openspace
        '
        Me.rgrp_Openspace.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_Openspace})
        Me.rgrp_Openspace.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Openspace
        Me.rgrp_Openspace.ImageKey = ""
        Me.rgrp_Openspace.Key = "rgrp_Openspace"
        Me.rgrp_Openspace.Name = "rgrp_Openspace"
        Me.rgrp_Openspace.Text = "Logs"
        '
        'rbtn_Openspace
        '
        Me.rbtn_Openspace.ImageIndex = 8
        Me.rbtn_Openspace.Key = "ButtonCommand1"
        Me.rbtn_Openspace.Name = "rbtn_Openspace"
        Me.rbtn_Openspace.Text = "OpenSpace"
        '
        'rGrp_Reports
        '
        Me.rGrp_Reports.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_ClientReports})
        Me.rGrp_Reports.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Reports
        Me.rGrp_Reports.ImageKey = ""
        Me.rGrp_Reports.Key = "rgrp_reports"
        Me.rGrp_Reports.Name = "rGrp_Reports"
        Me.rGrp_Reports.Text = "Reports"
        '
        'rbtn_ClientReports
        '
        Me.rbtn_ClientReports.ImageIndex = 15
        Me.rbtn_ClientReports.Key = "rbtn_clientreports"
        Me.rbtn_ClientReports.Name = "rbtn_ClientReports"
        Me.rbtn_ClientReports.Text = "Client"
        '
        'rgrp_Control
        '
        Me.rgrp_Control.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.BtArchive, Me.rbtn_Save, Me.btn_Close})
        Me.rgrp_Control.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Control
        Me.rgrp_Control.ImageKey = ""
        Me.rgrp_Control.Key = "rgrp_Control"
        Me.rgrp_Control.Name = "rgrp_Control"
        Me.rgrp_Control.Text = "Control"
        '
        'BtArchive
        '
        Me.BtArchive.ImageIndex = 9
        Me.BtArchive.Key = "BtArchive"
        Me.BtArchive.Name = "BtArchive"
        Me.BtArchive.Text = "Archive"
        '
        'rbtn_Save
        '
        Me.rbtn_Save.ImageIndex = 10
        Me.rbtn_Save.Key = "rbtn_Save"
        Me.rbtn_Save.Name = "rbtn_Save"
        Me.rbtn_Save.Text = "Save"
        '
        'btn_Close
        '
        Me.btn_Close.ImageIndex = 11
        Me.btn_Close.Key = "btn_Close"
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Text = "Close"
        '
        'rtab_MainComms
        '
        Me.rtab_MainComms.AllowMerge = False
        Me.rtab_MainComms.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rgrp_CMove, Me.rgrp_CEdit, Me.rgrp_CControl})
        Me.rtab_MainComms.Key = "RibbonTab1"
        Me.rtab_MainComms.Name = "rtab_MainComms"
        Me.rtab_MainComms.Text = "Documents"
        '
        'rgrp_CMove
        '
        Me.rgrp_CMove.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_CBack, Me.rbtn_CNext})
        Me.rgrp_CMove.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_CMove
        Me.rgrp_CMove.ImageKey = ""
        Me.rgrp_CMove.Key = "rgrp_CMove"
        Me.rgrp_CMove.Name = "rgrp_CMove"
        Me.rgrp_CMove.Text = "Move"
        '
        'rbtn_CBack
        '
        Me.rbtn_CBack.ImageIndex = 0
        Me.rbtn_CBack.Key = "rbtn_CBack"
        Me.rbtn_CBack.Name = "rbtn_CBack"
        Me.rbtn_CBack.Text = "Previous"
        '
        'rbtn_CNext
        '
        Me.rbtn_CNext.ImageIndex = 1
        Me.rbtn_CNext.Key = "rbtn_CNext"
        Me.rbtn_CNext.Name = "rbtn_CNext"
        Me.rbtn_CNext.Text = "Next"
        '
        'rgrp_CEdit
        '
        Me.rgrp_CEdit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_CAdd, Me.rbtn_CEdit, Me.rbtn_CDelete})
        Me.rgrp_CEdit.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_CEdit
        Me.rgrp_CEdit.ImageKey = ""
        Me.rgrp_CEdit.Key = "rgrp_CEdit"
        Me.rgrp_CEdit.Name = "rgrp_CEdit"
        Me.rgrp_CEdit.Text = "Edit"
        '
        'rbtn_CAdd
        '
        Me.rbtn_CAdd.ImageIndex = 12
        Me.rbtn_CAdd.Key = "rbtn_CAdd"
        Me.rbtn_CAdd.Name = "rbtn_CAdd"
        Me.rbtn_CAdd.Text = "Add"
        '
        'rbtn_CEdit
        '
        Me.rbtn_CEdit.ImageIndex = 13
        Me.rbtn_CEdit.Key = "rbtn_CEdit"
        Me.rbtn_CEdit.Name = "rbtn_CEdit"
        Me.rbtn_CEdit.Text = "Edit"
        '
        'rbtn_CDelete
        '
        Me.rbtn_CDelete.ImageIndex = 14
        Me.rbtn_CDelete.Key = "rbtn_CDelete"
        Me.rbtn_CDelete.Name = "rbtn_CDelete"
        Me.rbtn_CDelete.Text = "Delete"
        '
        'rgrp_CControl
        '
        Me.rgrp_CControl.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_CArchive, Me.rbtn_CSave, Me.rbtn_CClose})
        Me.rgrp_CControl.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_CControl
        Me.rgrp_CControl.ImageKey = ""
        Me.rgrp_CControl.Key = "rgrp_CControl"
        Me.rgrp_CControl.Name = "rgrp_CControl"
        Me.rgrp_CControl.Text = "Control"
        '
        'rbtn_CArchive
        '
        Me.rbtn_CArchive.ImageIndex = 9
        Me.rbtn_CArchive.Key = "rbtn_CArchive"
        Me.rbtn_CArchive.Name = "rbtn_CArchive"
        Me.rbtn_CArchive.Text = "Archive"
        '
        'rbtn_CSave
        '
        Me.rbtn_CSave.ImageIndex = 10
        Me.rbtn_CSave.Key = "rbtn_CSave"
        Me.rbtn_CSave.Name = "rbtn_CSave"
        Me.rbtn_CSave.Text = "Save"
        '
        'rbtn_CClose
        '
        Me.rbtn_CClose.ImageIndex = 11
        Me.rbtn_CClose.Key = "rbtn_CClose"
        Me.rbtn_CClose.Name = "rbtn_CClose"
        Me.rbtn_CClose.Text = "Close"
        '
        'ribTab_Reports
        '
        Me.ribTab_Reports.Key = "KeyReports"
        Me.ribTab_Reports.Name = "ribTab_Reports"
        Me.ribTab_Reports.Text = "Reports"
        '
        'jst_PSCCon
        '
        Me.jst_PSCCon.AutoPopDelay = 7500
        Me.jst_PSCCon.ImageList = Nothing
        Me.jst_PSCCon.InitialDelay = 450
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'pnlDownload
        '
        Me.pnlDownload.Id = New System.Guid("c53c4c02-e843-4e72-bbd9-ded1962a4531")
        Me.UiPanelManager1.Panels.Add(Me.pnlDownload)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("c53c4c02-e843-4e72-bbd9-ded1962a4531"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(367, 470), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("c53c4c02-e843-4e72-bbd9-ded1962a4531"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'pnlDownload
        '
        Me.pnlDownload.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.pnlDownload.Closed = True
        Me.pnlDownload.InnerContainer = Me.pnlDownloadContainer
        Me.pnlDownload.Location = New System.Drawing.Point(3, 118)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.Size = New System.Drawing.Size(367, 470)
        Me.pnlDownload.TabIndex = 4
        Me.pnlDownload.Text = "Download Differences"
        '
        'pnlDownloadContainer
        '
        Me.pnlDownloadContainer.Controls.Add(Me.btn_Update)
        Me.pnlDownloadContainer.Controls.Add(Me.grdOfficerDownloadDiffs)
        Me.pnlDownloadContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlDownloadContainer.Name = "pnlDownloadContainer"
        Me.pnlDownloadContainer.Size = New System.Drawing.Size(367, 470)
        Me.pnlDownloadContainer.TabIndex = 0
        '
        'btn_Update
        '
        Me.btn_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Update.Location = New System.Drawing.Point(264, 444)
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.Size = New System.Drawing.Size(91, 23)
        Me.btn_Update.TabIndex = 2
        Me.btn_Update.Text = "Update"
        '
        'grdOfficerDownloadDiffs
        '
        Me.grdOfficerDownloadDiffs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grdOfficerDownloadDiffs.ColumnAutoResize = True
        GridEXLayout4.LayoutString = resources.GetString("grdOfficerDownloadDiffs_DesignTimeLayout.LayoutString")
        Me.grdOfficerDownloadDiffs.DesignTimeLayout = GridEXLayout4
        Me.grdOfficerDownloadDiffs.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdOfficerDownloadDiffs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Hidden
        Me.grdOfficerDownloadDiffs.GroupByBoxVisible = False
        Me.grdOfficerDownloadDiffs.Location = New System.Drawing.Point(0, 0)
        Me.grdOfficerDownloadDiffs.Name = "grdOfficerDownloadDiffs"
        Me.grdOfficerDownloadDiffs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdOfficerDownloadDiffs.Size = New System.Drawing.Size(367, 414)
        Me.grdOfficerDownloadDiffs.TabIndex = 1
        '
        'ep_Warn
        '
        Me.ep_Warn.ContainerControl = Me
        Me.ep_Warn.Icon = CType(resources.GetObject("ep_Warn.Icon"), System.Drawing.Icon)
        '
        'FrmPersonMaintain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(1024, 678)
        Me.Controls.Add(Me.UiLinks)
        Me.Controls.Add(Me.cb_Add_JSHNames)
        Me.Controls.Add(Me.pnlDownload)
        Me.Controls.Add(Me.rib_Person)
        Me.Controls.Add(Me.ribSBPerson)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPersonMaintain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.UiLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiLinks.ResumeLayout(False)
        Me.UiTabPerson.ResumeLayout(False)
        Me.UiTabPerson.PerformLayout()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.tp_Address1.ResumeLayout(False)
        Me.tp_Address1.PerformLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Address2.ResumeLayout(False)
        Me.tp_Address2.PerformLayout()
        CType(Me.MCountryCombo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Address3.ResumeLayout(False)
        Me.tp_Address3.PerformLayout()
        CType(Me.MCountryCombo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPractice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiPractice.ResumeLayout(False)
        Me.tp_Detail.ResumeLayout(False)
        Me.pnlBoth.ResumeLayout(False)
        Me.pnlBoth.PerformLayout()
        Me.PnlOfficer.ResumeLayout(False)
        Me.PnlOfficer.PerformLayout()
        Me.pnlCorpBoth.ResumeLayout(False)
        Me.pnlCorpBoth.PerformLayout()
        Me.PnlAuth.ResumeLayout(False)
        Me.PnlAuth.PerformLayout()
        Me.pnlCharity.ResumeLayout(False)
        Me.pnlCharity.PerformLayout()
        CType(Me.cboCountryOfLegislation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlCorp.ResumeLayout(False)
        Me.PnlCorp.PerformLayout()
        Me.pnlIndividual.ResumeLayout(False)
        Me.pnlIndividual.PerformLayout()
        Me.tp_Practice.ResumeLayout(False)
        Me.tp_Practice.PerformLayout()
        CType(Me.mccAssignedTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabDistGroups.ResumeLayout(False)
        CType(Me.grdGroupsAndSubGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabOfficer.ResumeLayout(False)
        Me.UiTabOfficer.PerformLayout()
        Me.PnlOfficerNames.ResumeLayout(False)
        Me.PnlOfficerNames.PerformLayout()
        Me.PnlOcc.ResumeLayout(False)
        Me.PnlOcc.PerformLayout()
        Me.gp_Auth.ResumeLayout(False)
        Me.gp_Auth.PerformLayout()
        Me.gp_MoveAddress.ResumeLayout(False)
        Me.gp_ServiceAddress.ResumeLayout(False)
        Me.gp_ServiceAddress.PerformLayout()
        Me.gp_OfficerType.ResumeLayout(False)
        Me.gp_OfficerType.PerformLayout()
        Me.PnlServiceAddress.ResumeLayout(False)
        Me.PnlServiceAddress.PerformLayout()
        CType(Me.MServiceCountry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_PSC.ResumeLayout(False)
        Me.tp_PSC.PerformLayout()
        Me.pnlPSCConditions.ResumeLayout(False)
        Me.pnlPSCConditions.PerformLayout()
        CType(Me.gb_Restrictions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_Restrictions.ResumeLayout(False)
        Me.gb_Restrictions.PerformLayout()
        CType(Me.gb_Conditions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_Conditions.ResumeLayout(False)
        Me.gb_Conditions.PerformLayout()
        Me.PnlServiceAddressPSC.ResumeLayout(False)
        Me.PnlServiceAddressPSC.PerformLayout()
        CType(Me.MServiceCountryPSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_ServiceAddressPSC.ResumeLayout(False)
        Me.gp_ServiceAddressPSC.PerformLayout()
        Me.UiTabShare.ResumeLayout(False)
        CType(Me.GrdAllocated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiAllRoles.ResumeLayout(False)
        CType(Me.GrdAllRoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiStatus.ResumeLayout(False)
        CType(Me.UiCHData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiCHData.ResumeLayout(False)
        Me.tp_CHOfficer.ResumeLayout(False)
        Me.PnlOfficerChanges.ResumeLayout(False)
        Me.PnlOfficerChanges.PerformLayout()
        Me.pnlIndChanges.ResumeLayout(False)
        Me.pnlIndChanges.PerformLayout()
        Me.PnlCorpChanges.ResumeLayout(False)
        Me.PnlCorpChanges.PerformLayout()
        Me.tp_CHPSC.ResumeLayout(False)
        Me.pnlPSCChanges.ResumeLayout(False)
        Me.pnlPSCChanges.PerformLayout()
        Me.PnlCorpChangesPSC.ResumeLayout(False)
        Me.PnlCorpChangesPSC.PerformLayout()
        Me.pnlIndChangesPSC.ResumeLayout(False)
        Me.pnlIndChangesPSC.PerformLayout()
        Me.UiServices.ResumeLayout(False)
        CType(Me.grd_JobsAndServices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiComms.ResumeLayout(False)
        CType(Me.grd_Comms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_PartnershipMembers.ResumeLayout(False)
        CType(Me.grd_PartnershipMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiLink.ResumeLayout(False)
        CType(Me.grd_Links, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiDocuments.ResumeLayout(False)
        CType(Me.GrdDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChangeAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OnlineMandatory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rib_Person, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDownload.ResumeLayout(False)
        Me.pnlDownloadContainer.ResumeLayout(False)
        CType(Me.grdOfficerDownloadDiffs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ep_Warn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
