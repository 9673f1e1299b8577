Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CombRegister))
        Dim MAssignedTo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grdGroupsAndSubGroups_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim MCountryCombo3_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim MCountryCombo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim MCountryCombo2_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.lbl_OSUsername.Location = New System.Drawing.Point(1, 277)
        Me.lbl_OSUsername.Name = "lbl_OSUsername"
        Me.lbl_OSUsername.Size = New System.Drawing.Size(65, 15)
        Me.lbl_OSUsername.TabIndex = 173
        Me.lbl_OSUsername.Text = "Username"
        '
        'lbl_OS
        '
        Me.lbl_OS.AutoSize = True
        Me.lbl_OS.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS.Location = New System.Drawing.Point(102, 256)
        Me.lbl_OS.Name = "lbl_OS"
        Me.lbl_OS.Size = New System.Drawing.Size(98, 15)
        Me.lbl_OS.TabIndex = 172
        Me.lbl_OS.Text = "BRAROZO OpenSpace"
        '
        'tb_OSUsername
        '
        Me.tb_OSUsername.BackColor = System.Drawing.SystemColors.Window
        Me.tb_OSUsername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OSUsername.Location = New System.Drawing.Point(105, 275)
        Me.tb_OSUsername.Name = "tb_OSUsername"
        Me.tb_OSUsername.ReadOnly = True
        Me.tb_OSUsername.Size = New System.Drawing.Size(210, 21)
        Me.tb_OSUsername.TabIndex = 171
        '
        'linkWebsite
        '
        Me.linkWebsite.AutoSize = True
        Me.linkWebsite.BackColor = System.Drawing.Color.Transparent
        Me.linkWebsite.Location = New System.Drawing.Point(0, 111)
        Me.linkWebsite.Name = "linkWebsite"
        Me.linkWebsite.Size = New System.Drawing.Size(51, 15)
        Me.linkWebsite.TabIndex = 105
        Me.linkWebsite.TabStop = True
        Me.linkWebsite.Text = "Website"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(1, 136)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(33, 15)
        Me.Label32.TabIndex = 104
        Me.Label32.Text = "Note"
        '
        'tb_Info
        '
        Me.tb_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Info.Location = New System.Drawing.Point(105, 136)
        Me.tb_Info.Multiline = True
        Me.tb_Info.Name = "tb_Info"
        Me.tb_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_Info.Size = New System.Drawing.Size(225, 114)
        Me.tb_Info.TabIndex = 5
        '
        'tb_Website
        '
        Me.tb_Website.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Website.Location = New System.Drawing.Point(105, 111)
        Me.tb_Website.Name = "tb_Website"
        Me.tb_Website.Size = New System.Drawing.Size(210, 21)
        Me.tb_Website.TabIndex = 4
        '
        'cboStatus
        '
        Me.cboStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cboStatus.BorderStyle = Janus.Windows.UI.BorderStyle.Solid
        Me.cboStatus.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboStatus.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cboStatus.Location = New System.Drawing.Point(105, 86)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(111, 21)
        Me.cboStatus.TabIndex = 3
        Me.cboStatus.UseThemes = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(0, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 15)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "Status"
        '
        'cboUType
        '
        Me.cboUType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cboUType.BorderStyle = Janus.Windows.UI.BorderStyle.Solid
        Me.cboUType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboUType.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cboUType.Location = New System.Drawing.Point(105, 61)
        Me.cboUType.Name = "cboUType"
        Me.cboUType.Size = New System.Drawing.Size(111, 21)
        Me.cboUType.TabIndex = 2
        Me.cboUType.UseThemes = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(0, 65)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 15)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "Type"
        '
        'cmdLocked
        '
        Me.cmdLocked.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLocked.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdLocked.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Checkbox
        Me.cmdLocked.Location = New System.Drawing.Point(105, 34)
        Me.cmdLocked.Name = "cmdLocked"
        Me.cmdLocked.Size = New System.Drawing.Size(76, 23)
        Me.cmdLocked.TabIndex = 1
        Me.cmdLocked.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.cmdLocked.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'lb_Manager
        '
        Me.lb_Manager.AutoSize = True
        Me.lb_Manager.BackColor = System.Drawing.Color.Transparent
        Me.lb_Manager.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Manager.Location = New System.Drawing.Point(3, 13)
        Me.lb_Manager.Name = "lb_Manager"
        Me.lb_Manager.Size = New System.Drawing.Size(70, 15)
        Me.lb_Manager.TabIndex = 95
        Me.lb_Manager.Text = "Assigned to"
        '
        'MAssignedTo
        '
        Me.MAssignedTo.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MAssignedTo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MAssignedTo.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MAssignedTo_DesignTimeLayout.LayoutString = resources.GetString("MAssignedTo_DesignTimeLayout.LayoutString")
        Me.MAssignedTo.DesignTimeLayout = MAssignedTo_DesignTimeLayout
        Me.MAssignedTo.Location = New System.Drawing.Point(105, 9)
        Me.MAssignedTo.Name = "MAssignedTo"
        Me.MAssignedTo.SelectedIndex = -1
        Me.MAssignedTo.SelectedItem = Nothing
        Me.MAssignedTo.Size = New System.Drawing.Size(210, 21)
        Me.MAssignedTo.TabIndex = 0
        Me.MAssignedTo.ValueMember = "CODE"
        '
        'UiTabPage3
        '
        Me.UiTabPage3.Controls.Add(Me.grdGroupsAndSubGroups)
        Me.UiTabPage3.Key = "UiTabPage3"
        Me.UiTabPage3.Location = New System.Drawing.Point(1, 23)
        Me.UiTabPage3.Name = "UiTabPage3"
        Me.UiTabPage3.Size = New System.Drawing.Size(360, 370)
        Me.UiTabPage3.TabStop = True
        Me.UiTabPage3.Text = "Distribution Groups"
        '
        'grdGroupsAndSubGroups
        '
        grdGroupsAndSubGroups_DesignTimeLayout.LayoutString = resources.GetString("grdGroupsAndSubGroups_DesignTimeLayout.LayoutString")
        Me.grdGroupsAndSubGroups.DesignTimeLayout = grdGroupsAndSubGroups_DesignTimeLayout
        Me.grdGroupsAndSubGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGroupsAndSubGroups.GroupByBoxVisible = False
        Me.grdGroupsAndSubGroups.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2007
        Me.grdGroupsAndSubGroups.Hierarchical = True
        Me.grdGroupsAndSubGroups.Location = New System.Drawing.Point(0, 0)
        Me.grdGroupsAndSubGroups.Name = "grdGroupsAndSubGroups"
        Me.grdGroupsAndSubGroups.Size = New System.Drawing.Size(360, 370)
        Me.grdGroupsAndSubGroups.TabIndex = 1
        '
        'UitabSIC
        '
        Me.UitabSIC.Controls.Add(Me.btn_SIC_Previous)
        Me.UitabSIC.Controls.Add(Me.tb_SIC4_DESC)
        Me.UitabSIC.Controls.Add(Me.tb_SIC3_DESC)
        Me.UitabSIC.Controls.Add(Me.tb_SIC2_DESC)
        Me.UitabSIC.Controls.Add(Me.tb_SIC1_DESC)
        Me.UitabSIC.Controls.Add(Me.ln_SIC4)
        Me.UitabSIC.Controls.Add(Me.ln_SIC3)
        Me.UitabSIC.Controls.Add(Me.ln_SIC2)
        Me.UitabSIC.Controls.Add(Me.ln_SIC1)
        Me.UitabSIC.Controls.Add(Me.tb_SIC2)
        Me.UitabSIC.Controls.Add(Me.tb_SIC4)
        Me.UitabSIC.Controls.Add(Me.tb_SIC3)
        Me.UitabSIC.Controls.Add(Me.tb_SIC1)
        Me.UitabSIC.Controls.Add(Me.lb_SIC4)
        Me.UitabSIC.Controls.Add(Me.Label1)
        Me.UitabSIC.Controls.Add(Me.lb_SIC3)
        Me.UitabSIC.Controls.Add(Me.lb_SIC1)
        Me.UitabSIC.Key = "SICCODES"
        Me.UitabSIC.Location = New System.Drawing.Point(1, 23)
        Me.UitabSIC.Name = "UitabSIC"
        Me.UitabSIC.Size = New System.Drawing.Size(360, 370)
        Me.UitabSIC.TabStop = True
        Me.UitabSIC.Text = "SIC codes"
        '
        'btn_SIC_Previous
        '
        Me.btn_SIC_Previous.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SIC_Previous.Location = New System.Drawing.Point(262, 332)
        Me.btn_SIC_Previous.Name = "btn_SIC_Previous"
        Me.btn_SIC_Previous.Size = New System.Drawing.Size(85, 23)
        Me.btn_SIC_Previous.TabIndex = 92
        Me.btn_SIC_Previous.Text = "Previous"
        Me.btn_SIC_Previous.UseVisualStyleBackColor = True
        '
        'tb_SIC4_DESC
        '
        Me.tb_SIC4_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC4_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC4_DESC.Location = New System.Drawing.Point(41, 270)
        Me.tb_SIC4_DESC.Multiline = True
        Me.tb_SIC4_DESC.Name = "tb_SIC4_DESC"
        Me.tb_SIC4_DESC.ReadOnly = True
        Me.tb_SIC4_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC4_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC4_DESC.TabIndex = 12
        '
        'tb_SIC3_DESC
        '
        Me.tb_SIC3_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC3_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC3_DESC.Location = New System.Drawing.Point(41, 193)
        Me.tb_SIC3_DESC.Multiline = True
        Me.tb_SIC3_DESC.Name = "tb_SIC3_DESC"
        Me.tb_SIC3_DESC.ReadOnly = True
        Me.tb_SIC3_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC3_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC3_DESC.TabIndex = 9
        '
        'tb_SIC2_DESC
        '
        Me.tb_SIC2_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC2_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC2_DESC.Location = New System.Drawing.Point(41, 116)
        Me.tb_SIC2_DESC.Multiline = True
        Me.tb_SIC2_DESC.Name = "tb_SIC2_DESC"
        Me.tb_SIC2_DESC.ReadOnly = True
        Me.tb_SIC2_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC2_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC2_DESC.TabIndex = 6
        '
        'tb_SIC1_DESC
        '
        Me.tb_SIC1_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC1_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC1_DESC.Location = New System.Drawing.Point(41, 39)
        Me.tb_SIC1_DESC.Multiline = True
        Me.tb_SIC1_DESC.Name = "tb_SIC1_DESC"
        Me.tb_SIC1_DESC.ReadOnly = True
        Me.tb_SIC1_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC1_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC1_DESC.TabIndex = 3
        '
        'ln_SIC4
        '
        Me.ln_SIC4.AutoSize = True
        Me.ln_SIC4.Image = CType(resources.GetObject("ln_SIC4.Image"), System.Drawing.Image)
        Me.ln_SIC4.Location = New System.Drawing.Point(98, 246)
        Me.ln_SIC4.Name = "ln_SIC4"
        Me.ln_SIC4.Size = New System.Drawing.Size(19, 15)
        Me.ln_SIC4.TabIndex = 11
        Me.ln_SIC4.TabStop = True
        Me.ln_SIC4.Text = "...."
        '
        'ln_SIC3
        '
        Me.ln_SIC3.Image = CType(resources.GetObject("ln_SIC3.Image"), System.Drawing.Image)
        Me.ln_SIC3.Location = New System.Drawing.Point(99, 169)
        Me.ln_SIC3.Name = "ln_SIC3"
        Me.ln_SIC3.Size = New System.Drawing.Size(19, 15)
        Me.ln_SIC3.TabIndex = 8
        Me.ln_SIC3.TabStop = True
        Me.ln_SIC3.Text = "...."
        '
        'ln_SIC2
        '
        Me.ln_SIC2.AutoSize = True
        Me.ln_SIC2.Image = CType(resources.GetObject("ln_SIC2.Image"), System.Drawing.Image)
        Me.ln_SIC2.Location = New System.Drawing.Point(99, 92)
        Me.ln_SIC2.Name = "ln_SIC2"
        Me.ln_SIC2.Size = New System.Drawing.Size(19, 15)
        Me.ln_SIC2.TabIndex = 5
        Me.ln_SIC2.TabStop = True
        Me.ln_SIC2.Text = "...."
        '
        'ln_SIC1
        '
        Me.ln_SIC1.AutoSize = True
        Me.ln_SIC1.Image = CType(resources.GetObject("ln_SIC1.Image"), System.Drawing.Image)
        Me.ln_SIC1.Location = New System.Drawing.Point(99, 15)
        Me.ln_SIC1.Name = "ln_SIC1"
        Me.ln_SIC1.Size = New System.Drawing.Size(19, 15)
        Me.ln_SIC1.TabIndex = 2
        Me.ln_SIC1.TabStop = True
        Me.ln_SIC1.Text = "...."
        '
        'tb_SIC2
        '
        Me.tb_SIC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC2.Location = New System.Drawing.Point(41, 89)
        Me.tb_SIC2.Mask = "00000"
        Me.tb_SIC2.Name = "tb_SIC2"
        Me.tb_SIC2.Size = New System.Drawing.Size(52, 21)
        Me.tb_SIC2.TabIndex = 4
        Me.tb_SIC2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC2.ValidatingType = GetType(Integer)
        '
        'tb_SIC4
        '
        Me.tb_SIC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC4.Location = New System.Drawing.Point(41, 243)
        Me.tb_SIC4.Mask = "00000"
        Me.tb_SIC4.Name = "tb_SIC4"
        Me.tb_SIC4.Size = New System.Drawing.Size(52, 21)
        Me.tb_SIC4.TabIndex = 10
        Me.tb_SIC4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC4.ValidatingType = GetType(Integer)
        '
        'tb_SIC3
        '
        Me.tb_SIC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC3.Location = New System.Drawing.Point(41, 166)
        Me.tb_SIC3.Mask = "00000"
        Me.tb_SIC3.Name = "tb_SIC3"
        Me.tb_SIC3.Size = New System.Drawing.Size(52, 21)
        Me.tb_SIC3.TabIndex = 7
        Me.tb_SIC3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC3.ValidatingType = GetType(Integer)
        '
        'tb_SIC1
        '
        Me.tb_SIC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC1.Location = New System.Drawing.Point(41, 12)
        Me.tb_SIC1.Mask = "00000"
        Me.tb_SIC1.Name = "tb_SIC1"
        Me.tb_SIC1.Size = New System.Drawing.Size(52, 21)
        Me.tb_SIC1.TabIndex = 1
        Me.tb_SIC1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC1.ValidatingType = GetType(Integer)
        '
        'lb_SIC4
        '
        Me.lb_SIC4.AutoSize = True
        Me.lb_SIC4.BackColor = System.Drawing.Color.Transparent
        Me.lb_SIC4.Location = New System.Drawing.Point(13, 246)
        Me.lb_SIC4.Name = "lb_SIC4"
        Me.lb_SIC4.Size = New System.Drawing.Size(17, 15)
        Me.lb_SIC4.TabIndex = 91
        Me.lb_SIC4.Text = "4."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(14, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 15)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "2."
        '
        'lb_SIC3
        '
        Me.lb_SIC3.AutoSize = True
        Me.lb_SIC3.BackColor = System.Drawing.Color.Transparent
        Me.lb_SIC3.Location = New System.Drawing.Point(14, 169)
        Me.lb_SIC3.Name = "lb_SIC3"
        Me.lb_SIC3.Size = New System.Drawing.Size(17, 15)
        Me.lb_SIC3.TabIndex = 90
        Me.lb_SIC3.Text = "3."
        '
        'lb_SIC1
        '
        Me.lb_SIC1.AutoSize = True
        Me.lb_SIC1.BackColor = System.Drawing.Color.Transparent
        Me.lb_SIC1.Location = New System.Drawing.Point(14, 15)
        Me.lb_SIC1.Name = "lb_SIC1"
        Me.lb_SIC1.Size = New System.Drawing.Size(17, 15)
        Me.lb_SIC1.TabIndex = 87
        Me.lb_SIC1.Text = "1."
        '
        'TABAddresses
        '
        Me.TABAddresses.BackColor = System.Drawing.Color.Transparent
        Me.TABAddresses.FirstTabOffset = 2
        Me.TABAddresses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TABAddresses.ItemSize = New System.Drawing.Size(113, 0)
        Me.TABAddresses.Location = New System.Drawing.Point(3, 116)
        Me.TABAddresses.Name = "TABAddresses"
        Me.TABAddresses.SettingsKey = "TABAddresses"
        Me.TABAddresses.Size = New System.Drawing.Size(474, 291)
        Me.TABAddresses.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TABAddresses.TabIndex = 7
        Me.TABAddresses.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabAddress1, Me.UiTabAddress3, Me.UiTabAddress2})
        '
        'UiTabAddress1
        '
        Me.UiTabAddress1.Controls.Add(Me.panelAddress3)
        Me.UiTabAddress1.Key = "UiTabAddress1"
        Me.UiTabAddress1.Location = New System.Drawing.Point(1, 23)
        Me.UiTabAddress1.Name = "UiTabAddress1"
        Me.UiTabAddress1.Size = New System.Drawing.Size(470, 265)
        Me.UiTabAddress1.TabStop = True
        Me.UiTabAddress1.Text = "Business Address"
        '
        'panelAddress3
        '
        Me.panelAddress3.BackColor = System.Drawing.Color.Transparent
        Me.panelAddress3.Controls.Add(Me.Label11)
        Me.panelAddress3.Controls.Add(Me.Label12)
        Me.panelAddress3.Controls.Add(Me.Label13)
        Me.panelAddress3.Controls.Add(Me.Label14)
        Me.panelAddress3.Controls.Add(Me.Label28)
        Me.panelAddress3.Controls.Add(Me.Label29)
        Me.panelAddress3.Controls.Add(Me.Label30)
        Me.panelAddress3.Controls.Add(Me.Label31)
        Me.panelAddress3.Controls.Add(Me.Label33)
        Me.panelAddress3.Controls.Add(Me.Label35)
        Me.panelAddress3.Controls.Add(Me.tb_Mobile3)
        Me.panelAddress3.Controls.Add(Me.tb_Salutation3)
        Me.panelAddress3.Controls.Add(Me.tb_ContactEmail3)
        Me.panelAddress3.Controls.Add(Me.tb_ContactFax3)
        Me.panelAddress3.Controls.Add(Me.tb_ContactTelephone3)
        Me.panelAddress3.Controls.Add(Me.tb_ContactName3)
        Me.panelAddress3.Controls.Add(Me.Label15)
        Me.panelAddress3.Controls.Add(Me.tb_PostCode3)
        Me.panelAddress3.Controls.Add(Me.MCountryCombo3)
        Me.panelAddress3.Controls.Add(Me.tb_County3)
        Me.panelAddress3.Controls.Add(Me.tb_PostTown3)
        Me.panelAddress3.Controls.Add(Me.tb_Street3)
        Me.panelAddress3.Controls.Add(Me.tb_Premise3)
        Me.panelAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelAddress3.Location = New System.Drawing.Point(1, 3)
        Me.panelAddress3.Name = "panelAddress3"
        Me.panelAddress3.Size = New System.Drawing.Size(395, 264)
        Me.panelAddress3.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 147)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 15)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "Salutation"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 15)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "Mobile"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 15)
        Me.Label13.TabIndex = 98
        Me.Label13.Text = "Telephone"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 124)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 15)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Contact"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 101)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 15)
        Me.Label28.TabIndex = 94
        Me.Label28.Text = "Country"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(12, 239)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 15)
        Me.Label29.TabIndex = 96
        Me.Label29.Text = "Email"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(12, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(44, 15)
        Me.Label30.TabIndex = 93
        Me.Label30.Text = "County"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(12, 55)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 15)
        Me.Label31.TabIndex = 92
        Me.Label31.Text = "Post town"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(12, 193)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(30, 15)
        Me.Label33.TabIndex = 95
        Me.Label33.Text = "Fax."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(12, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(51, 15)
        Me.Label35.TabIndex = 91
        Me.Label35.Text = "Address"
        '
        'tb_Mobile3
        '
        Me.tb_Mobile3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Mobile3.Location = New System.Drawing.Point(91, 213)
        Me.tb_Mobile3.MaxLength = 15
        Me.tb_Mobile3.Name = "tb_Mobile3"
        Me.tb_Mobile3.Size = New System.Drawing.Size(275, 21)
        Me.tb_Mobile3.TabIndex = 10
        '
        'tb_Salutation3
        '
        Me.tb_Salutation3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Salutation3.Location = New System.Drawing.Point(91, 144)
        Me.tb_Salutation3.Name = "tb_Salutation3"
        Me.tb_Salutation3.Size = New System.Drawing.Size(275, 21)
        Me.tb_Salutation3.TabIndex = 7
        '
        'tb_ContactEmail3
        '
        Me.tb_ContactEmail3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactEmail3.Location = New System.Drawing.Point(91, 236)
        Me.tb_ContactEmail3.MaxLength = 255
        Me.tb_ContactEmail3.Name = "tb_ContactEmail3"
        Me.tb_ContactEmail3.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactEmail3.TabIndex = 11
        '
        'tb_ContactFax3
        '
        Me.tb_ContactFax3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactFax3.Location = New System.Drawing.Point(91, 190)
        Me.tb_ContactFax3.MaxLength = 15
        Me.tb_ContactFax3.Name = "tb_ContactFax3"
        Me.tb_ContactFax3.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactFax3.TabIndex = 9
        '
        'tb_ContactTelephone3
        '
        Me.tb_ContactTelephone3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactTelephone3.Location = New System.Drawing.Point(91, 167)
        Me.tb_ContactTelephone3.MaxLength = 15
        Me.tb_ContactTelephone3.Name = "tb_ContactTelephone3"
        Me.tb_ContactTelephone3.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactTelephone3.TabIndex = 8
        '
        'tb_ContactName3
        '
        Me.tb_ContactName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactName3.Location = New System.Drawing.Point(91, 121)
        Me.tb_ContactName3.Name = "tb_ContactName3"
        Me.tb_ContactName3.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactName3.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(221, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 15)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "Postcode"
        '
        'tb_PostCode3
        '
        Me.tb_PostCode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_PostCode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostCode3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_PostCode3.Location = New System.Drawing.Point(285, 75)
        Me.tb_PostCode3.MaxLength = 10
        Me.tb_PostCode3.Name = "tb_PostCode3"
        Me.tb_PostCode3.Size = New System.Drawing.Size(81, 21)
        Me.tb_PostCode3.TabIndex = 4
        Me.tb_PostCode3.Tag = "c"
        '
        'MCountryCombo3
        '
        Me.MCountryCombo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MCountryCombo3.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MCountryCombo3.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo3.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MCountryCombo3_DesignTimeLayout.LayoutString = resources.GetString("MCountryCombo3_DesignTimeLayout.LayoutString")
        Me.MCountryCombo3.DesignTimeLayout = MCountryCombo3_DesignTimeLayout
        Me.MCountryCombo3.Location = New System.Drawing.Point(91, 98)
        Me.MCountryCombo3.MaxLength = 50
        Me.MCountryCombo3.Name = "MCountryCombo3"
        Me.MCountryCombo3.SelectedIndex = -1
        Me.MCountryCombo3.SelectedItem = Nothing
        Me.MCountryCombo3.Size = New System.Drawing.Size(275, 21)
        Me.MCountryCombo3.TabIndex = 5
        Me.MCountryCombo3.Tag = "c"
        '
        'tb_County3
        '
        Me.tb_County3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_County3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_County3.Location = New System.Drawing.Point(91, 75)
        Me.tb_County3.MaxLength = 50
        Me.tb_County3.Name = "tb_County3"
        Me.tb_County3.Size = New System.Drawing.Size(124, 21)
        Me.tb_County3.TabIndex = 3
        Me.tb_County3.Tag = "c"
        '
        'tb_PostTown3
        '
        Me.tb_PostTown3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_PostTown3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostTown3.Location = New System.Drawing.Point(91, 52)
        Me.tb_PostTown3.MaxLength = 50
        Me.tb_PostTown3.Name = "tb_PostTown3"
        Me.tb_PostTown3.Size = New System.Drawing.Size(275, 21)
        Me.tb_PostTown3.TabIndex = 2
        Me.tb_PostTown3.Tag = "c"
        '
        'tb_Street3
        '
        Me.tb_Street3.BackColor = System.Drawing.Color.White
        Me.tb_Street3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Street3.Location = New System.Drawing.Point(91, 29)
        Me.tb_Street3.MaxLength = 50
        Me.tb_Street3.Name = "tb_Street3"
        Me.tb_Street3.Size = New System.Drawing.Size(275, 21)
        Me.tb_Street3.TabIndex = 1
        Me.tb_Street3.Tag = "c"
        '
        'tb_Premise3
        '
        Me.tb_Premise3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tb_Premise3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Premise3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Premise3.Location = New System.Drawing.Point(91, 6)
        Me.tb_Premise3.MaxLength = 50
        Me.tb_Premise3.Name = "tb_Premise3"
        Me.tb_Premise3.Size = New System.Drawing.Size(275, 21)
        Me.tb_Premise3.TabIndex = 0
        Me.tb_Premise3.Tag = "c"
        '
        'UiTabAddress3
        '
        Me.UiTabAddress3.Controls.Add(Me.panelAddress1)
        Me.UiTabAddress3.Key = "UiTabAddress3"
        Me.UiTabAddress3.Location = New System.Drawing.Point(1, 23)
        Me.UiTabAddress3.Name = "UiTabAddress3"
        Me.UiTabAddress3.Size = New System.Drawing.Size(470, 265)
        Me.UiTabAddress3.TabStop = True
        Me.UiTabAddress3.Text = "Registered Office"
        '
        'panelAddress1
        '
        Me.panelAddress1.BackColor = System.Drawing.Color.Transparent
        Me.panelAddress1.Controls.Add(Me.lbl_Salutation)
        Me.panelAddress1.Controls.Add(Me.Label34)
        Me.panelAddress1.Controls.Add(Me.bt_CopyPresenterAddress)
        Me.panelAddress1.Controls.Add(Me.tb_Mobile)
        Me.panelAddress1.Controls.Add(Me.tb_Salutation)
        Me.panelAddress1.Controls.Add(Me.lb_Telephone)
        Me.panelAddress1.Controls.Add(Me.lb_Name)
        Me.panelAddress1.Controls.Add(Me.lb_Country)
        Me.panelAddress1.Controls.Add(Me.tb_ContactEmail)
        Me.panelAddress1.Controls.Add(Me.lb_Email)
        Me.panelAddress1.Controls.Add(Me.lb_County)
        Me.panelAddress1.Controls.Add(Me.lb_PostTown)
        Me.panelAddress1.Controls.Add(Me.lb_Fax)
        Me.panelAddress1.Controls.Add(Me.lb_Address)
        Me.panelAddress1.Controls.Add(Me.tb_ContactFax)
        Me.panelAddress1.Controls.Add(Me.lb_Postcode)
        Me.panelAddress1.Controls.Add(Me.tb_PostCode)
        Me.panelAddress1.Controls.Add(Me.tb_ContactTelephone)
        Me.panelAddress1.Controls.Add(Me.MCountryCombo)
        Me.panelAddress1.Controls.Add(Me.tb_County)
        Me.panelAddress1.Controls.Add(Me.tb_ContactName)
        Me.panelAddress1.Controls.Add(Me.tb_PostTown)
        Me.panelAddress1.Controls.Add(Me.tb_Street)
        Me.panelAddress1.Controls.Add(Me.tb_Premise)
        Me.panelAddress1.Location = New System.Drawing.Point(1, 3)
        Me.panelAddress1.Name = "panelAddress1"
        Me.panelAddress1.Size = New System.Drawing.Size(421, 264)
        Me.panelAddress1.TabIndex = 0
        '
        'lbl_Salutation
        '
        Me.lbl_Salutation.AutoSize = True
        Me.lbl_Salutation.Location = New System.Drawing.Point(12, 147)
        Me.lbl_Salutation.Name = "lbl_Salutation"
        Me.lbl_Salutation.Size = New System.Drawing.Size(62, 15)
        Me.lbl_Salutation.TabIndex = 90
        Me.lbl_Salutation.Text = "Salutation"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 216)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(45, 15)
        Me.Label34.TabIndex = 89
        Me.Label34.Text = "Mobile"
        '
        'bt_CopyPresenterAddress
        '
        Me.bt_CopyPresenterAddress.Location = New System.Drawing.Point(386, 5)
        Me.bt_CopyPresenterAddress.Name = "bt_CopyPresenterAddress"
        Me.bt_CopyPresenterAddress.Size = New System.Drawing.Size(25, 23)
        Me.bt_CopyPresenterAddress.TabIndex = 12
        Me.bt_CopyPresenterAddress.Text = "..."
        Me.ToolTip1.SetToolTip(Me.bt_CopyPresenterAddress, "Copy presenter's address")
        Me.bt_CopyPresenterAddress.UseVisualStyleBackColor = True
        '
        'tb_Mobile
        '
        Me.tb_Mobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Mobile.Location = New System.Drawing.Point(91, 213)
        Me.tb_Mobile.MaxLength = 15
        Me.tb_Mobile.Name = "tb_Mobile"
        Me.tb_Mobile.Size = New System.Drawing.Size(275, 21)
        Me.tb_Mobile.TabIndex = 10
        '
        'tb_Salutation
        '
        Me.tb_Salutation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Salutation.Location = New System.Drawing.Point(91, 144)
        Me.tb_Salutation.Name = "tb_Salutation"
        Me.tb_Salutation.Size = New System.Drawing.Size(275, 21)
        Me.tb_Salutation.TabIndex = 7
        '
        'lb_Telephone
        '
        Me.lb_Telephone.AutoSize = True
        Me.lb_Telephone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Telephone.Location = New System.Drawing.Point(12, 170)
        Me.lb_Telephone.Name = "lb_Telephone"
        Me.lb_Telephone.Size = New System.Drawing.Size(66, 15)
        Me.lb_Telephone.TabIndex = 85
        Me.lb_Telephone.Text = "Telephone"
        '
        'lb_Name
        '
        Me.lb_Name.AutoSize = True
        Me.lb_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Name.Location = New System.Drawing.Point(12, 124)
        Me.lb_Name.Name = "lb_Name"
        Me.lb_Name.Size = New System.Drawing.Size(48, 15)
        Me.lb_Name.TabIndex = 84
        Me.lb_Name.Text = "Contact"
        '
        'lb_Country
        '
        Me.lb_Country.AutoSize = True
        Me.lb_Country.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Country.Location = New System.Drawing.Point(12, 101)
        Me.lb_Country.Name = "lb_Country"
        Me.lb_Country.Size = New System.Drawing.Size(48, 15)
        Me.lb_Country.TabIndex = 80
        Me.lb_Country.Text = "Country"
        '
        'tb_ContactEmail
        '
        Me.tb_ContactEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactEmail.Location = New System.Drawing.Point(91, 236)
        Me.tb_ContactEmail.Name = "tb_ContactEmail"
        Me.tb_ContactEmail.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactEmail.TabIndex = 11
        '
        'lb_Email
        '
        Me.lb_Email.AutoSize = True
        Me.lb_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Email.Location = New System.Drawing.Point(12, 239)
        Me.lb_Email.Name = "lb_Email"
        Me.lb_Email.Size = New System.Drawing.Size(39, 15)
        Me.lb_Email.TabIndex = 83
        Me.lb_Email.Text = "Email"
        '
        'lb_County
        '
        Me.lb_County.AutoSize = True
        Me.lb_County.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_County.Location = New System.Drawing.Point(12, 78)
        Me.lb_County.Name = "lb_County"
        Me.lb_County.Size = New System.Drawing.Size(44, 15)
        Me.lb_County.TabIndex = 79
        Me.lb_County.Text = "County"
        '
        'lb_PostTown
        '
        Me.lb_PostTown.AutoSize = True
        Me.lb_PostTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_PostTown.Location = New System.Drawing.Point(12, 55)
        Me.lb_PostTown.Name = "lb_PostTown"
        Me.lb_PostTown.Size = New System.Drawing.Size(60, 15)
        Me.lb_PostTown.TabIndex = 78
        Me.lb_PostTown.Text = "Post town"
        '
        'lb_Fax
        '
        Me.lb_Fax.AutoSize = True
        Me.lb_Fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Fax.Location = New System.Drawing.Point(12, 193)
        Me.lb_Fax.Name = "lb_Fax"
        Me.lb_Fax.Size = New System.Drawing.Size(30, 15)
        Me.lb_Fax.TabIndex = 81
        Me.lb_Fax.Text = "Fax."
        '
        'lb_Address
        '
        Me.lb_Address.AutoSize = True
        Me.lb_Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Address.Location = New System.Drawing.Point(12, 9)
        Me.lb_Address.Name = "lb_Address"
        Me.lb_Address.Size = New System.Drawing.Size(51, 15)
        Me.lb_Address.TabIndex = 77
        Me.lb_Address.Text = "Address"
        '
        'tb_ContactFax
        '
        Me.tb_ContactFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactFax.Location = New System.Drawing.Point(91, 190)
        Me.tb_ContactFax.MaxLength = 15
        Me.tb_ContactFax.Name = "tb_ContactFax"
        Me.tb_ContactFax.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactFax.TabIndex = 9
        '
        'lb_Postcode
        '
        Me.lb_Postcode.AutoSize = True
        Me.lb_Postcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Postcode.Location = New System.Drawing.Point(221, 78)
        Me.lb_Postcode.Name = "lb_Postcode"
        Me.lb_Postcode.Size = New System.Drawing.Size(58, 15)
        Me.lb_Postcode.TabIndex = 76
        Me.lb_Postcode.Text = "Postcode"
        '
        'tb_PostCode
        '
        Me.tb_PostCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_PostCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_PostCode.Location = New System.Drawing.Point(285, 75)
        Me.tb_PostCode.MaxLength = 10
        Me.tb_PostCode.Name = "tb_PostCode"
        Me.tb_PostCode.Size = New System.Drawing.Size(81, 21)
        Me.tb_PostCode.TabIndex = 4
        Me.tb_PostCode.Tag = "c"
        '
        'tb_ContactTelephone
        '
        Me.tb_ContactTelephone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactTelephone.Location = New System.Drawing.Point(91, 167)
        Me.tb_ContactTelephone.MaxLength = 15
        Me.tb_ContactTelephone.Name = "tb_ContactTelephone"
        Me.tb_ContactTelephone.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactTelephone.TabIndex = 8
        '
        'MCountryCombo
        '
        Me.MCountryCombo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MCountryCombo.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MCountryCombo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MCountryCombo_DesignTimeLayout.LayoutString = resources.GetString("MCountryCombo_DesignTimeLayout.LayoutString")
        Me.MCountryCombo.DesignTimeLayout = MCountryCombo_DesignTimeLayout
        Me.MCountryCombo.Location = New System.Drawing.Point(91, 98)
        Me.MCountryCombo.MaxLength = 50
        Me.MCountryCombo.Name = "MCountryCombo"
        Me.MCountryCombo.SelectedIndex = -1
        Me.MCountryCombo.SelectedItem = Nothing
        Me.MCountryCombo.Size = New System.Drawing.Size(275, 21)
        Me.MCountryCombo.TabIndex = 5
        Me.MCountryCombo.Tag = "c"
        '
        'tb_County
        '
        Me.tb_County.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_County.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_County.Location = New System.Drawing.Point(91, 75)
        Me.tb_County.MaxLength = 50
        Me.tb_County.Name = "tb_County"
        Me.tb_County.Size = New System.Drawing.Size(124, 21)
        Me.tb_County.TabIndex = 3
        Me.tb_County.Tag = "c"
        '
        'tb_ContactName
        '
        Me.tb_ContactName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactName.Location = New System.Drawing.Point(91, 121)
        Me.tb_ContactName.Name = "tb_ContactName"
        Me.tb_ContactName.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactName.TabIndex = 6
        '
        'tb_PostTown
        '
        Me.tb_PostTown.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_PostTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostTown.Location = New System.Drawing.Point(91, 52)
        Me.tb_PostTown.MaxLength = 50
        Me.tb_PostTown.Name = "tb_PostTown"
        Me.tb_PostTown.Size = New System.Drawing.Size(275, 21)
        Me.tb_PostTown.TabIndex = 2
        Me.tb_PostTown.Tag = "c"
        '
        'tb_Street
        '
        Me.tb_Street.BackColor = System.Drawing.Color.White
        Me.tb_Street.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Street.Location = New System.Drawing.Point(91, 29)
        Me.tb_Street.MaxLength = 50
        Me.tb_Street.Name = "tb_Street"
        Me.tb_Street.Size = New System.Drawing.Size(275, 21)
        Me.tb_Street.TabIndex = 1
        Me.tb_Street.Tag = "c"
        '
        'tb_Premise
        '
        Me.tb_Premise.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tb_Premise.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Premise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Premise.Location = New System.Drawing.Point(91, 6)
        Me.tb_Premise.MaxLength = 50
        Me.tb_Premise.Name = "tb_Premise"
        Me.tb_Premise.Size = New System.Drawing.Size(275, 21)
        Me.tb_Premise.TabIndex = 0
        Me.tb_Premise.Tag = "c"
        '
        'UiTabAddress2
        '
        Me.UiTabAddress2.Controls.Add(Me.panelAddress2)
        Me.UiTabAddress2.Key = "UiTabAddress2"
        Me.UiTabAddress2.Location = New System.Drawing.Point(1, 23)
        Me.UiTabAddress2.Name = "UiTabAddress2"
        Me.UiTabAddress2.Size = New System.Drawing.Size(470, 265)
        Me.UiTabAddress2.TabStop = True
        Me.UiTabAddress2.Text = "Billing Address"
        '
        'panelAddress2
        '
        Me.panelAddress2.BackColor = System.Drawing.Color.Transparent
        Me.panelAddress2.Controls.Add(Me.Label5)
        Me.panelAddress2.Controls.Add(Me.Label7)
        Me.panelAddress2.Controls.Add(Me.Label8)
        Me.panelAddress2.Controls.Add(Me.Label9)
        Me.panelAddress2.Controls.Add(Me.Label24)
        Me.panelAddress2.Controls.Add(Me.Label25)
        Me.panelAddress2.Controls.Add(Me.Label26)
        Me.panelAddress2.Controls.Add(Me.Label27)
        Me.panelAddress2.Controls.Add(Me.Label36)
        Me.panelAddress2.Controls.Add(Me.Label37)
        Me.panelAddress2.Controls.Add(Me.tb_Mobile2)
        Me.panelAddress2.Controls.Add(Me.tb_Salutation2)
        Me.panelAddress2.Controls.Add(Me.tb_ContactEmail2)
        Me.panelAddress2.Controls.Add(Me.tb_ContactFax2)
        Me.panelAddress2.Controls.Add(Me.tb_ContactTelephone2)
        Me.panelAddress2.Controls.Add(Me.tb_ContactName2)
        Me.panelAddress2.Controls.Add(Me.Label10)
        Me.panelAddress2.Controls.Add(Me.tb_PostCode2)
        Me.panelAddress2.Controls.Add(Me.MCountryCombo2)
        Me.panelAddress2.Controls.Add(Me.tb_County2)
        Me.panelAddress2.Controls.Add(Me.tb_PostTown2)
        Me.panelAddress2.Controls.Add(Me.tb_Street2)
        Me.panelAddress2.Controls.Add(Me.tb_Premise2)
        Me.panelAddress2.Location = New System.Drawing.Point(1, 3)
        Me.panelAddress2.Name = "panelAddress2"
        Me.panelAddress2.Size = New System.Drawing.Size(391, 264)
        Me.panelAddress2.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 15)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Salutation"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "Mobile"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 15)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "Telephone"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 15)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Contact"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 15)
        Me.Label24.TabIndex = 94
        Me.Label24.Text = "Country"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 239)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 15)
        Me.Label25.TabIndex = 96
        Me.Label25.Text = "Email"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 78)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(44, 15)
        Me.Label26.TabIndex = 93
        Me.Label26.Text = "County"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(12, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 15)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "Post town"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(12, 193)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 15)
        Me.Label36.TabIndex = 95
        Me.Label36.Text = "Fax."
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(12, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 15)
        Me.Label37.TabIndex = 91
        Me.Label37.Text = "Address"
        '
        'tb_Mobile2
        '
        Me.tb_Mobile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Mobile2.Location = New System.Drawing.Point(91, 213)
        Me.tb_Mobile2.MaxLength = 15
        Me.tb_Mobile2.Name = "tb_Mobile2"
        Me.tb_Mobile2.Size = New System.Drawing.Size(275, 21)
        Me.tb_Mobile2.TabIndex = 10
        '
        'tb_Salutation2
        '
        Me.tb_Salutation2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Salutation2.Location = New System.Drawing.Point(91, 144)
        Me.tb_Salutation2.Name = "tb_Salutation2"
        Me.tb_Salutation2.Size = New System.Drawing.Size(275, 21)
        Me.tb_Salutation2.TabIndex = 7
        '
        'tb_ContactEmail2
        '
        Me.tb_ContactEmail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactEmail2.Location = New System.Drawing.Point(91, 236)
        Me.tb_ContactEmail2.Name = "tb_ContactEmail2"
        Me.tb_ContactEmail2.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactEmail2.TabIndex = 11
        '
        'tb_ContactFax2
        '
        Me.tb_ContactFax2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactFax2.Location = New System.Drawing.Point(91, 190)
        Me.tb_ContactFax2.MaxLength = 15
        Me.tb_ContactFax2.Name = "tb_ContactFax2"
        Me.tb_ContactFax2.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactFax2.TabIndex = 9
        '
        'tb_ContactTelephone2
        '
        Me.tb_ContactTelephone2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactTelephone2.Location = New System.Drawing.Point(91, 167)
        Me.tb_ContactTelephone2.MaxLength = 15
        Me.tb_ContactTelephone2.Name = "tb_ContactTelephone2"
        Me.tb_ContactTelephone2.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactTelephone2.TabIndex = 8
        '
        'tb_ContactName2
        '
        Me.tb_ContactName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactName2.Location = New System.Drawing.Point(91, 121)
        Me.tb_ContactName2.Name = "tb_ContactName2"
        Me.tb_ContactName2.Size = New System.Drawing.Size(275, 21)
        Me.tb_ContactName2.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(221, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 15)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "Postcode"
        '
        'tb_PostCode2
        '
        Me.tb_PostCode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_PostCode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PostCode2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_PostCode2.Location = New System.Drawing.Point(285, 75)
        Me.tb_PostCode2.MaxLength = 10
        Me.tb_PostCode2.Name = "tb_PostCode2"
        Me.tb_PostCode2.Size = New System.Drawing.Size(81, 21)
        Me.tb_PostCode2.TabIndex = 4
        Me.tb_PostCode2.Tag = "c"
        '
        'MCountryCombo2
        '
        Me.MCountryCombo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MCountryCombo2.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MCountryCombo2.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo2.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MCountryCombo2_DesignTimeLayout.LayoutString = resources.GetString("MCountryCombo2_DesignTimeLayout.LayoutString")
        Me.MCountryCombo2.DesignTimeLayout = MCountryCombo2_DesignTimeLayout
        Me.MCountryCombo2.Location = New System.Drawing.Point(91, 98)
        Me.MCountryCombo2.MaxLength = 50
        Me.MCountryCombo2.Name = "MCountryCombo2"
        Me.MCountryCombo2.SelectedIndex = -1
        Me.MCountryCombo2.SelectedItem = Nothing
        Me.MCountryCombo2.Size = New System.Drawing.Size(275, 21)
        Me.MCountryCombo2.TabIndex = 5
        Me.MCountryCombo2.Tag = "c"
        '
        'tb_County2
        '
        Me.tb_County2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_County2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_County2.Location = New System.Drawing.Point(91, 75)
        Me.tb_County2.MaxLength = 50
        Me.tb_County2.Name = "tb_County2"
        Me.tb_County2.Size = New System.Drawing.Size(124, 21)
        Me.tb_County2.TabIndex = 3
        Me.tb_County2.Tag = "c"
        '
        'tb_PostTown2
        '
        Me.tb_PostTown2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_PostTown2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub

End Class
