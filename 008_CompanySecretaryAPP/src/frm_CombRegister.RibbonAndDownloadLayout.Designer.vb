Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CombRegister))
        Dim MCompanyType_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grdCompanyDownloadDiffs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grdOfficerDownloadDiffs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grdPSCDownloadDiffs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grdShareCapitalDownloadDiffs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grd_ShareHoldingsDiffs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        tb_PostTown2.Location = New System.Drawing.Point(91, 52)
        tb_PostTown2.MaxLength = 50
        tb_PostTown2.Name = "tb_PostTown2"
        tb_PostTown2.Size = New System.Drawing.Size(275, 21)
        tb_PostTown2.TabIndex = 2
        tb_PostTown2.Tag = "c"
        tb_Street2.BackColor = System.Drawing.Color.White
        tb_Street2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        tb_Street2.Location = New System.Drawing.Point(91, 29)
        tb_Street2.MaxLength = 50
        tb_Street2.Name = "tb_Street2"
        tb_Street2.Size = New System.Drawing.Size(275, 21)
        tb_Street2.TabIndex = 1
        tb_Street2.Tag = "c"
        tb_Premise2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        tb_Premise2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        tb_Premise2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        tb_Premise2.Location = New System.Drawing.Point(91, 6)
        tb_Premise2.MaxLength = 50
        tb_Premise2.Name = "tb_Premise2"
        tb_Premise2.Size = New System.Drawing.Size(275, 21)
        tb_Premise2.TabIndex = 0
        tb_Premise2.Tag = "c"
        MCompanyType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        MCompanyType.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        MCompanyType.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        MCompanyType.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MCompanyType_DesignTimeLayout.LayoutString = resources.GetString("MCompanyType_DesignTimeLayout.LayoutString")
        Me.MCompanyType.DesignTimeLayout = MCompanyType_DesignTimeLayout
        Me.MCompanyType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MCompanyType.Location = New System.Drawing.Point(96, 62)
        Me.MCompanyType.MaxLength = 100
        Me.MCompanyType.Name = "MCompanyType"
        Me.MCompanyType.SelectedIndex = -1
        Me.MCompanyType.SelectedItem = Nothing
        Me.MCompanyType.Size = New System.Drawing.Size(350, 21)
        Me.MCompanyType.TabIndex = 2
        Me.MCompanyType.Tag = "c"
        lb_CompanyType.AutoSize = True
        lb_CompanyType.BackColor = System.Drawing.Color.Transparent
        lb_CompanyType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lb_CompanyType.Location = New System.Drawing.Point(12, 66)
        lb_CompanyType.Name = "lb_CompanyType"
        lb_CompanyType.Size = New System.Drawing.Size(63, 15)
        lb_CompanyType.TabIndex = 6
        lb_CompanyType.Text = "Client type"
        '
        'bt_LastName
        '
        bt_LastName.Location = New System.Drawing.Point(452, 13)
        bt_LastName.Name = "bt_LastName"
        bt_LastName.Size = New System.Drawing.Size(25, 23)
        bt_LastName.TabIndex = 3
        bt_LastName.Text = "..."
        ToolTip1.SetToolTip(bt_LastName, "Last Name")
        bt_LastName.UseVisualStyleBackColor = True
        tb_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        tb_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        tb_CompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tb_CompanyName.Location = New System.Drawing.Point(96, 14)
        tb_CompanyName.MaxLength = 160
        tb_CompanyName.Name = "tb_CompanyName"
        tb_CompanyName.Size = New System.Drawing.Size(350, 21)
        tb_CompanyName.TabIndex = 0
        tb_CompanyName.Tag = "c"
        lb_ClientRef.AutoSize = True
        lb_ClientRef.BackColor = System.Drawing.Color.Transparent
        lb_ClientRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lb_ClientRef.Location = New System.Drawing.Point(12, 43)
        lb_ClientRef.Name = "lb_ClientRef"
        lb_ClientRef.Size = New System.Drawing.Size(53, 15)
        lb_ClientRef.TabIndex = 5
        lb_ClientRef.Text = "Client ID"
        tb_ClientRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        tb_ClientRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tb_ClientRef.Location = New System.Drawing.Point(96, 38)
        tb_ClientRef.MaxLength = 15
        tb_ClientRef.Name = "tb_ClientRef"
        tb_ClientRef.Size = New System.Drawing.Size(150, 21)
        tb_ClientRef.TabIndex = 1
        lb_CoName.AutoSize = True
        lb_CoName.BackColor = System.Drawing.Color.Transparent
        lb_CoName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lb_CoName.Location = New System.Drawing.Point(12, 17)
        lb_CoName.Name = "lb_CoName"
        lb_CoName.Size = New System.Drawing.Size(73, 15)
        lb_CoName.TabIndex = 4
        lb_CoName.Text = "Client name"
        '
        'ChangeAction
        '
        Me.ChangeAction.ContainerControl = Me
        Me.ChangeAction.Icon = CType(resources.GetObject("ChangeAction.Icon"), System.Drawing.Icon)
        '
        'ctxmnu_Add
        '
        ctxmnu_Add.Name = "ctxmnu_Add"
        ctxmnu_Add.Size = New System.Drawing.Size(152, 22)
        ctxmnu_Add.Text = "Add Service"
        '
        'ctxmnu_New
        '
        ctxmnu_New.Name = "ctxmnu_New"
        ctxmnu_New.Size = New System.Drawing.Size(152, 22)
        ctxmnu_New.Text = "New Service"
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'rbn_StatusBar
        '
        Me.rbn_StatusBar.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.pnlStatus})
        Me.rbn_StatusBar.Location = New System.Drawing.Point(0, 613)
        Me.rbn_StatusBar.Name = "rbn_StatusBar"
        Me.rbn_StatusBar.RightPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.TlStripLabel})
        Me.rbn_StatusBar.Size = New System.Drawing.Size(874, 23)
        Me.rbn_StatusBar.SuperTipComponent.AutoPopDelay = 2000
        Me.rbn_StatusBar.SuperTipComponent.ImageList = Nothing
        Me.rbn_StatusBar.TabIndex = 12
        Me.rbn_StatusBar.Text = "rbn_StatusBar"
        Me.rbn_StatusBar.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'pnlStatus
        '
        Me.pnlStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStatus.ForegroundStyle.FontBold = New System.Nullable(Of Boolean)(False)
        Me.pnlStatus.Key = "StatusBarPanel1"
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.PanelBehavior = Janus.Windows.Ribbon.PanelBehavior.Combo
        Me.pnlStatus.Text = "Loading"
        Me.pnlStatus.Width = 200
        '
        'TlStripLabel
        '
        Me.TlStripLabel.Key = "TlStripLabel"
        Me.TlStripLabel.Name = "TlStripLabel"
        '
        'rib_CombReg
        '
        Me.rib_CombReg.AllowMinimize = False
        Me.rib_CombReg.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><T" & _
            "ext>File</Text></BackstageMenu>"
        Me.rib_CombReg.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.MinimizeCloseBox
        Me.rib_CombReg.EnableGlassEffect = False
        Me.rib_CombReg.FirstTabOffset = 0
        Me.rib_CombReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rib_CombReg.HelpButton.Image = CType(resources.GetObject("rib_CombReg.HelpButton.Image"), System.Drawing.Image)
        Me.rib_CombReg.HelpButton.Key = "HelpButton"
        Me.rib_CombReg.ImageList = Me.ilRibbon
        Me.rib_CombReg.Location = New System.Drawing.Point(0, 0)
        Me.rib_CombReg.MinimizeOnDoubleClick = False
        Me.rib_CombReg.Name = "rib_CombReg"
        Me.rib_CombReg.ShowCustomizeButton = False
        Me.rib_CombReg.ShowQuickCustomizeMenu = False
        Me.rib_CombReg.Size = New System.Drawing.Size(874, 148)
        Me.rib_CombReg.SuperTipComponent.AutoPopDelay = 2000
        Me.rib_CombReg.SuperTipComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rib_CombReg.SuperTipComponent.ImageList = Me.ilRibbon
        Me.rib_CombReg.TabIndex = 13
        Me.rib_CombReg.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtab_Main, Me.rtab_MainComms, Me.ribTab_Reports})
        Me.rib_CombReg.Text = ""
        Me.rib_CombReg.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'ilRibbon
        '
        Me.ilRibbon.ImageStream = CType(resources.GetObject("ilRibbon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilRibbon.TransparentColor = System.Drawing.Color.Transparent
        Me.ilRibbon.Images.SetKeyName(0, "PreviousBlue")
        Me.ilRibbon.Images.SetKeyName(1, "NextBlue")
        Me.ilRibbon.Images.SetKeyName(2, "CheckCH")
        Me.ilRibbon.Images.SetKeyName(3, "ARCS")
        Me.ilRibbon.Images.SetKeyName(4, "SAIL")
        Me.ilRibbon.Images.SetKeyName(5, "AllAdrs")
        Me.ilRibbon.Images.SetKeyName(6, "EventLogs")
        Me.ilRibbon.Images.SetKeyName(7, "Logs")
        Me.ilRibbon.Images.SetKeyName(8, "Activate")
        Me.ilRibbon.Images.SetKeyName(9, "BRAROZOLogo")
        Me.ilRibbon.Images.SetKeyName(10, "Archive")
        Me.ilRibbon.Images.SetKeyName(11, "Save")
        Me.ilRibbon.Images.SetKeyName(12, "Close")
        Me.ilRibbon.Images.SetKeyName(13, "AddAThing")
        Me.ilRibbon.Images.SetKeyName(14, "EditAThing")
        Me.ilRibbon.Images.SetKeyName(15, "DeleteAThing")
        Me.ilRibbon.Images.SetKeyName(16, "History")
        Me.ilRibbon.Images.SetKeyName(17, "648")
        Me.ilRibbon.Images.SetKeyName(18, "Template")
        Me.ilRibbon.Images.SetKeyName(19, "Reports")
        '
        'rtab_Main
        '
        Me.rtab_Main.AllowMerge = False
        Me.rtab_Main.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rGrp_Move, Me.rGrp_Secretary, Me.rGrp_Edit, Me.rgrp_R64_8, Me.rgrp_Extra, Me.rgrp_Openspace, Me.rGrp_Reports, Me.rGrp_Control})
        Me.rtab_Main.Key = "rtab_Main"
        Me.rtab_Main.Name = "rtab_Main"
        Me.rtab_Main.Text = "Main"
        '
        'rGrp_Move
        '
        Me.rGrp_Move.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Back, Me.btn_Next})
        Me.rGrp_Move.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Move
        Me.rGrp_Move.ImageKey = ""
        Me.rGrp_Move.Key = "rGrp_Move"
        Me.rGrp_Move.Name = "rGrp_Move"
        Me.rGrp_Move.Text = "Move"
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
        'rGrp_Secretary
        '
        Me.rGrp_Secretary.AllowAutoSizeItems = False
        Me.rGrp_Secretary.CenterItems = True
        Me.rGrp_Secretary.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rlbl_Spacer, Me.bt_Check, Me.UiAnnualReturn, Me.rbtn_PSCReg, Me.bt_Sail, Me.bt_EventLogs, Me.btn_FilingHistoryDownload, Me.UiBtn_Activate})
        Me.rGrp_Secretary.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Secretary
        Me.rGrp_Secretary.ImageKey = ""
        Me.rGrp_Secretary.Key = "rGrp_Secretary"
        Me.rGrp_Secretary.Name = "rGrp_Secretary"
        Me.rGrp_Secretary.Text = "Company Secretary"
        '
        'rlbl_Spacer
        '
        Me.rlbl_Spacer.Key = "rlbl_Spacer"
        Me.rlbl_Spacer.Name = "rlbl_Spacer"
        '
        'bt_Check
        '
        Me.bt_Check.ImageIndex = 2
        Me.bt_Check.Key = "bt_Check"
        Me.bt_Check.Name = "bt_Check"
        Me.bt_Check.Text = "Data Check"
        '
        'UiAnnualReturn
        '
        Me.UiAnnualReturn.ImageIndex = 3
        Me.UiAnnualReturn.Key = "UiAnnualReturn"
        Me.UiAnnualReturn.Name = "UiAnnualReturn"
        Me.UiAnnualReturn.Text = "Confirmation Statement"
        '
        'rbtn_PSCReg
        '
        Me.rbtn_PSCReg.Image = CType(resources.GetObject("rbtn_PSCReg.Image"), System.Drawing.Image)
        Me.rbtn_PSCReg.Key = "rbtn_PSCReg"
        Me.rbtn_PSCReg.Name = "rbtn_PSCReg"
        Me.rbtn_PSCReg.Text = "PSC Register"
        Me.rbtn_PSCReg.Visible = False
        '
        'bt_Sail
        '
        Me.bt_Sail.ImageIndex = 4
        Me.bt_Sail.Key = "bt_Sail"
        Me.bt_Sail.Name = "bt_Sail"
        Me.bt_Sail.Text = "SAIL Address"
        '
        'bt_EventLogs
        '
        Me.bt_EventLogs.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_EventLogs, Me.bt_eLogs, Me.rbtn_PSCLogs})
        Me.bt_EventLogs.ImageIndex = 7
        Me.bt_EventLogs.Key = "bt_EventLogs"
        Me.bt_EventLogs.Name = "bt_EventLogs"
        Me.bt_EventLogs.Text = "Logs"
        '
        'ddc_EventLogs
        '
        Me.ddc_EventLogs.Image = CType(resources.GetObject("ddc_EventLogs.Image"), System.Drawing.Image)
        Me.ddc_EventLogs.Key = "ddc_EventLogs"
        Me.ddc_EventLogs.Name = "ddc_EventLogs"
        Me.ddc_EventLogs.Text = "Event Log"
        '
        'bt_eLogs
        '
        Me.bt_eLogs.Image = CType(resources.GetObject("bt_eLogs.Image"), System.Drawing.Image)
        Me.bt_eLogs.Key = "bt_eLogs"
        Me.bt_eLogs.Name = "bt_eLogs"
        Me.bt_eLogs.Text = "e-Log"
        '
        'rbtn_PSCLogs
        '
        Me.rbtn_PSCLogs.Image = CType(resources.GetObject("rbtn_PSCLogs.Image"), System.Drawing.Image)
        Me.rbtn_PSCLogs.Key = "rbtn_PSCLogs"
        Me.rbtn_PSCLogs.Name = "rbtn_PSCLogs"
        Me.rbtn_PSCLogs.Text = "PSC Log"
        '
        'btn_FilingHistoryDownload
        '
        Me.btn_FilingHistoryDownload.ImageIndex = 16
        Me.btn_FilingHistoryDownload.Key = "btn_FilingHistoryDownload"
        Me.btn_FilingHistoryDownload.Name = "btn_FilingHistoryDownload"
        Me.btn_FilingHistoryDownload.Text = "Documents"
        '
        'UiBtn_Activate
        '
        Me.UiBtn_Activate.ImageIndex = 8
        Me.UiBtn_Activate.Key = "UiBtn_Activate"
        Me.UiBtn_Activate.Name = "UiBtn_Activate"
        Me.UiBtn_Activate.Text = "Activate"
        '
        'rGrp_Edit
        '
        Me.rGrp_Edit.CenterItems = True
        Me.rGrp_Edit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_DD_Add, Me.rbtn_Add, Me.rbtn_Edit, Me.rbtn_Delete, Me.rbtn_Template})
        Me.rGrp_Edit.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Edit
        Me.rGrp_Edit.ImageKey = ""
        Me.rGrp_Edit.Key = "rGrp_Edit"
        Me.rGrp_Edit.Name = "rGrp_Edit"
        Me.rGrp_Edit.Text = "Edit"
        Me.rGrp_Edit.Visible = False
        '
        'rbtn_DD_Add
        '
        Me.rbtn_DD_Add.ImageIndex = 13
        Me.rbtn_DD_Add.Key = "rbtn_DD_Add"
        Me.rbtn_DD_Add.Name = "rbtn_DD_Add"
        Me.rbtn_DD_Add.Text = "Add"
        '
        'rbtn_Add
        '
        Me.rbtn_Add.ImageIndex = 13
        Me.rbtn_Add.Key = "rbtn_Add"
        Me.rbtn_Add.Name = "rbtn_Add"
        Me.rbtn_Add.Text = "Add"
        '
        'rbtn_Edit
        '
        Me.rbtn_Edit.ImageIndex = 14
        Me.rbtn_Edit.Key = "rbtn_Edit"
        Me.rbtn_Edit.Name = "rbtn_Edit"
        Me.rbtn_Edit.Text = "Edit"
        '
        'rbtn_Delete
        '
        Me.rbtn_Delete.ImageIndex = 15
        Me.rbtn_Delete.Key = "rbtn_Delete"
        Me.rbtn_Delete.Name = "rbtn_Delete"
        Me.rbtn_Delete.Text = "Delete"
        '
        'rbtn_Template
        '
        Me.rbtn_Template.ImageIndex = 18
        Me.rbtn_Template.Key = "rbtn_Template"
        Me.rbtn_Template.Name = "rbtn_Template"
        Me.rbtn_Template.Text = "Template"
        '
        'rgrp_R64_8
        '
        Me.rgrp_R64_8.AllowAutoSizeItems = False
        Me.rgrp_R64_8.CenterItems = True
        Me.rgrp_R64_8.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_64_8Submit})
        Me.rgrp_R64_8.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_R64_8
        Me.rgrp_R64_8.ImageKey = ""
        Me.rgrp_R64_8.Key = "rgrp_r64_8"
        Me.rgrp_R64_8.Name = "rgrp_R64_8"
        Me.rgrp_R64_8.Text = "HMRC"
        '
        'ddc_64_8Submit
        '
        Me.ddc_64_8Submit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_64_8Corporation, Me.ddc_EmployerPAYE, Me.ddc_CIS, Me.ddc_64_8SA, Me.ddc_ViewAllSubmissions, Me.ddc_PrintForm})
        Me.ddc_64_8Submit.ImageIndex = 17
        Me.ddc_64_8Submit.Key = "ddc_64_8submit"
        Me.ddc_64_8Submit.Name = "ddc_64_8Submit"
        Me.ddc_64_8Submit.Text = "64-8"
        '
        'ddc_64_8Corporation
        '
        Me.ddc_64_8Corporation.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_64_8CTAuthorise, Me.ddc_64_8CTReAuthorise, Me.ddc_64_8CTActivate, Me.ddc_64_8CTDeActivate, Me.ddc_64_8CTStatus})
        Me.ddc_64_8Corporation.Key = "ddc_64_8corporation"
        Me.ddc_64_8Corporation.Name = "ddc_64_8Corporation"
        Me.ddc_64_8Corporation.Text = "CT Online"
        '
        'ddc_64_8CTAuthorise
        '
        Me.ddc_64_8CTAuthorise.Key = "DropDownCommand1"
        Me.ddc_64_8CTAuthorise.Name = "ddc_64_8CTAuthorise"
        Me.ddc_64_8CTAuthorise.Text = "Authorise"
        '
        'ddc_64_8CTReAuthorise
        '
        Me.ddc_64_8CTReAuthorise.Key = "DropDownCommand1"
        Me.ddc_64_8CTReAuthorise.Name = "ddc_64_8CTReAuthorise"
        Me.ddc_64_8CTReAuthorise.Text = "Re-authorise"
        '
        'ddc_64_8CTActivate
        '
        Me.ddc_64_8CTActivate.Key = "DropDownCommand2"
        Me.ddc_64_8CTActivate.Name = "ddc_64_8CTActivate"
        Me.ddc_64_8CTActivate.Text = "Activate"
        '
        'ddc_64_8CTDeActivate
        '
        Me.ddc_64_8CTDeActivate.Key = "DropDownCommand1"
        Me.ddc_64_8CTDeActivate.Name = "ddc_64_8CTDeActivate"
        Me.ddc_64_8CTDeActivate.Text = "De-activate"
        '
        'ddc_64_8CTStatus
        '
        Me.ddc_64_8CTStatus.Key = "DropDownCommand1"
        Me.ddc_64_8CTStatus.Name = "ddc_64_8CTStatus"
        Me.ddc_64_8CTStatus.Text = "Status"
        '
        'ddc_EmployerPAYE
        '
        Me.ddc_EmployerPAYE.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_PAYEAuthorise, Me.ddc_PAYEReAuthorise, Me.ddc_PAYEActivate, Me.ddc_PAYEDeActivate, Me.ddc_PAYEStatus})
        Me.ddc_EmployerPAYE.Key = "ddc_employerpaye"
        Me.ddc_EmployerPAYE.Name = "ddc_EmployerPAYE"
        Me.ddc_EmployerPAYE.Text = "PAYE Online"
        '
        'ddc_PAYEAuthorise
        '
        Me.ddc_PAYEAuthorise.Key = "DropDownCommand1"
        Me.ddc_PAYEAuthorise.Name = "ddc_PAYEAuthorise"
        Me.ddc_PAYEAuthorise.Text = "Authorise"
        '
        'ddc_PAYEReAuthorise
        '
        Me.ddc_PAYEReAuthorise.Key = "DropDownCommand1"
        Me.ddc_PAYEReAuthorise.Name = "ddc_PAYEReAuthorise"
        Me.ddc_PAYEReAuthorise.Text = "Re-authorise"
        '
        'ddc_PAYEActivate
        '
        Me.ddc_PAYEActivate.Key = "DropDownCommand1"
        Me.ddc_PAYEActivate.Name = "ddc_PAYEActivate"
        Me.ddc_PAYEActivate.Text = "Activate"
        '
        'ddc_PAYEDeActivate
        '
        Me.ddc_PAYEDeActivate.Key = "DropDownCommand1"
        Me.ddc_PAYEDeActivate.Name = "ddc_PAYEDeActivate"
        Me.ddc_PAYEDeActivate.Text = "De-activate"
        '
        'ddc_PAYEStatus
        '
        Me.ddc_PAYEStatus.Key = "DropDownCommand1"
        Me.ddc_PAYEStatus.Name = "ddc_PAYEStatus"
        Me.ddc_PAYEStatus.Text = "Status"
        '
        'ddc_CIS
        '
        Me.ddc_CIS.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_CISAuthorise, Me.ddc_CISReAuthorise, Me.ddc_CISActivate, Me.ddc_CISDeActivate, Me.ddc_CISStatus})
        Me.ddc_CIS.Key = "ddc_cis"
        Me.ddc_CIS.Name = "ddc_CIS"
        Me.ddc_CIS.Text = "CIS Online"
        '
        'ddc_CISAuthorise
        '
        Me.ddc_CISAuthorise.Key = "DropDownCommand1"
        Me.ddc_CISAuthorise.Name = "ddc_CISAuthorise"
        Me.ddc_CISAuthorise.Text = "Authorise"
        '
        'ddc_CISReAuthorise
        '
        Me.ddc_CISReAuthorise.Key = "DropDownCommand1"
        Me.ddc_CISReAuthorise.Name = "ddc_CISReAuthorise"
        Me.ddc_CISReAuthorise.Text = "Re-authorise"
        '
        'ddc_CISActivate
        '
        Me.ddc_CISActivate.Key = "DropDownCommand1"
        Me.ddc_CISActivate.Name = "ddc_CISActivate"
        Me.ddc_CISActivate.Text = "Activate"
        '
        'ddc_CISDeActivate
        '
        Me.ddc_CISDeActivate.Key = "DropDownCommand1"
        Me.ddc_CISDeActivate.Name = "ddc_CISDeActivate"
        Me.ddc_CISDeActivate.Text = "De-activate"
        '
        'ddc_CISStatus
        '
        Me.ddc_CISStatus.Key = "DropDownCommand1"
        Me.ddc_CISStatus.Name = "ddc_CISStatus"
        Me.ddc_CISStatus.Text = "Status"
        '
        'ddc_64_8SA
        '
        Me.ddc_64_8SA.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddc_SAAuthorise, Me.ddc_SAReAuthorise, Me.ddc_SAActivate, Me.ddc_SADeActivate, Me.ddc_SAStatus})
        Me.ddc_64_8SA.Key = "DropDownCommand1"
        Me.ddc_64_8SA.Name = "ddc_64_8SA"
        Me.ddc_64_8SA.Text = "SA Online"
        '
        'ddc_SAAuthorise
        '
        Me.ddc_SAAuthorise.Key = "DropDownCommand1"
        Me.ddc_SAAuthorise.Name = "ddc_SAAuthorise"
        Me.ddc_SAAuthorise.Text = "Authorise"
        '
        'ddc_SAReAuthorise
        '
        Me.ddc_SAReAuthorise.Key = "DropDownCommand2"
        Me.ddc_SAReAuthorise.Name = "ddc_SAReAuthorise"
        Me.ddc_SAReAuthorise.Text = "Re-authorise"
        '
        'ddc_SAActivate
        '
        Me.ddc_SAActivate.Key = "DropDownCommand3"
        Me.ddc_SAActivate.Name = "ddc_SAActivate"
        Me.ddc_SAActivate.Text = "Activate"
        '
        'ddc_SADeActivate
        '
        Me.ddc_SADeActivate.Key = "DropDownCommand4"
        Me.ddc_SADeActivate.Name = "ddc_SADeActivate"
        Me.ddc_SADeActivate.Text = "De-activate"
        '
        'ddc_SAStatus
        '
        Me.ddc_SAStatus.Key = "DropDownCommand5"
        Me.ddc_SAStatus.Name = "ddc_SAStatus"
        Me.ddc_SAStatus.Text = "Status"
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
        'rgrp_Extra
        '
        Me.rgrp_Extra.AllowAutoSizeItems = False
        Me.rgrp_Extra.CenterItems = True
        Me.rgrp_Extra.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_AllAddress})
        Me.rgrp_Extra.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Extra
        Me.rgrp_Extra.ImageKey = ""
        Me.rgrp_Extra.Key = "rgrp_Extra"
        Me.rgrp_Extra.Name = "rgrp_Extra"
        Me.rgrp_Extra.Text = "Extra"
        '
        'rbtn_AllAddress
        '
        Me.rbtn_AllAddress.ImageIndex = 5
        Me.rbtn_AllAddress.Key = "rbtn_AllAddress"
        Me.rbtn_AllAddress.Name = "rbtn_AllAddress"
        Me.rbtn_AllAddress.Text = "All Addresses"
        '
        'rgrp_Openspace
        '
        Me.rgrp_Openspace.AllowAutoSizeItems = False
        Me.rgrp_Openspace.CenterItems = True
        Me.rgrp_Openspace.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_Openspace})
        Me.rgrp_Openspace.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Openspace
        Me.rgrp_Openspace.ImageKey = ""
        Me.rgrp_Openspace.Key = "rgrp_openspace"
        Me.rgrp_Openspace.Name = "rgrp_Openspace"
        Me.rgrp_Openspace.Text = "Logging"
        '
        'rbtn_Openspace
        '
        Me.rbtn_Openspace.ImageIndex = 9
        Me.rbtn_Openspace.Key = "rbtn_Openspace"
        Me.rbtn_Openspace.Name = "rbtn_Openspace"
        Me.rbtn_Openspace.Text = "OpenSpace"
        '
        'rGrp_Reports
        '
        Me.rGrp_Reports.AllowAutoSizeItems = False
        Me.rGrp_Reports.CenterItems = True
        Me.rGrp_Reports.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_ClientReports})
        Me.rGrp_Reports.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Reports
        Me.rGrp_Reports.ImageKey = ""
        Me.rGrp_Reports.Key = "rgrp_reports"
        Me.rGrp_Reports.Name = "rGrp_Reports"
        Me.rGrp_Reports.Text = "Reports"
        '
        'rbtn_ClientReports
        '
        Me.rbtn_ClientReports.ImageIndex = 19
        Me.rbtn_ClientReports.Key = "rbtn_clientreports"
        Me.rbtn_ClientReports.Name = "rbtn_ClientReports"
        Me.rbtn_ClientReports.Text = "Client"
        '
        'rGrp_Control
        '
        Me.rGrp_Control.AllowAutoSizeItems = False
        Me.rGrp_Control.CenterItems = True
        Me.rGrp_Control.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.BtArchive, Me.rbtn_Save, Me.bt_Close})
        Me.rGrp_Control.DialogButtonSuperTipSettings.ImageListProvider = Me.rGrp_Control
        Me.rGrp_Control.Image = CType(resources.GetObject("rGrp_Control.Image"), System.Drawing.Image)
        Me.rGrp_Control.ImageKey = ""
        Me.rGrp_Control.Key = "rGrp_Control"
        Me.rGrp_Control.Name = "rGrp_Control"
        Me.rGrp_Control.Text = "Control"
        '
        'BtArchive
        '
        Me.BtArchive.ImageIndex = 10
        Me.BtArchive.Key = "BtArchive"
        Me.BtArchive.Name = "BtArchive"
        Me.BtArchive.Text = "Archive"
        '
        'rbtn_Save
        '
        Me.rbtn_Save.ImageIndex = 11
        Me.rbtn_Save.Key = "rbtn_Save"
        Me.rbtn_Save.Name = "rbtn_Save"
        Me.rbtn_Save.Text = "Save"
        '
        'bt_Close
        '
        Me.bt_Close.ImageIndex = 12
        Me.bt_Close.Key = "bt_Close"
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Text = "Close"
        '
        'rtab_MainComms
        '
        Me.rtab_MainComms.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rgrp_CMove, Me.rgrp_CEdit, Me.rgrp_CSecretary, Me.rgrp_CControl})
        Me.rtab_MainComms.Key = "rtab_MainComms"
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
        Me.rbtn_CAdd.ImageIndex = 13
        Me.rbtn_CAdd.Key = "rbtn_CAdd"
        Me.rbtn_CAdd.Name = "rbtn_CAdd"
        Me.rbtn_CAdd.Text = "Add"
        '
        'rbtn_CEdit
        '
        Me.rbtn_CEdit.ImageIndex = 14
        Me.rbtn_CEdit.Key = "rbtn_CEdit"
        Me.rbtn_CEdit.Name = "rbtn_CEdit"
        Me.rbtn_CEdit.Text = "Edit"
        '
        'rbtn_CDelete
        '
        Me.rbtn_CDelete.ImageIndex = 15
        Me.rbtn_CDelete.Key = "rbtn_CDelete"
        Me.rbtn_CDelete.Name = "rbtn_CDelete"
        Me.rbtn_CDelete.Text = "Delete"
        '
        'rgrp_CSecretary
        '
        Me.rgrp_CSecretary.CenterItems = True
        Me.rgrp_CSecretary.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.LabelCommand1, Me.rbtn_FilingHistoryDownload})
        Me.rgrp_CSecretary.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_CSecretary
        Me.rgrp_CSecretary.ImageKey = ""
        Me.rgrp_CSecretary.Key = "rgrp_CSecretary"
        Me.rgrp_CSecretary.Name = "rgrp_CSecretary"
        Me.rgrp_CSecretary.Text = "Companies House"
        '
        'LabelCommand1
        '
        Me.LabelCommand1.Key = "LabelCommand1"
        Me.LabelCommand1.Name = "LabelCommand1"
        Me.LabelCommand1.Shortcut = System.Windows.Forms.Shortcut.Ins
        '
        'rbtn_FilingHistoryDownload
        '
        Me.rbtn_FilingHistoryDownload.ImageIndex = 16
        Me.rbtn_FilingHistoryDownload.Key = "rbtn_FilingHistoryDownload"
        Me.rbtn_FilingHistoryDownload.Name = "rbtn_FilingHistoryDownload"
        Me.rbtn_FilingHistoryDownload.Text = "Documents"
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
        Me.rbtn_CArchive.ImageIndex = 10
        Me.rbtn_CArchive.Key = "rbtn_CArchive"
        Me.rbtn_CArchive.Name = "rbtn_CArchive"
        Me.rbtn_CArchive.Text = "Archive"
        '
        'rbtn_CSave
        '
        Me.rbtn_CSave.ImageIndex = 11
        Me.rbtn_CSave.Key = "rbtn_CSave"
        Me.rbtn_CSave.Name = "rbtn_CSave"
        Me.rbtn_CSave.Text = "Save"
        '
        'rbtn_CClose
        '
        Me.rbtn_CClose.ImageIndex = 12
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
        'ep_Warn
        '
        Me.ep_Warn.ContainerControl = Me
        Me.ep_Warn.Icon = CType(resources.GetObject("ep_Warn.Icon"), System.Drawing.Icon)
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'pnlDownload
        '
        Me.pnlDownload.Id = New System.Guid("a44dd9a5-c266-4a1a-ae80-518f906b6522")
        Me.UiPanelManager1.Panels.Add(Me.pnlDownload)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a44dd9a5-c266-4a1a-ae80-518f906b6522"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(342, 449), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a44dd9a5-c266-4a1a-ae80-518f906b6522"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        Me.pnlDownload.AutoHide = True
        Me.pnlDownload.BorderCaptionColor = System.Drawing.Color.White
        Me.pnlDownload.BorderPanel = Janus.Windows.UI.InheritableBoolean.True
        Me.pnlDownload.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.pnlDownload.InnerContainer = Me.pnlDownloadContainer
        Me.pnlDownload.Location = New System.Drawing.Point(3, 151)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.Size = New System.Drawing.Size(342, 449)
        Me.pnlDownload.TabIndex = 4
        Me.pnlDownload.Text = "Download Differences"
        '
        'pnlDownloadContainer
        '
        Me.pnlDownloadContainer.Controls.Add(Me.pnlDDiffsButtons)
        Me.pnlDownloadContainer.Controls.Add(Me.TAB_DownloadChanges)
        Me.pnlDownloadContainer.Location = New System.Drawing.Point(0, 23)
        Me.pnlDownloadContainer.Name = "pnlDownloadContainer"
        Me.pnlDownloadContainer.Size = New System.Drawing.Size(338, 426)
        Me.pnlDownloadContainer.TabIndex = 0
        '
        'pnlDDiffsButtons
        '
        Me.pnlDDiffsButtons.Controls.Add(Me.btn_DDPrevious)
        Me.pnlDDiffsButtons.Controls.Add(Me.btn_DDNext)
        Me.pnlDDiffsButtons.Controls.Add(Me.btn_UpdateCompanyChanges)
        Me.pnlDDiffsButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDDiffsButtons.Location = New System.Drawing.Point(0, 380)
        Me.pnlDDiffsButtons.Name = "pnlDDiffsButtons"
        Me.pnlDDiffsButtons.Size = New System.Drawing.Size(338, 46)
        Me.pnlDDiffsButtons.TabIndex = 2
        '
        'btn_DDPrevious
        '
        Me.btn_DDPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_DDPrevious.Location = New System.Drawing.Point(7, 11)
        Me.btn_DDPrevious.Name = "btn_DDPrevious"
        Me.btn_DDPrevious.Size = New System.Drawing.Size(74, 23)
        Me.btn_DDPrevious.TabIndex = 0
        Me.btn_DDPrevious.Text = "Previous"
        '
        'btn_DDNext
        '
        Me.btn_DDNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_DDNext.Location = New System.Drawing.Point(87, 11)
        Me.btn_DDNext.Name = "btn_DDNext"
        Me.btn_DDNext.Size = New System.Drawing.Size(74, 23)
        Me.btn_DDNext.TabIndex = 1
        Me.btn_DDNext.Text = "Next"
        '
        'btn_UpdateCompanyChanges
        '
        Me.btn_UpdateCompanyChanges.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_UpdateCompanyChanges.Location = New System.Drawing.Point(261, 11)
        Me.btn_UpdateCompanyChanges.Name = "btn_UpdateCompanyChanges"
        Me.btn_UpdateCompanyChanges.Size = New System.Drawing.Size(74, 23)
        Me.btn_UpdateCompanyChanges.TabIndex = 2
        Me.btn_UpdateCompanyChanges.Text = "Update"
        '
        'TAB_DownloadChanges
        '
        Me.TAB_DownloadChanges.Dock = System.Windows.Forms.DockStyle.Top
        Me.TAB_DownloadChanges.Location = New System.Drawing.Point(0, 0)
        Me.TAB_DownloadChanges.Name = "TAB_DownloadChanges"
        Me.TAB_DownloadChanges.Size = New System.Drawing.Size(338, 382)
        Me.TAB_DownloadChanges.TabIndex = 1
        Me.TAB_DownloadChanges.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage4, Me.UiTabPage5, Me.UiTabPage6, Me.tp_ShareHoldingsDiffs})
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.grdCompanyDownloadDiffs)
        Me.UiTabPage1.Key = "tp_CompanyDownloadDiffs"
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(334, 358)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Company"
        '
        'grdCompanyDownloadDiffs
        '
        Me.grdCompanyDownloadDiffs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grdCompanyDownloadDiffs.ColumnAutoResize = True
        grdCompanyDownloadDiffs_DesignTimeLayout.LayoutString = resources.GetString("grdCompanyDownloadDiffs_DesignTimeLayout.LayoutString")
        Me.grdCompanyDownloadDiffs.DesignTimeLayout = grdCompanyDownloadDiffs_DesignTimeLayout
        Me.grdCompanyDownloadDiffs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCompanyDownloadDiffs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Highlight
        Me.grdCompanyDownloadDiffs.GroupByBoxVisible = False
        Me.grdCompanyDownloadDiffs.Location = New System.Drawing.Point(0, 0)
        Me.grdCompanyDownloadDiffs.Name = "grdCompanyDownloadDiffs"
        Me.grdCompanyDownloadDiffs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdCompanyDownloadDiffs.Size = New System.Drawing.Size(334, 358)
        Me.grdCompanyDownloadDiffs.TabIndex = 0
        '
        'UiTabPage4
        '
        Me.UiTabPage4.Controls.Add(Me.grdOfficerDownloadDiffs)
        Me.UiTabPage4.Key = "tp_OfficerDownloadDiffs"
        Me.UiTabPage4.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage4.Name = "UiTabPage4"
        Me.UiTabPage4.Size = New System.Drawing.Size(334, 358)
        Me.UiTabPage4.TabStop = True
        Me.UiTabPage4.Text = "Officers"
        '
        'grdOfficerDownloadDiffs
        '
        Me.grdOfficerDownloadDiffs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grdOfficerDownloadDiffs.ColumnAutoResize = True
        grdOfficerDownloadDiffs_DesignTimeLayout.LayoutString = resources.GetString("grdOfficerDownloadDiffs_DesignTimeLayout.LayoutString")
        Me.grdOfficerDownloadDiffs.DesignTimeLayout = grdOfficerDownloadDiffs_DesignTimeLayout
        Me.grdOfficerDownloadDiffs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOfficerDownloadDiffs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Highlight
        Me.grdOfficerDownloadDiffs.GroupByBoxVisible = False
        Me.grdOfficerDownloadDiffs.Location = New System.Drawing.Point(0, 0)
        Me.grdOfficerDownloadDiffs.Name = "grdOfficerDownloadDiffs"
        Me.grdOfficerDownloadDiffs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdOfficerDownloadDiffs.Size = New System.Drawing.Size(334, 358)
        Me.grdOfficerDownloadDiffs.TabIndex = 0
        '
        'UiTabPage5
        '
        Me.UiTabPage5.Controls.Add(Me.grdPSCDownloadDiffs)
        Me.UiTabPage5.Key = "tp_PSCDownloadDiffs"
        Me.UiTabPage5.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage5.Name = "UiTabPage5"
        Me.UiTabPage5.Size = New System.Drawing.Size(334, 358)
        Me.UiTabPage5.TabStop = True
        Me.UiTabPage5.Text = "PSCs"
        '
        'grdPSCDownloadDiffs
        '
        Me.grdPSCDownloadDiffs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grdPSCDownloadDiffs.ColumnAutoResize = True
        grdPSCDownloadDiffs_DesignTimeLayout.LayoutString = resources.GetString("grdPSCDownloadDiffs_DesignTimeLayout.LayoutString")
        Me.grdPSCDownloadDiffs.DesignTimeLayout = grdPSCDownloadDiffs_DesignTimeLayout
        Me.grdPSCDownloadDiffs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPSCDownloadDiffs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Highlight
        Me.grdPSCDownloadDiffs.GroupByBoxVisible = False
        Me.grdPSCDownloadDiffs.Location = New System.Drawing.Point(0, 0)
        Me.grdPSCDownloadDiffs.Name = "grdPSCDownloadDiffs"
        Me.grdPSCDownloadDiffs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdPSCDownloadDiffs.Size = New System.Drawing.Size(334, 358)
        Me.grdPSCDownloadDiffs.TabIndex = 0
        '
        'UiTabPage6
        '
        Me.UiTabPage6.Controls.Add(Me.grdShareCapitalDownloadDiffs)
        Me.UiTabPage6.Key = "tp_ShareCapitalDiffs"
        Me.UiTabPage6.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage6.Name = "UiTabPage6"
        Me.UiTabPage6.Size = New System.Drawing.Size(334, 358)
        Me.UiTabPage6.TabStop = True
        Me.UiTabPage6.Text = "Share Capital"
        '
        'grdShareCapitalDownloadDiffs
        '
        Me.grdShareCapitalDownloadDiffs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grdShareCapitalDownloadDiffs.ColumnAutoResize = True
        grdShareCapitalDownloadDiffs_DesignTimeLayout.LayoutString = resources.GetString("grdShareCapitalDownloadDiffs_DesignTimeLayout.LayoutString")
        Me.grdShareCapitalDownloadDiffs.DesignTimeLayout = grdShareCapitalDownloadDiffs_DesignTimeLayout
        Me.grdShareCapitalDownloadDiffs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdShareCapitalDownloadDiffs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Highlight
        Me.grdShareCapitalDownloadDiffs.GroupByBoxVisible = False
        Me.grdShareCapitalDownloadDiffs.Location = New System.Drawing.Point(0, 0)
        Me.grdShareCapitalDownloadDiffs.Name = "grdShareCapitalDownloadDiffs"
        Me.grdShareCapitalDownloadDiffs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdShareCapitalDownloadDiffs.Size = New System.Drawing.Size(334, 358)
        Me.grdShareCapitalDownloadDiffs.TabIndex = 0
        '
        'tp_ShareHoldingsDiffs
        '
        Me.tp_ShareHoldingsDiffs.Controls.Add(Me.grd_ShareHoldingsDiffs)
        Me.tp_ShareHoldingsDiffs.Key = "tp_ShareHoldingsDiffs"
        Me.tp_ShareHoldingsDiffs.Location = New System.Drawing.Point(1, 21)
        Me.tp_ShareHoldingsDiffs.Name = "tp_ShareHoldingsDiffs"
        Me.tp_ShareHoldingsDiffs.Size = New System.Drawing.Size(332, 358)
        Me.tp_ShareHoldingsDiffs.TabStop = True
        Me.tp_ShareHoldingsDiffs.Text = "Shareholders"
        '
        'grd_ShareHoldingsDiffs
        '
        Me.grd_ShareHoldingsDiffs.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_ShareHoldingsDiffs.ColumnAutoResize = True
        grd_ShareHoldingsDiffs_DesignTimeLayout.LayoutString = resources.GetString("grd_ShareHoldingsDiffs_DesignTimeLayout.LayoutString")
        Me.grd_ShareHoldingsDiffs.DesignTimeLayout = grd_ShareHoldingsDiffs_DesignTimeLayout
        Me.grd_ShareHoldingsDiffs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_ShareHoldingsDiffs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Highlight
        Me.grd_ShareHoldingsDiffs.GroupByBoxVisible = False
        Me.grd_ShareHoldingsDiffs.Location = New System.Drawing.Point(0, 0)
        Me.grd_ShareHoldingsDiffs.Name = "grd_ShareHoldingsDiffs"
        Me.grd_ShareHoldingsDiffs.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grd_ShareHoldingsDiffs.Size = New System.Drawing.Size(332, 358)
        Me.grd_ShareHoldingsDiffs.TabIndex = 0
        '
        'TAB_CombinedRegister
        '
        Me.TAB_CombinedRegister.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TAB_CombinedRegister.FirstTabOffset = 2
        Me.TAB_CombinedRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TAB_CombinedRegister.ImageList = Me.imgStatus
        Me.TAB_CombinedRegister.ItemSize = New System.Drawing.Size(94, 30)
        Me.TAB_CombinedRegister.Location = New System.Drawing.Point(27, 151)
        Me.TAB_CombinedRegister.Name = "TAB_CombinedRegister"
        Me.TAB_CombinedRegister.Size = New System.Drawing.Size(844, 459)
        Me.TAB_CombinedRegister.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TAB_CombinedRegister.TabIndex = 15
        Me.TAB_CombinedRegister.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.tp_Company, Me.tp_More_Info, Me.tp_Companies_House, Me.tp_Officers, Me.tp_PSCs, Me.tp_Jobs, Me.tp_Share_Types, Me.tp_ShareHolders, Me.tp_Links, Me.tp_Communications, Me.tp_Dividends, Me.tp_Minutes, Me.tp_Share_Certs, Me.tp_Documents})
        '
        'tp_Company
        '
        Me.tp_Company.Controls.Add(Me.cbo_Section60)
        Me.tp_Company.Controls.Add(Me.TABAddresses)
        Me.tp_Company.Controls.Add(Me.lblSection60)
        Me.tp_Company.Controls.Add(Me.lb_CoName)
        Me.tp_Company.Controls.Add(Me.UITabDetails)
        Me.tp_Company.Controls.Add(Me.tb_ClientRef)
        Me.tp_Company.Controls.Add(Me.lb_ClientRef)
        Me.tp_Company.Controls.Add(Me.MCompanyType)
        Me.tp_Company.Controls.Add(Me.tb_CompanyName)
        Me.tp_Company.Controls.Add(Me.lb_CompanyType)
        Me.tp_Company.Controls.Add(Me.bt_LastName)
        Me.tp_Company.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tp_Company.Key = "tp_Company"
        Me.tp_Company.Location = New System.Drawing.Point(1, 33)
        Me.tp_Company.Name = "tp_Company"
        Me.tp_Company.Size = New System.Drawing.Size(840, 423)
        Me.tp_Company.TabStop = True
        Me.tp_Company.Text = "Company"
        '
        'tp_More_Info
        '
        Me.tp_More_Info.Controls.Add(Me.gb_AnnualReturn)
        Me.tp_More_Info.Controls.Add(Me.gb_Accounts)
        Me.tp_More_Info.Key = "tp_More_Info"
        Me.tp_More_Info.Location = New System.Drawing.Point(1, 33)
        Me.tp_More_Info.Name = "tp_More_Info"
        Me.tp_More_Info.Size = New System.Drawing.Size(830, 413)
        Me.tp_More_Info.TabStop = True
        Me.tp_More_Info.Text = "Dates"
        '
        'tp_Companies_House
        '
        Me.tp_Companies_House.Controls.Add(Me.lbl_PSCEvent_DateChanged)
        Me.tp_Companies_House.Controls.Add(Me.cb_PSCEventFiled)
        Me.tp_Companies_House.Controls.Add(Me.cb_PSCEventChange)
        Me.tp_Companies_House.Controls.Add(Me.lblAccountsOfficeChangeDateFiled)
        Me.tp_Companies_House.Controls.Add(Me.Label2)
        Me.tp_Companies_House.Controls.Add(Me.lblRegOfficeAddressChangeDateFiled)
        Me.tp_Companies_House.Controls.Add(Me.Label3)
        Me.tp_Companies_House.Controls.Add(Me.lblCompanyNameDateFiled)
        Me.tp_Companies_House.Controls.Add(Me.Label4)
        Me.tp_Companies_House.Controls.Add(Me.tb_AnnualReturnDateChangeDateFiled)
        Me.tp_Companies_House.Controls.Add(Me.cb_CompanyNameChange)
        Me.tp_Companies_House.Controls.Add(Me.tb_AccountsReferenceChangeDateFiled)
        Me.tp_Companies_House.Controls.Add(Me.cb_RegOfficeAddressChange)
        Me.tp_Companies_House.Controls.Add(Me.cb_AnnualReturnDateChangeFiled)
        Me.tp_Companies_House.Controls.Add(Me.cb_AccountsReferenceDateChange)
        Me.tp_Companies_House.Controls.Add(Me.cb_AccountsOfficeReferenceDateChangeFiled)
        Me.tp_Companies_House.Controls.Add(Me.cb_AnnualReturnDateChange)
        Me.tp_Companies_House.Controls.Add(Me.tb_RegOfficeAddressChangeDateFiled)
        Me.tp_Companies_House.Controls.Add(Me.cb_CompanyNameChangeFiled)
        Me.tp_Companies_House.Controls.Add(Me.tb_CompanyNameChangeDateFiled)
        Me.tp_Companies_House.Controls.Add(Me.cb_RegOfficeAddressChangeFiled)
        Me.tp_Companies_House.Key = "tp_Companies_House"
        Me.tp_Companies_House.Location = New System.Drawing.Point(1, 33)
        Me.tp_Companies_House.Name = "tp_Companies_House"
        Me.tp_Companies_House.Size = New System.Drawing.Size(830, 413)
        Me.tp_Companies_House.TabStop = True
        Me.tp_Companies_House.Text = "Companies House"
        '
        'lbl_PSCEvent_DateChanged
        '
        Me.lbl_PSCEvent_DateChanged.AutoSize = True
        Me.lbl_PSCEvent_DateChanged.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PSCEvent_DateChanged.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PSCEvent_DateChanged.Location = New System.Drawing.Point(514, 210)
    End Sub

End Class
