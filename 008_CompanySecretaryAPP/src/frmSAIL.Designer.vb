Partial Class frmSAIL
    Inherits CompanySecretary_APP.frm_Master_Basic

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim MCountryCombo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSAIL))
        Me.Tab_Sail = New System.Windows.Forms.TabControl()
        Me.tp_SailAddress = New System.Windows.Forms.TabPage()
        Me.cb_FileAD02 = New System.Windows.Forms.CheckBox()
        Me.MCountryCombo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.bt_CopyPresentersAddress = New System.Windows.Forms.Button()
        Me.bt_CopyBillingAddress = New System.Windows.Forms.Button()
        Me.bt_CopyBusinessAddress = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lb_mandatory = New System.Windows.Forms.Label()
        Me.tb_Premisex = New System.Windows.Forms.TextBox()
        Me.tb_PostCodex = New System.Windows.Forms.TextBox()
        Me.tb_Countyx = New System.Windows.Forms.TextBox()
        Me.tb_PostTownx = New System.Windows.Forms.TextBox()
        Me.tb_Streetx = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lb_Premise = New System.Windows.Forms.Label()
        Me.tp_RecordsAtSail = New System.Windows.Forms.TabPage()
        Me.pnl_4 = New System.Windows.Forms.Panel()
        Me.cb_ReportToMembers_Ind = New System.Windows.Forms.CheckBox()
        Me.cb_RegisterOfInterests_Ind = New System.Windows.Forms.CheckBox()
        Me.cb_ReportToMembers_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_RegisterOfInterests_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_ReportToMembers_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_RegisterOfInterests_AD04 = New System.Windows.Forms.CheckBox()
        Me.pnl_3 = New System.Windows.Forms.Panel()
        Me.cb_Debentures = New System.Windows.Forms.CheckBox()
        Me.cb_Debentures_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_Debentures_AD04 = New System.Windows.Forms.CheckBox()
        Me.pnl_6 = New System.Windows.Forms.Panel()
        Me.cb_RegOfHistoricPSCs = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfHistoricPSCs_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfHistoricMembers_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfHistoricPSCs_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfHistoricMembers = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfHistoricMembers_AD03 = New System.Windows.Forms.CheckBox()
        Me.pnl_1 = New System.Windows.Forms.Panel()
        Me.cb_RegOfPSCs = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfPSCs_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfPSCs_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfMembers = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfMembers_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfMembers_AD04 = New System.Windows.Forms.CheckBox()
        Me.pnl_5 = New System.Windows.Forms.Panel()
        Me.cb_IstrEngland = New System.Windows.Forms.CheckBox()
        Me.cb_IstrEngland_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_IstrEngland_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_IstrScotland = New System.Windows.Forms.CheckBox()
        Me.cb_IstrScotland_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_IstrScotland_AD04 = New System.Windows.Forms.CheckBox()
        Me.pnl_2 = New System.Windows.Forms.Panel()
        Me.cb_RegOfDirectors = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfDirectors_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfDirectors_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_DirServContracts = New System.Windows.Forms.CheckBox()
        Me.cb_DirServContracts_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_DirServContracts_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_DirsIndemnities = New System.Windows.Forms.CheckBox()
        Me.cb_DirsIndemnities_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_DirsIndemnities_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfSecs = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfSecs_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfSecs_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_Resolutions = New System.Windows.Forms.CheckBox()
        Me.cb_Resolutions_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_Resolutions_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_PurchOwnShares = New System.Windows.Forms.CheckBox()
        Me.cb_PurchOwnShares_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_OwnSharesPrivateCo = New System.Windows.Forms.CheckBox()
        Me.cb_PurchOwnShares_AD04 = New System.Windows.Forms.CheckBox()
        Me.cb_OwnSharesPrivateCo_AD03 = New System.Windows.Forms.CheckBox()
        Me.cb_OwnSharesPrivateCo_AD04 = New System.Windows.Forms.CheckBox()
        Me.bt_EditFiledStatus = New System.Windows.Forms.Button()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.lb_AD04 = New System.Windows.Forms.Label()
        Me.lb_AD03 = New System.Windows.Forms.Label()
        Me.tp_RecordsAtCH = New System.Windows.Forms.TabPage()
        Me.lbl_DisableCH = New System.Windows.Forms.Label()
        Me.btn_EditCHStatus = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cb_RegOfPSCs_CH_EW = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfPSCs_CH_EH = New System.Windows.Forms.CheckBox()
        Me.cb_RegOfPSCs_CH_Ind = New System.Windows.Forms.CheckBox()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Tab_Sail.SuspendLayout()
        Me.tp_SailAddress.SuspendLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_RecordsAtSail.SuspendLayout()
        Me.pnl_4.SuspendLayout()
        Me.pnl_3.SuspendLayout()
        Me.pnl_6.SuspendLayout()
        Me.pnl_1.SuspendLayout()
        Me.pnl_5.SuspendLayout()
        Me.pnl_2.SuspendLayout()
        Me.tp_RecordsAtCH.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab_Sail
        '
        Me.Tab_Sail.Controls.Add(Me.tp_SailAddress)
        Me.Tab_Sail.Controls.Add(Me.tp_RecordsAtSail)
        Me.Tab_Sail.Controls.Add(Me.tp_RecordsAtCH)
        Me.Tab_Sail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab_Sail.ItemSize = New System.Drawing.Size(76, 30)
        Me.Tab_Sail.Location = New System.Drawing.Point(8, 4)
        Me.Tab_Sail.Name = "Tab_Sail"
        Me.Tab_Sail.SelectedIndex = 0
        Me.Tab_Sail.Size = New System.Drawing.Size(602, 611)
        Me.Tab_Sail.TabIndex = 6
        '
        'tp_SailAddress
        '
        Me.tp_SailAddress.Controls.Add(Me.cb_FileAD02)
        Me.tp_SailAddress.Controls.Add(Me.MCountryCombo)
        Me.tp_SailAddress.Controls.Add(Me.bt_CopyPresentersAddress)
        Me.tp_SailAddress.Controls.Add(Me.bt_CopyBillingAddress)
        Me.tp_SailAddress.Controls.Add(Me.bt_CopyBusinessAddress)
        Me.tp_SailAddress.Controls.Add(Me.Label1)
        Me.tp_SailAddress.Controls.Add(Me.lb_mandatory)
        Me.tp_SailAddress.Controls.Add(Me.tb_Premisex)
        Me.tp_SailAddress.Controls.Add(Me.tb_PostCodex)
        Me.tp_SailAddress.Controls.Add(Me.tb_Countyx)
        Me.tp_SailAddress.Controls.Add(Me.tb_PostTownx)
        Me.tp_SailAddress.Controls.Add(Me.tb_Streetx)
        Me.tp_SailAddress.Controls.Add(Me.Label3)
        Me.tp_SailAddress.Controls.Add(Me.Label4)
        Me.tp_SailAddress.Controls.Add(Me.Label5)
        Me.tp_SailAddress.Controls.Add(Me.Label6)
        Me.tp_SailAddress.Controls.Add(Me.lb_Premise)
        Me.tp_SailAddress.Location = New System.Drawing.Point(4, 34)
        Me.tp_SailAddress.Name = "tp_SailAddress"
        Me.tp_SailAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_SailAddress.Size = New System.Drawing.Size(594, 573)
        Me.tp_SailAddress.TabIndex = 0
        Me.tp_SailAddress.Text = "SAIL Address"
        Me.tp_SailAddress.UseVisualStyleBackColor = True
        '
        'cb_FileAD02
        '
        Me.cb_FileAD02.AutoSize = True
        Me.cb_FileAD02.Location = New System.Drawing.Point(189, 342)
        Me.cb_FileAD02.Name = "cb_FileAD02"
        Me.cb_FileAD02.Size = New System.Drawing.Size(308, 19)
        Me.cb_FileAD02.TabIndex = 99
        Me.cb_FileAD02.Text = "File Sail Address (AD02) Form to Companies House"
        Me.cb_FileAD02.UseVisualStyleBackColor = True
        '
        'MCountryCombo
        '
        Me.MCountryCombo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        MCountryCombo_DesignTimeLayout.LayoutString = resources.GetString("MCountryCombo_DesignTimeLayout.LayoutString")
        Me.MCountryCombo.DesignTimeLayout = MCountryCombo_DesignTimeLayout
        Me.MCountryCombo.Location = New System.Drawing.Point(189, 282)
        Me.MCountryCombo.Name = "MCountryCombo"
        Me.MCountryCombo.SelectedIndex = -1
        Me.MCountryCombo.SelectedItem = Nothing
        Me.MCountryCombo.Size = New System.Drawing.Size(224, 21)
        Me.MCountryCombo.TabIndex = 90
        Me.MCountryCombo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'bt_CopyPresentersAddress
        '
        Me.bt_CopyPresentersAddress.Location = New System.Drawing.Point(430, 133)
        Me.bt_CopyPresentersAddress.Name = "bt_CopyPresentersAddress"
        Me.bt_CopyPresentersAddress.Size = New System.Drawing.Size(25, 23)
        Me.bt_CopyPresentersAddress.TabIndex = 20
        Me.bt_CopyPresentersAddress.Text = "P"
        Me.ToolTip1.SetToolTip(Me.bt_CopyPresentersAddress, "Copy Presenter's Address")
        Me.bt_CopyPresentersAddress.UseVisualStyleBackColor = True
        '
        'bt_CopyBillingAddress
        '
        Me.bt_CopyBillingAddress.Location = New System.Drawing.Point(430, 191)
        Me.bt_CopyBillingAddress.Name = "bt_CopyBillingAddress"
        Me.bt_CopyBillingAddress.Size = New System.Drawing.Size(25, 23)
        Me.bt_CopyBillingAddress.TabIndex = 60
        Me.bt_CopyBillingAddress.Text = "£"
        Me.ToolTip1.SetToolTip(Me.bt_CopyBillingAddress, "Copy Billing Address")
        Me.bt_CopyBillingAddress.UseVisualStyleBackColor = True
        '
        'bt_CopyBusinessAddress
        '
        Me.bt_CopyBusinessAddress.Location = New System.Drawing.Point(430, 162)
        Me.bt_CopyBusinessAddress.Name = "bt_CopyBusinessAddress"
        Me.bt_CopyBusinessAddress.Size = New System.Drawing.Size(25, 23)
        Me.bt_CopyBusinessAddress.TabIndex = 40
        Me.bt_CopyBusinessAddress.Text = "B"
        Me.ToolTip1.SetToolTip(Me.bt_CopyBusinessAddress, "Copy Business Address")
        Me.bt_CopyBusinessAddress.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 291)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 15)
        Me.Label1.TabIndex = 86
        '
        'lb_mandatory
        '
        Me.lb_mandatory.AutoSize = True
        Me.lb_mandatory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_mandatory.Location = New System.Drawing.Point(449, 89)
        Me.lb_mandatory.Name = "lb_mandatory"
        Me.lb_mandatory.Size = New System.Drawing.Size(87, 13)
        Me.lb_mandatory.TabIndex = 84
        Me.lb_mandatory.Text = "*  Required fields"
        '
        'tb_Premisex
        '
        Me.tb_Premisex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Premisex.Location = New System.Drawing.Point(189, 133)
        Me.tb_Premisex.Name = "tb_Premisex"
        Me.tb_Premisex.Size = New System.Drawing.Size(224, 21)
        Me.tb_Premisex.TabIndex = 10
        '
        'tb_PostCodex
        '
        Me.tb_PostCodex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostCodex.Location = New System.Drawing.Point(189, 247)
        Me.tb_PostCodex.Name = "tb_PostCodex"
        Me.tb_PostCodex.Size = New System.Drawing.Size(224, 21)
        Me.tb_PostCodex.TabIndex = 80
        '
        'tb_Countyx
        '
        Me.tb_Countyx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Countyx.Location = New System.Drawing.Point(189, 215)
        Me.tb_Countyx.Name = "tb_Countyx"
        Me.tb_Countyx.Size = New System.Drawing.Size(224, 21)
        Me.tb_Countyx.TabIndex = 70
        '
        'tb_PostTownx
        '
        Me.tb_PostTownx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostTownx.Location = New System.Drawing.Point(189, 187)
        Me.tb_PostTownx.Name = "tb_PostTownx"
        Me.tb_PostTownx.Size = New System.Drawing.Size(224, 21)
        Me.tb_PostTownx.TabIndex = 50
        '
        'tb_Streetx
        '
        Me.tb_Streetx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Streetx.Location = New System.Drawing.Point(189, 162)
        Me.tb_Streetx.Name = "tb_Streetx"
        Me.tb_Streetx.Size = New System.Drawing.Size(224, 21)
        Me.tb_Streetx.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(78, 286)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 15)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Country *"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(78, 252)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Postcode"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(78, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 15)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "County / Region"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(78, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 15)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "PostTown *"
        '
        'lb_Premise
        '
        Me.lb_Premise.AutoSize = True
        Me.lb_Premise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Premise.Location = New System.Drawing.Point(78, 139)
        Me.lb_Premise.Name = "lb_Premise"
        Me.lb_Premise.Size = New System.Drawing.Size(59, 15)
        Me.lb_Premise.TabIndex = 82
        Me.lb_Premise.Text = "Address *"
        '
        'tp_RecordsAtSail
        '
        Me.tp_RecordsAtSail.Controls.Add(Me.pnl_4)
        Me.tp_RecordsAtSail.Controls.Add(Me.pnl_3)
        Me.tp_RecordsAtSail.Controls.Add(Me.pnl_6)
        Me.tp_RecordsAtSail.Controls.Add(Me.pnl_1)
        Me.tp_RecordsAtSail.Controls.Add(Me.pnl_5)
        Me.tp_RecordsAtSail.Controls.Add(Me.pnl_2)
        Me.tp_RecordsAtSail.Controls.Add(Me.bt_EditFiledStatus)
        Me.tp_RecordsAtSail.Controls.Add(Me.CheckBox24)
        Me.tp_RecordsAtSail.Controls.Add(Me.lb_AD04)
        Me.tp_RecordsAtSail.Controls.Add(Me.lb_AD03)
        Me.tp_RecordsAtSail.Location = New System.Drawing.Point(4, 34)
        Me.tp_RecordsAtSail.Name = "tp_RecordsAtSail"
        Me.tp_RecordsAtSail.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_RecordsAtSail.Size = New System.Drawing.Size(594, 573)
        Me.tp_RecordsAtSail.TabIndex = 1
        Me.tp_RecordsAtSail.Text = "Records At SAIL"
        Me.tp_RecordsAtSail.UseVisualStyleBackColor = True
        '
        'pnl_4
        '
        Me.pnl_4.Controls.Add(Me.cb_ReportToMembers_Ind)
        Me.pnl_4.Controls.Add(Me.cb_RegisterOfInterests_Ind)
        Me.pnl_4.Controls.Add(Me.cb_ReportToMembers_AD04)
        Me.pnl_4.Controls.Add(Me.cb_RegisterOfInterests_AD03)
        Me.pnl_4.Controls.Add(Me.cb_ReportToMembers_AD03)
        Me.pnl_4.Controls.Add(Me.cb_RegisterOfInterests_AD04)
        Me.pnl_4.Location = New System.Drawing.Point(14, 329)
        Me.pnl_4.Name = "pnl_4"
        Me.pnl_4.Size = New System.Drawing.Size(566, 53)
        Me.pnl_4.TabIndex = 73
        '
        'cb_ReportToMembers_Ind
        '
        Me.cb_ReportToMembers_Ind.AutoSize = True
        Me.cb_ReportToMembers_Ind.Location = New System.Drawing.Point(16, 31)
        Me.cb_ReportToMembers_Ind.Name = "cb_ReportToMembers_Ind"
        Me.cb_ReportToMembers_Ind.Size = New System.Drawing.Size(132, 19)
        Me.cb_ReportToMembers_Ind.TabIndex = 59
        Me.cb_ReportToMembers_Ind.Text = "Report to Members"
        Me.cb_ReportToMembers_Ind.UseVisualStyleBackColor = True
        '
        'cb_RegisterOfInterests_Ind
        '
        Me.cb_RegisterOfInterests_Ind.AutoSize = True
        Me.cb_RegisterOfInterests_Ind.Location = New System.Drawing.Point(16, 6)
        Me.cb_RegisterOfInterests_Ind.Name = "cb_RegisterOfInterests_Ind"
        Me.cb_RegisterOfInterests_Ind.Size = New System.Drawing.Size(134, 19)
        Me.cb_RegisterOfInterests_Ind.TabIndex = 58
        Me.cb_RegisterOfInterests_Ind.Text = "Register of Interests"
        Me.cb_RegisterOfInterests_Ind.UseVisualStyleBackColor = True
        '
        'cb_ReportToMembers_AD04
        '
        Me.cb_ReportToMembers_AD04.AutoSize = True
        Me.cb_ReportToMembers_AD04.Enabled = False
        Me.cb_ReportToMembers_AD04.Location = New System.Drawing.Point(489, 36)
        Me.cb_ReportToMembers_AD04.Name = "cb_ReportToMembers_AD04"
        Me.cb_ReportToMembers_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_ReportToMembers_AD04.TabIndex = 40
        Me.cb_ReportToMembers_AD04.UseVisualStyleBackColor = True
        '
        'cb_RegisterOfInterests_AD03
        '
        Me.cb_RegisterOfInterests_AD03.AutoSize = True
        Me.cb_RegisterOfInterests_AD03.Enabled = False
        Me.cb_RegisterOfInterests_AD03.Location = New System.Drawing.Point(384, 10)
        Me.cb_RegisterOfInterests_AD03.Name = "cb_RegisterOfInterests_AD03"
        Me.cb_RegisterOfInterests_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegisterOfInterests_AD03.TabIndex = 42
        Me.cb_RegisterOfInterests_AD03.UseVisualStyleBackColor = True
        '
        'cb_ReportToMembers_AD03
        '
        Me.cb_ReportToMembers_AD03.AutoSize = True
        Me.cb_ReportToMembers_AD03.Enabled = False
        Me.cb_ReportToMembers_AD03.Location = New System.Drawing.Point(384, 36)
        Me.cb_ReportToMembers_AD03.Name = "cb_ReportToMembers_AD03"
        Me.cb_ReportToMembers_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_ReportToMembers_AD03.TabIndex = 39
        Me.cb_ReportToMembers_AD03.UseVisualStyleBackColor = True
        '
        'cb_RegisterOfInterests_AD04
        '
        Me.cb_RegisterOfInterests_AD04.AutoSize = True
        Me.cb_RegisterOfInterests_AD04.Enabled = False
        Me.cb_RegisterOfInterests_AD04.Location = New System.Drawing.Point(489, 10)
        Me.cb_RegisterOfInterests_AD04.Name = "cb_RegisterOfInterests_AD04"
        Me.cb_RegisterOfInterests_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegisterOfInterests_AD04.TabIndex = 43
        Me.cb_RegisterOfInterests_AD04.UseVisualStyleBackColor = True
        '
        'pnl_3
        '
        Me.pnl_3.Controls.Add(Me.cb_Debentures)
        Me.pnl_3.Controls.Add(Me.cb_Debentures_AD03)
        Me.pnl_3.Controls.Add(Me.cb_Debentures_AD04)
        Me.pnl_3.Location = New System.Drawing.Point(14, 289)
        Me.pnl_3.Name = "pnl_3"
        Me.pnl_3.Size = New System.Drawing.Size(567, 37)
        Me.pnl_3.TabIndex = 72
        '
        'cb_Debentures
        '
        Me.cb_Debentures.AutoSize = True
        Me.cb_Debentures.Location = New System.Drawing.Point(17, 8)
        Me.cb_Debentures.Name = "cb_Debentures"
        Me.cb_Debentures.Size = New System.Drawing.Size(188, 19)
        Me.cb_Debentures.TabIndex = 57
        Me.cb_Debentures.Text = "Register of debenture holders"
        Me.cb_Debentures.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cb_Debentures.UseVisualStyleBackColor = True
        '
        'cb_Debentures_AD03
        '
        Me.cb_Debentures_AD03.AutoSize = True
        Me.cb_Debentures_AD03.Location = New System.Drawing.Point(384, 10)
        Me.cb_Debentures_AD03.Name = "cb_Debentures_AD03"
        Me.cb_Debentures_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_Debentures_AD03.TabIndex = 36
        Me.cb_Debentures_AD03.UseVisualStyleBackColor = True
        '
        'cb_Debentures_AD04
        '
        Me.cb_Debentures_AD04.AutoSize = True
        Me.cb_Debentures_AD04.Location = New System.Drawing.Point(489, 10)
        Me.cb_Debentures_AD04.Name = "cb_Debentures_AD04"
        Me.cb_Debentures_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_Debentures_AD04.TabIndex = 37
        Me.cb_Debentures_AD04.UseVisualStyleBackColor = True
        '
        'pnl_6
        '
        Me.pnl_6.Controls.Add(Me.cb_RegOfHistoricPSCs)
        Me.pnl_6.Controls.Add(Me.cb_RegOfHistoricPSCs_AD03)
        Me.pnl_6.Controls.Add(Me.cb_RegOfHistoricMembers_AD04)
        Me.pnl_6.Controls.Add(Me.cb_RegOfHistoricPSCs_AD04)
        Me.pnl_6.Controls.Add(Me.cb_RegOfHistoricMembers)
        Me.pnl_6.Controls.Add(Me.cb_RegOfHistoricMembers_AD03)
        Me.pnl_6.Location = New System.Drawing.Point(14, 472)
        Me.pnl_6.Name = "pnl_6"
        Me.pnl_6.Size = New System.Drawing.Size(566, 66)
        Me.pnl_6.TabIndex = 71
        '
        'cb_RegOfHistoricPSCs
        '
        Me.cb_RegOfHistoricPSCs.AutoSize = True
        Me.cb_RegOfHistoricPSCs.Location = New System.Drawing.Point(17, 13)
        Me.cb_RegOfHistoricPSCs.Name = "cb_RegOfHistoricPSCs"
        Me.cb_RegOfHistoricPSCs.Size = New System.Drawing.Size(157, 19)
        Me.cb_RegOfHistoricPSCs.TabIndex = 62
        Me.cb_RegOfHistoricPSCs.Text = "Historic register of PSCs"
        Me.cb_RegOfHistoricPSCs.UseVisualStyleBackColor = True
        '
        'cb_RegOfHistoricPSCs_AD03
        '
        Me.cb_RegOfHistoricPSCs_AD03.AutoSize = True
        Me.cb_RegOfHistoricPSCs_AD03.Location = New System.Drawing.Point(384, 15)
        Me.cb_RegOfHistoricPSCs_AD03.Name = "cb_RegOfHistoricPSCs_AD03"
        Me.cb_RegOfHistoricPSCs_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfHistoricPSCs_AD03.TabIndex = 63
        Me.cb_RegOfHistoricPSCs_AD03.UseVisualStyleBackColor = True
        '
        'cb_RegOfHistoricMembers_AD04
        '
        Me.cb_RegOfHistoricMembers_AD04.AutoSize = True
        Me.cb_RegOfHistoricMembers_AD04.Location = New System.Drawing.Point(489, 39)
        Me.cb_RegOfHistoricMembers_AD04.Name = "cb_RegOfHistoricMembers_AD04"
        Me.cb_RegOfHistoricMembers_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfHistoricMembers_AD04.TabIndex = 67
        Me.cb_RegOfHistoricMembers_AD04.UseVisualStyleBackColor = True
        '
        'cb_RegOfHistoricPSCs_AD04
        '
        Me.cb_RegOfHistoricPSCs_AD04.AutoSize = True
        Me.cb_RegOfHistoricPSCs_AD04.Location = New System.Drawing.Point(489, 13)
        Me.cb_RegOfHistoricPSCs_AD04.Name = "cb_RegOfHistoricPSCs_AD04"
        Me.cb_RegOfHistoricPSCs_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfHistoricPSCs_AD04.TabIndex = 64
        Me.cb_RegOfHistoricPSCs_AD04.UseVisualStyleBackColor = True
        '
        'cb_RegOfHistoricMembers
        '
        Me.cb_RegOfHistoricMembers.AutoSize = True
        Me.cb_RegOfHistoricMembers.Location = New System.Drawing.Point(17, 34)
        Me.cb_RegOfHistoricMembers.Name = "cb_RegOfHistoricMembers"
        Me.cb_RegOfHistoricMembers.Size = New System.Drawing.Size(180, 19)
        Me.cb_RegOfHistoricMembers.TabIndex = 65
        Me.cb_RegOfHistoricMembers.Text = "Historic register of members"
        Me.cb_RegOfHistoricMembers.UseVisualStyleBackColor = True
        '
        'cb_RegOfHistoricMembers_AD03
        '
        Me.cb_RegOfHistoricMembers_AD03.AutoSize = True
        Me.cb_RegOfHistoricMembers_AD03.Location = New System.Drawing.Point(384, 39)
        Me.cb_RegOfHistoricMembers_AD03.Name = "cb_RegOfHistoricMembers_AD03"
        Me.cb_RegOfHistoricMembers_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfHistoricMembers_AD03.TabIndex = 66
        Me.cb_RegOfHistoricMembers_AD03.UseVisualStyleBackColor = True
        '
        'pnl_1
        '
        Me.pnl_1.Controls.Add(Me.cb_RegOfPSCs)
        Me.pnl_1.Controls.Add(Me.cb_RegOfPSCs_AD03)
        Me.pnl_1.Controls.Add(Me.cb_RegOfPSCs_AD04)
        Me.pnl_1.Controls.Add(Me.cb_RegOfMembers)
        Me.pnl_1.Controls.Add(Me.cb_RegOfMembers_AD03)
        Me.pnl_1.Controls.Add(Me.cb_RegOfMembers_AD04)
        Me.pnl_1.Location = New System.Drawing.Point(14, 31)
        Me.pnl_1.Name = "pnl_1"
        Me.pnl_1.Size = New System.Drawing.Size(566, 56)
        Me.pnl_1.TabIndex = 70
        '
        'cb_RegOfPSCs
        '
        Me.cb_RegOfPSCs.AutoSize = True
        Me.cb_RegOfPSCs.Location = New System.Drawing.Point(16, 7)
        Me.cb_RegOfPSCs.Name = "cb_RegOfPSCs"
        Me.cb_RegOfPSCs.Size = New System.Drawing.Size(118, 19)
        Me.cb_RegOfPSCs.TabIndex = 59
        Me.cb_RegOfPSCs.Text = "Register of PSCs"
        Me.cb_RegOfPSCs.UseVisualStyleBackColor = True
        '
        'cb_RegOfPSCs_AD03
        '
        Me.cb_RegOfPSCs_AD03.AutoSize = True
        Me.cb_RegOfPSCs_AD03.Location = New System.Drawing.Point(384, 9)
        Me.cb_RegOfPSCs_AD03.Name = "cb_RegOfPSCs_AD03"
        Me.cb_RegOfPSCs_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfPSCs_AD03.TabIndex = 60
        Me.cb_RegOfPSCs_AD03.UseVisualStyleBackColor = True
        '
        'cb_RegOfPSCs_AD04
        '
        Me.cb_RegOfPSCs_AD04.AutoSize = True
        Me.cb_RegOfPSCs_AD04.Location = New System.Drawing.Point(489, 9)
        Me.cb_RegOfPSCs_AD04.Name = "cb_RegOfPSCs_AD04"
        Me.cb_RegOfPSCs_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfPSCs_AD04.TabIndex = 61
        Me.cb_RegOfPSCs_AD04.UseVisualStyleBackColor = True
        '
        'cb_RegOfMembers
        '
        Me.cb_RegOfMembers.AutoSize = True
        Me.cb_RegOfMembers.Location = New System.Drawing.Point(16, 29)
        Me.cb_RegOfMembers.Name = "cb_RegOfMembers"
        Me.cb_RegOfMembers.Size = New System.Drawing.Size(141, 19)
        Me.cb_RegOfMembers.TabIndex = 0
        Me.cb_RegOfMembers.Text = "Register of members"
        Me.cb_RegOfMembers.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cb_RegOfMembers.UseVisualStyleBackColor = True
        '
        'cb_RegOfMembers_AD03
        '
        Me.cb_RegOfMembers_AD03.AutoSize = True
        Me.cb_RegOfMembers_AD03.Location = New System.Drawing.Point(384, 31)
        Me.cb_RegOfMembers_AD03.Name = "cb_RegOfMembers_AD03"
        Me.cb_RegOfMembers_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfMembers_AD03.TabIndex = 1
        Me.cb_RegOfMembers_AD03.UseVisualStyleBackColor = True
        '
        'cb_RegOfMembers_AD04
        '
        Me.cb_RegOfMembers_AD04.AutoSize = True
        Me.cb_RegOfMembers_AD04.Location = New System.Drawing.Point(489, 31)
        Me.cb_RegOfMembers_AD04.Name = "cb_RegOfMembers_AD04"
        Me.cb_RegOfMembers_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfMembers_AD04.TabIndex = 2
        Me.cb_RegOfMembers_AD04.UseVisualStyleBackColor = True
        '
        'pnl_5
        '
        Me.pnl_5.Controls.Add(Me.cb_IstrEngland)
        Me.pnl_5.Controls.Add(Me.cb_IstrEngland_AD03)
        Me.pnl_5.Controls.Add(Me.cb_IstrEngland_AD04)
        Me.pnl_5.Controls.Add(Me.cb_IstrScotland)
        Me.pnl_5.Controls.Add(Me.cb_IstrScotland_AD03)
        Me.pnl_5.Controls.Add(Me.cb_IstrScotland_AD04)
        Me.pnl_5.Location = New System.Drawing.Point(14, 385)
        Me.pnl_5.Name = "pnl_5"
        Me.pnl_5.Size = New System.Drawing.Size(566, 84)
        Me.pnl_5.TabIndex = 69
        '
        'cb_IstrEngland
        '
        Me.cb_IstrEngland.Location = New System.Drawing.Point(17, 5)
        Me.cb_IstrEngland.MaximumSize = New System.Drawing.Size(500, 50)
        Me.cb_IstrEngland.Name = "cb_IstrEngland"
        Me.cb_IstrEngland.Size = New System.Drawing.Size(350, 39)
        Me.cb_IstrEngland.TabIndex = 55
        Me.cb_IstrEngland.Text = "Instruments creating charges and register of charges: England/Wales/Northern Irel" & _
            "and"
        Me.cb_IstrEngland.UseVisualStyleBackColor = True
        '
        'cb_IstrEngland_AD03
        '
        Me.cb_IstrEngland_AD03.AutoSize = True
        Me.cb_IstrEngland_AD03.Location = New System.Drawing.Point(384, 16)
        Me.cb_IstrEngland_AD03.Name = "cb_IstrEngland_AD03"
        Me.cb_IstrEngland_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_IstrEngland_AD03.TabIndex = 45
        Me.cb_IstrEngland_AD03.UseVisualStyleBackColor = True
        '
        'cb_IstrEngland_AD04
        '
        Me.cb_IstrEngland_AD04.AutoSize = True
        Me.cb_IstrEngland_AD04.Location = New System.Drawing.Point(489, 16)
        Me.cb_IstrEngland_AD04.Name = "cb_IstrEngland_AD04"
        Me.cb_IstrEngland_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_IstrEngland_AD04.TabIndex = 46
        Me.cb_IstrEngland_AD04.UseVisualStyleBackColor = True
        '
        'cb_IstrScotland
        '
        Me.cb_IstrScotland.Location = New System.Drawing.Point(17, 42)
        Me.cb_IstrScotland.MaximumSize = New System.Drawing.Size(500, 50)
        Me.cb_IstrScotland.Name = "cb_IstrScotland"
        Me.cb_IstrScotland.Size = New System.Drawing.Size(350, 39)
        Me.cb_IstrScotland.TabIndex = 56
        Me.cb_IstrScotland.Text = "Instruments creating charges and register of charges: Scotland"
        Me.cb_IstrScotland.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cb_IstrScotland.UseVisualStyleBackColor = True
        '
        'cb_IstrScotland_AD03
        '
        Me.cb_IstrScotland_AD03.AutoSize = True
        Me.cb_IstrScotland_AD03.Location = New System.Drawing.Point(384, 53)
        Me.cb_IstrScotland_AD03.Name = "cb_IstrScotland_AD03"
        Me.cb_IstrScotland_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_IstrScotland_AD03.TabIndex = 48
        Me.cb_IstrScotland_AD03.UseVisualStyleBackColor = True
        '
        'cb_IstrScotland_AD04
        '
        Me.cb_IstrScotland_AD04.AutoSize = True
        Me.cb_IstrScotland_AD04.Location = New System.Drawing.Point(489, 54)
        Me.cb_IstrScotland_AD04.Name = "cb_IstrScotland_AD04"
        Me.cb_IstrScotland_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_IstrScotland_AD04.TabIndex = 49
        Me.cb_IstrScotland_AD04.UseVisualStyleBackColor = True
        '
        'pnl_2
        '
        Me.pnl_2.Controls.Add(Me.cb_RegOfDirectors)
        Me.pnl_2.Controls.Add(Me.cb_RegOfDirectors_AD03)
        Me.pnl_2.Controls.Add(Me.cb_RegOfDirectors_AD04)
        Me.pnl_2.Controls.Add(Me.cb_DirServContracts)
        Me.pnl_2.Controls.Add(Me.cb_DirServContracts_AD03)
        Me.pnl_2.Controls.Add(Me.cb_DirServContracts_AD04)
        Me.pnl_2.Controls.Add(Me.cb_DirsIndemnities)
        Me.pnl_2.Controls.Add(Me.cb_DirsIndemnities_AD03)
        Me.pnl_2.Controls.Add(Me.cb_DirsIndemnities_AD04)
        Me.pnl_2.Controls.Add(Me.cb_RegOfSecs)
        Me.pnl_2.Controls.Add(Me.cb_RegOfSecs_AD03)
        Me.pnl_2.Controls.Add(Me.cb_RegOfSecs_AD04)
        Me.pnl_2.Controls.Add(Me.cb_Resolutions)
        Me.pnl_2.Controls.Add(Me.cb_Resolutions_AD03)
        Me.pnl_2.Controls.Add(Me.cb_Resolutions_AD04)
        Me.pnl_2.Controls.Add(Me.cb_PurchOwnShares)
        Me.pnl_2.Controls.Add(Me.cb_PurchOwnShares_AD03)
        Me.pnl_2.Controls.Add(Me.cb_OwnSharesPrivateCo)
        Me.pnl_2.Controls.Add(Me.cb_PurchOwnShares_AD04)
        Me.pnl_2.Controls.Add(Me.cb_OwnSharesPrivateCo_AD03)
        Me.pnl_2.Controls.Add(Me.cb_OwnSharesPrivateCo_AD04)
        Me.pnl_2.Location = New System.Drawing.Point(14, 90)
        Me.pnl_2.Name = "pnl_2"
        Me.pnl_2.Size = New System.Drawing.Size(566, 195)
        Me.pnl_2.TabIndex = 68
        '
        'cb_RegOfDirectors
        '
        Me.cb_RegOfDirectors.AutoSize = True
        Me.cb_RegOfDirectors.Location = New System.Drawing.Point(16, 6)
        Me.cb_RegOfDirectors.Name = "cb_RegOfDirectors"
        Me.cb_RegOfDirectors.Size = New System.Drawing.Size(135, 19)
        Me.cb_RegOfDirectors.TabIndex = 14
        Me.cb_RegOfDirectors.Text = "Register of directors"
        Me.cb_RegOfDirectors.UseVisualStyleBackColor = True
        '
        'cb_RegOfDirectors_AD03
        '
        Me.cb_RegOfDirectors_AD03.AutoSize = True
        Me.cb_RegOfDirectors_AD03.Location = New System.Drawing.Point(384, 11)
        Me.cb_RegOfDirectors_AD03.Name = "cb_RegOfDirectors_AD03"
        Me.cb_RegOfDirectors_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfDirectors_AD03.TabIndex = 15
        Me.cb_RegOfDirectors_AD03.UseVisualStyleBackColor = True
        '
        'cb_RegOfDirectors_AD04
        '
        Me.cb_RegOfDirectors_AD04.AutoSize = True
        Me.cb_RegOfDirectors_AD04.Location = New System.Drawing.Point(489, 11)
        Me.cb_RegOfDirectors_AD04.Name = "cb_RegOfDirectors_AD04"
        Me.cb_RegOfDirectors_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfDirectors_AD04.TabIndex = 16
        Me.cb_RegOfDirectors_AD04.UseVisualStyleBackColor = True
        '
        'cb_DirServContracts
        '
        Me.cb_DirServContracts.AutoSize = True
        Me.cb_DirServContracts.Location = New System.Drawing.Point(16, 30)
        Me.cb_DirServContracts.Name = "cb_DirServContracts"
        Me.cb_DirServContracts.Size = New System.Drawing.Size(171, 19)
        Me.cb_DirServContracts.TabIndex = 17
        Me.cb_DirServContracts.Text = "Directors' service contracts"
        Me.cb_DirServContracts.UseVisualStyleBackColor = True
        '
        'cb_DirServContracts_AD03
        '
        Me.cb_DirServContracts_AD03.AutoSize = True
        Me.cb_DirServContracts_AD03.Location = New System.Drawing.Point(384, 31)
        Me.cb_DirServContracts_AD03.Name = "cb_DirServContracts_AD03"
        Me.cb_DirServContracts_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_DirServContracts_AD03.TabIndex = 21
        Me.cb_DirServContracts_AD03.UseVisualStyleBackColor = True
        '
        'cb_DirServContracts_AD04
        '
        Me.cb_DirServContracts_AD04.AutoSize = True
        Me.cb_DirServContracts_AD04.Location = New System.Drawing.Point(489, 31)
        Me.cb_DirServContracts_AD04.Name = "cb_DirServContracts_AD04"
        Me.cb_DirServContracts_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_DirServContracts_AD04.TabIndex = 19
        Me.cb_DirServContracts_AD04.UseVisualStyleBackColor = True
        '
        'cb_DirsIndemnities
        '
        Me.cb_DirsIndemnities.AutoSize = True
        Me.cb_DirsIndemnities.Location = New System.Drawing.Point(16, 54)
        Me.cb_DirsIndemnities.Name = "cb_DirsIndemnities"
        Me.cb_DirsIndemnities.Size = New System.Drawing.Size(145, 19)
        Me.cb_DirsIndemnities.TabIndex = 20
        Me.cb_DirsIndemnities.Text = "Directors' indemnities"
        Me.cb_DirsIndemnities.UseVisualStyleBackColor = True
        '
        'cb_DirsIndemnities_AD03
        '
        Me.cb_DirsIndemnities_AD03.AutoSize = True
        Me.cb_DirsIndemnities_AD03.Location = New System.Drawing.Point(384, 56)
        Me.cb_DirsIndemnities_AD03.Name = "cb_DirsIndemnities_AD03"
        Me.cb_DirsIndemnities_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_DirsIndemnities_AD03.TabIndex = 18
        Me.cb_DirsIndemnities_AD03.UseVisualStyleBackColor = True
        '
        'cb_DirsIndemnities_AD04
        '
        Me.cb_DirsIndemnities_AD04.AutoSize = True
        Me.cb_DirsIndemnities_AD04.Location = New System.Drawing.Point(489, 56)
        Me.cb_DirsIndemnities_AD04.Name = "cb_DirsIndemnities_AD04"
        Me.cb_DirsIndemnities_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_DirsIndemnities_AD04.TabIndex = 22
        Me.cb_DirsIndemnities_AD04.UseVisualStyleBackColor = True
        '
        'cb_RegOfSecs
        '
        Me.cb_RegOfSecs.AutoSize = True
        Me.cb_RegOfSecs.Location = New System.Drawing.Point(16, 78)
        Me.cb_RegOfSecs.Name = "cb_RegOfSecs"
        Me.cb_RegOfSecs.Size = New System.Drawing.Size(148, 19)
        Me.cb_RegOfSecs.TabIndex = 23
        Me.cb_RegOfSecs.Text = "Register of secretaries"
        Me.cb_RegOfSecs.UseVisualStyleBackColor = True
        '
        'cb_RegOfSecs_AD03
        '
        Me.cb_RegOfSecs_AD03.AutoSize = True
        Me.cb_RegOfSecs_AD03.Location = New System.Drawing.Point(384, 76)
        Me.cb_RegOfSecs_AD03.Name = "cb_RegOfSecs_AD03"
        Me.cb_RegOfSecs_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfSecs_AD03.TabIndex = 24
        Me.cb_RegOfSecs_AD03.UseVisualStyleBackColor = True
        '
        'cb_RegOfSecs_AD04
        '
        Me.cb_RegOfSecs_AD04.AutoSize = True
        Me.cb_RegOfSecs_AD04.Location = New System.Drawing.Point(489, 76)
        Me.cb_RegOfSecs_AD04.Name = "cb_RegOfSecs_AD04"
        Me.cb_RegOfSecs_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfSecs_AD04.TabIndex = 25
        Me.cb_RegOfSecs_AD04.UseVisualStyleBackColor = True
        '
        'cb_Resolutions
        '
        Me.cb_Resolutions.AutoSize = True
        Me.cb_Resolutions.Location = New System.Drawing.Point(16, 102)
        Me.cb_Resolutions.Name = "cb_Resolutions"
        Me.cb_Resolutions.Size = New System.Drawing.Size(170, 19)
        Me.cb_Resolutions.TabIndex = 26
        Me.cb_Resolutions.Text = "Records of resolutions etc."
        Me.cb_Resolutions.UseVisualStyleBackColor = True
        '
        'cb_Resolutions_AD03
        '
        Me.cb_Resolutions_AD03.AutoSize = True
        Me.cb_Resolutions_AD03.Location = New System.Drawing.Point(384, 109)
        Me.cb_Resolutions_AD03.Name = "cb_Resolutions_AD03"
        Me.cb_Resolutions_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_Resolutions_AD03.TabIndex = 27
        Me.cb_Resolutions_AD03.UseVisualStyleBackColor = True
        '
        'cb_Resolutions_AD04
        '
        Me.cb_Resolutions_AD04.AutoSize = True
        Me.cb_Resolutions_AD04.Location = New System.Drawing.Point(489, 109)
        Me.cb_Resolutions_AD04.Name = "cb_Resolutions_AD04"
        Me.cb_Resolutions_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_Resolutions_AD04.TabIndex = 28
        Me.cb_Resolutions_AD04.UseVisualStyleBackColor = True
        '
        'cb_PurchOwnShares
        '
        Me.cb_PurchOwnShares.AutoSize = True
        Me.cb_PurchOwnShares.Location = New System.Drawing.Point(16, 126)
        Me.cb_PurchOwnShares.Name = "cb_PurchOwnShares"
        Me.cb_PurchOwnShares.Size = New System.Drawing.Size(211, 19)
        Me.cb_PurchOwnShares.TabIndex = 29
        Me.cb_PurchOwnShares.Text = "Contracts re purchase own shares"
        Me.cb_PurchOwnShares.UseVisualStyleBackColor = True
        '
        'cb_PurchOwnShares_AD03
        '
        Me.cb_PurchOwnShares_AD03.AutoSize = True
        Me.cb_PurchOwnShares_AD03.Location = New System.Drawing.Point(384, 131)
        Me.cb_PurchOwnShares_AD03.Name = "cb_PurchOwnShares_AD03"
        Me.cb_PurchOwnShares_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_PurchOwnShares_AD03.TabIndex = 30
        Me.cb_PurchOwnShares_AD03.UseVisualStyleBackColor = True
        '
        'cb_OwnSharesPrivateCo
        '
        Me.cb_OwnSharesPrivateCo.Location = New System.Drawing.Point(16, 146)
        Me.cb_OwnSharesPrivateCo.MaximumSize = New System.Drawing.Size(500, 50)
        Me.cb_OwnSharesPrivateCo.Name = "cb_OwnSharesPrivateCo"
        Me.cb_OwnSharesPrivateCo.Size = New System.Drawing.Size(350, 39)
        Me.cb_OwnSharesPrivateCo.TabIndex = 51
        Me.cb_OwnSharesPrivateCo.Text = "Documents re redemption / purchase of own shares out of capital by private compan" & _
            "y"
        Me.cb_OwnSharesPrivateCo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cb_OwnSharesPrivateCo.UseVisualStyleBackColor = True
        '
        'cb_PurchOwnShares_AD04
        '
        Me.cb_PurchOwnShares_AD04.AutoSize = True
        Me.cb_PurchOwnShares_AD04.Location = New System.Drawing.Point(489, 131)
        Me.cb_PurchOwnShares_AD04.Name = "cb_PurchOwnShares_AD04"
        Me.cb_PurchOwnShares_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_PurchOwnShares_AD04.TabIndex = 31
        Me.cb_PurchOwnShares_AD04.UseVisualStyleBackColor = True
        '
        'cb_OwnSharesPrivateCo_AD03
        '
        Me.cb_OwnSharesPrivateCo_AD03.AutoSize = True
        Me.cb_OwnSharesPrivateCo_AD03.Location = New System.Drawing.Point(384, 164)
        Me.cb_OwnSharesPrivateCo_AD03.Name = "cb_OwnSharesPrivateCo_AD03"
        Me.cb_OwnSharesPrivateCo_AD03.Size = New System.Drawing.Size(15, 14)
        Me.cb_OwnSharesPrivateCo_AD03.TabIndex = 33
        Me.cb_OwnSharesPrivateCo_AD03.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cb_OwnSharesPrivateCo_AD03.UseVisualStyleBackColor = True
        '
        'cb_OwnSharesPrivateCo_AD04
        '
        Me.cb_OwnSharesPrivateCo_AD04.AutoSize = True
        Me.cb_OwnSharesPrivateCo_AD04.Location = New System.Drawing.Point(489, 164)
        Me.cb_OwnSharesPrivateCo_AD04.Name = "cb_OwnSharesPrivateCo_AD04"
        Me.cb_OwnSharesPrivateCo_AD04.Size = New System.Drawing.Size(15, 14)
        Me.cb_OwnSharesPrivateCo_AD04.TabIndex = 34
        Me.cb_OwnSharesPrivateCo_AD04.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cb_OwnSharesPrivateCo_AD04.UseVisualStyleBackColor = True
        '
        'bt_EditFiledStatus
        '
        Me.bt_EditFiledStatus.Location = New System.Drawing.Point(452, 544)
        Me.bt_EditFiledStatus.Name = "bt_EditFiledStatus"
        Me.bt_EditFiledStatus.Size = New System.Drawing.Size(127, 23)
        Me.bt_EditFiledStatus.TabIndex = 50
        Me.bt_EditFiledStatus.Text = "Enable Filed Status"
        Me.bt_EditFiledStatus.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.Location = New System.Drawing.Point(13, 119)
        Me.CheckBox24.MaximumSize = New System.Drawing.Size(350, 0)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(350, 0)
        Me.CheckBox24.TabIndex = 32
        Me.CheckBox24.Text = "Documents re redemption/purchase of own shares out of capital by private company"
        Me.CheckBox24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'lb_AD04
        '
        Me.lb_AD04.AutoSize = True
        Me.lb_AD04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_AD04.Location = New System.Drawing.Point(475, 10)
        Me.lb_AD04.Name = "lb_AD04"
        Me.lb_AD04.Size = New System.Drawing.Size(67, 15)
        Me.lb_AD04.TabIndex = 13
        Me.lb_AD04.Text = "AD04 Filed"
        '
        'lb_AD03
        '
        Me.lb_AD03.AutoSize = True
        Me.lb_AD03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_AD03.Location = New System.Drawing.Point(377, 10)
        Me.lb_AD03.Name = "lb_AD03"
        Me.lb_AD03.Size = New System.Drawing.Size(67, 15)
        Me.lb_AD03.TabIndex = 12
        Me.lb_AD03.Text = "AD03 Filed"
        '
        'tp_RecordsAtCH
        '
        Me.tp_RecordsAtCH.Controls.Add(Me.lbl_DisableCH)
        Me.tp_RecordsAtCH.Controls.Add(Me.btn_EditCHStatus)
        Me.tp_RecordsAtCH.Controls.Add(Me.Label7)
        Me.tp_RecordsAtCH.Controls.Add(Me.Label2)
        Me.tp_RecordsAtCH.Controls.Add(Me.cb_RegOfPSCs_CH_EW)
        Me.tp_RecordsAtCH.Controls.Add(Me.cb_RegOfPSCs_CH_EH)
        Me.tp_RecordsAtCH.Controls.Add(Me.cb_RegOfPSCs_CH_Ind)
        Me.tp_RecordsAtCH.Location = New System.Drawing.Point(4, 34)
        Me.tp_RecordsAtCH.Name = "tp_RecordsAtCH"
        Me.tp_RecordsAtCH.Size = New System.Drawing.Size(594, 573)
        Me.tp_RecordsAtCH.TabIndex = 2
        Me.tp_RecordsAtCH.Text = "Records At CH"
        Me.tp_RecordsAtCH.UseVisualStyleBackColor = True
        '
        'lbl_DisableCH
        '
        Me.lbl_DisableCH.AutoSize = True
        Me.lbl_DisableCH.Location = New System.Drawing.Point(122, 14)
        Me.lbl_DisableCH.Name = "lbl_DisableCH"
        Me.lbl_DisableCH.Size = New System.Drawing.Size(297, 15)
        Me.lbl_DisableCH.TabIndex = 6
        Me.lbl_DisableCH.Text = "The Companies House Held details are not available."
        '
        'btn_EditCHStatus
        '
        Me.btn_EditCHStatus.Location = New System.Drawing.Point(433, 528)
        Me.btn_EditCHStatus.Name = "btn_EditCHStatus"
        Me.btn_EditCHStatus.Size = New System.Drawing.Size(133, 23)
        Me.btn_EditCHStatus.TabIndex = 5
        Me.btn_EditCHStatus.Text = "Enable CH Status"
        Me.btn_EditCHStatus.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(440, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "EW Filed"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(351, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "EH Filed"
        '
        'cb_RegOfPSCs_CH_EW
        '
        Me.cb_RegOfPSCs_CH_EW.AutoSize = True
        Me.cb_RegOfPSCs_CH_EW.Location = New System.Drawing.Point(457, 76)
        Me.cb_RegOfPSCs_CH_EW.Name = "cb_RegOfPSCs_CH_EW"
        Me.cb_RegOfPSCs_CH_EW.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfPSCs_CH_EW.TabIndex = 2
        Me.cb_RegOfPSCs_CH_EW.UseVisualStyleBackColor = True
        '
        'cb_RegOfPSCs_CH_EH
        '
        Me.cb_RegOfPSCs_CH_EH.AutoSize = True
        Me.cb_RegOfPSCs_CH_EH.Location = New System.Drawing.Point(368, 76)
        Me.cb_RegOfPSCs_CH_EH.Name = "cb_RegOfPSCs_CH_EH"
        Me.cb_RegOfPSCs_CH_EH.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOfPSCs_CH_EH.TabIndex = 1
        Me.cb_RegOfPSCs_CH_EH.UseVisualStyleBackColor = True
        '
        'cb_RegOfPSCs_CH_Ind
        '
        Me.cb_RegOfPSCs_CH_Ind.AutoSize = True
        Me.cb_RegOfPSCs_CH_Ind.Location = New System.Drawing.Point(48, 74)
        Me.cb_RegOfPSCs_CH_Ind.Name = "cb_RegOfPSCs_CH_Ind"
        Me.cb_RegOfPSCs_CH_Ind.Size = New System.Drawing.Size(118, 19)
        Me.cb_RegOfPSCs_CH_Ind.TabIndex = 0
        Me.cb_RegOfPSCs_CH_Ind.Text = "Register of PSCs"
        Me.cb_RegOfPSCs_CH_Ind.UseVisualStyleBackColor = True
        '
        'bt_Save
        '
        Me.bt_Save.Location = New System.Drawing.Point(409, 18)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(75, 23)
        Me.bt_Save.TabIndex = 100
        Me.bt_Save.Text = "Save"
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'bt_Close
        '
        Me.bt_Close.CausesValidation = False
        Me.bt_Close.Location = New System.Drawing.Point(495, 18)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(75, 23)
        Me.bt_Close.TabIndex = 110
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel1.CausesValidation = False
        Me.Panel1.Controls.Add(Me.bt_Close)
        Me.Panel1.Controls.Add(Me.bt_Save)
        Me.Panel1.Location = New System.Drawing.Point(8, 616)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 54)
        Me.Panel1.TabIndex = 111
        '
        'frmSAIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(612, 697)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Tab_Sail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSAIL"
        Me.Text = "Lanviria Company Secretary"
        Me.Controls.SetChildIndex(Me.Tab_Sail, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Tab_Sail.ResumeLayout(False)
        Me.tp_SailAddress.ResumeLayout(False)
        Me.tp_SailAddress.PerformLayout()
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_RecordsAtSail.ResumeLayout(False)
        Me.tp_RecordsAtSail.PerformLayout()
        Me.pnl_4.ResumeLayout(False)
        Me.pnl_4.PerformLayout()
        Me.pnl_3.ResumeLayout(False)
        Me.pnl_3.PerformLayout()
        Me.pnl_6.ResumeLayout(False)
        Me.pnl_6.PerformLayout()
        Me.pnl_1.ResumeLayout(False)
        Me.pnl_1.PerformLayout()
        Me.pnl_5.ResumeLayout(False)
        Me.pnl_5.PerformLayout()
        Me.pnl_2.ResumeLayout(False)
        Me.pnl_2.PerformLayout()
        Me.tp_RecordsAtCH.ResumeLayout(False)
        Me.tp_RecordsAtCH.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
