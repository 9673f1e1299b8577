Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonMaintain))
        Dim MServiceCountry_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim MServiceCountryPSC_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim GrdAllocated_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GrdAllRoles_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.lb_DateLeft.Size = New System.Drawing.Size(84, 15)
        Me.lb_DateLeft.TabIndex = 159
        Me.lb_DateLeft.Text = "Date resigned"
        '
        'lb_DateAppointed
        '
        Me.lb_DateAppointed.AutoSize = True
        Me.lb_DateAppointed.BackColor = System.Drawing.Color.Transparent
        Me.lb_DateAppointed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_DateAppointed.Location = New System.Drawing.Point(18, 65)
        Me.lb_DateAppointed.Name = "lb_DateAppointed"
        Me.lb_DateAppointed.Size = New System.Drawing.Size(91, 15)
        Me.lb_DateAppointed.TabIndex = 156
        Me.lb_DateAppointed.Text = "Date appointed"
        '
        'gp_ServiceAddress
        '
        Me.gp_ServiceAddress.BackColor = System.Drawing.Color.Transparent
        Me.gp_ServiceAddress.Controls.Add(Me.rb_OtherAddress)
        Me.gp_ServiceAddress.Controls.Add(Me.rb_RegisteredOfficeAddress)
        Me.gp_ServiceAddress.Controls.Add(Me.rb_ResidentailAddress)
        Me.gp_ServiceAddress.Location = New System.Drawing.Point(15, 118)
        Me.gp_ServiceAddress.Name = "gp_ServiceAddress"
        Me.gp_ServiceAddress.Size = New System.Drawing.Size(409, 61)
        Me.gp_ServiceAddress.TabIndex = 7
        Me.gp_ServiceAddress.TabStop = False
        Me.gp_ServiceAddress.Text = "Address to use as service address"
        '
        'rb_OtherAddress
        '
        Me.rb_OtherAddress.AutoSize = True
        Me.rb_OtherAddress.Location = New System.Drawing.Point(303, 25)
        Me.rb_OtherAddress.Name = "rb_OtherAddress"
        Me.rb_OtherAddress.Size = New System.Drawing.Size(51, 17)
        Me.rb_OtherAddress.TabIndex = 2
        Me.rb_OtherAddress.TabStop = True
        Me.rb_OtherAddress.Text = "Other"
        Me.rb_OtherAddress.UseVisualStyleBackColor = True
        '
        'rb_RegisteredOfficeAddress
        '
        Me.rb_RegisteredOfficeAddress.AutoSize = True
        Me.rb_RegisteredOfficeAddress.Location = New System.Drawing.Point(160, 25)
        Me.rb_RegisteredOfficeAddress.Name = "rb_RegisteredOfficeAddress"
        Me.rb_RegisteredOfficeAddress.Size = New System.Drawing.Size(105, 17)
        Me.rb_RegisteredOfficeAddress.TabIndex = 1
        Me.rb_RegisteredOfficeAddress.TabStop = True
        Me.rb_RegisteredOfficeAddress.Text = ServiceSameAsReg
        Me.rb_RegisteredOfficeAddress.UseVisualStyleBackColor = True
        '
        'rb_ResidentailAddress
        '
        Me.rb_ResidentailAddress.AutoSize = True
        Me.rb_ResidentailAddress.Location = New System.Drawing.Point(6, 25)
        Me.rb_ResidentailAddress.Name = "rb_ResidentailAddress"
        Me.rb_ResidentailAddress.Size = New System.Drawing.Size(117, 17)
        Me.rb_ResidentailAddress.TabIndex = 0
        Me.rb_ResidentailAddress.TabStop = True
        Me.rb_ResidentailAddress.Text = ServiceSameAsRes
        Me.rb_ResidentailAddress.UseVisualStyleBackColor = True
        '
        'gp_OfficerType
        '
        Me.gp_OfficerType.BackColor = System.Drawing.Color.Transparent
        Me.gp_OfficerType.Controls.Add(Me.rb_Is_Secretary)
        Me.gp_OfficerType.Controls.Add(Me.rb_Is_Director)
        Me.gp_OfficerType.Controls.Add(Me.cb_DesignatedMember)
        Me.gp_OfficerType.Controls.Add(Me.tb_CH_MemberRefNo)
        Me.gp_OfficerType.Controls.Add(Me.lb_CH_MemberRefNo)
        Me.gp_OfficerType.Location = New System.Drawing.Point(15, 8)
        Me.gp_OfficerType.Name = "gp_OfficerType"
        Me.gp_OfficerType.Size = New System.Drawing.Size(397, 48)
        Me.gp_OfficerType.TabIndex = 0
        Me.gp_OfficerType.TabStop = False
        Me.gp_OfficerType.Text = "Select Officer Type"
        '
        'rb_Is_Secretary
        '
        Me.rb_Is_Secretary.AutoSize = True
        Me.rb_Is_Secretary.Location = New System.Drawing.Point(221, 20)
        Me.rb_Is_Secretary.Name = "rb_Is_Secretary"
        Me.rb_Is_Secretary.Size = New System.Drawing.Size(117, 17)
        Me.rb_Is_Secretary.TabIndex = 3
        Me.rb_Is_Secretary.TabStop = True
        Me.rb_Is_Secretary.Text = "Company Secretary"
        Me.rb_Is_Secretary.UseVisualStyleBackColor = True
        '
        'rb_Is_Director
        '
        Me.rb_Is_Director.AutoSize = True
        Me.rb_Is_Director.Location = New System.Drawing.Point(78, 20)
        Me.rb_Is_Director.Name = "rb_Is_Director"
        Me.rb_Is_Director.Size = New System.Drawing.Size(109, 17)
        Me.rb_Is_Director.TabIndex = 1
        Me.rb_Is_Director.TabStop = True
        Me.rb_Is_Director.Text = "Company Director"
        Me.rb_Is_Director.UseVisualStyleBackColor = True
        '
        'cb_DesignatedMember
        '
        Me.cb_DesignatedMember.AutoSize = True
        Me.cb_DesignatedMember.BackColor = System.Drawing.Color.Transparent
        Me.cb_DesignatedMember.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_DesignatedMember.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_DesignatedMember.Location = New System.Drawing.Point(24, 21)
        Me.cb_DesignatedMember.Name = "cb_DesignatedMember"
        Me.cb_DesignatedMember.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_DesignatedMember.Size = New System.Drawing.Size(143, 17)
        Me.cb_DesignatedMember.TabIndex = 0
        Me.cb_DesignatedMember.Text = "LLP Designated Member"
        Me.cb_DesignatedMember.UseVisualStyleBackColor = False
        Me.cb_DesignatedMember.Visible = False
        '
        'tb_CH_MemberRefNo
        '
        Me.tb_CH_MemberRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CH_MemberRefNo.Location = New System.Drawing.Point(287, 16)
        Me.tb_CH_MemberRefNo.Name = "tb_CH_MemberRefNo"
        Me.tb_CH_MemberRefNo.Size = New System.Drawing.Size(94, 20)
        Me.tb_CH_MemberRefNo.TabIndex = 4
        Me.tb_CH_MemberRefNo.Visible = False
        '
        'lb_CH_MemberRefNo
        '
        Me.lb_CH_MemberRefNo.AutoSize = True
        Me.lb_CH_MemberRefNo.BackColor = System.Drawing.Color.Transparent
        Me.lb_CH_MemberRefNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_CH_MemberRefNo.Location = New System.Drawing.Point(193, 16)
        Me.lb_CH_MemberRefNo.Name = "lb_CH_MemberRefNo"
        Me.lb_CH_MemberRefNo.Size = New System.Drawing.Size(118, 15)
        Me.lb_CH_MemberRefNo.TabIndex = 2
        Me.lb_CH_MemberRefNo.Text = "CH Member Ref No."
        Me.lb_CH_MemberRefNo.Visible = False
        '
        'PnlServiceAddress
        '
        Me.PnlServiceAddress.BackColor = System.Drawing.Color.Transparent
        Me.PnlServiceAddress.Controls.Add(Me.Label29)
        Me.PnlServiceAddress.Controls.Add(Me.MServiceCountry)
        Me.PnlServiceAddress.Controls.Add(Me.Label21)
        Me.PnlServiceAddress.Controls.Add(Me.tb_ServicePostcode)
        Me.PnlServiceAddress.Controls.Add(Me.tb_ServiceCounty)
        Me.PnlServiceAddress.Controls.Add(Me.Label13)
        Me.PnlServiceAddress.Controls.Add(Me.Label14)
        Me.PnlServiceAddress.Controls.Add(Me.tb_ServiceAdd2)
        Me.PnlServiceAddress.Controls.Add(Me.lb_OfficerServiceAddress)
        Me.PnlServiceAddress.Controls.Add(Me.tb_ServiceTown)
        Me.PnlServiceAddress.Controls.Add(Me.tb_ServiceAdd1)
        Me.PnlServiceAddress.Location = New System.Drawing.Point(15, 185)
        Me.PnlServiceAddress.Name = "PnlServiceAddress"
        Me.PnlServiceAddress.Size = New System.Drawing.Size(416, 160)
        Me.PnlServiceAddress.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(250, 98)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 15)
        Me.Label29.TabIndex = 263
        Me.Label29.Text = "Postcode"
        '
        'MServiceCountry
        '
        Me.MServiceCountry.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MServiceCountry.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MServiceCountry.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MServiceCountry_DesignTimeLayout.LayoutString = resources.GetString("MServiceCountry_DesignTimeLayout.LayoutString")
        Me.MServiceCountry.DesignTimeLayout = MServiceCountry_DesignTimeLayout
        Me.MServiceCountry.Location = New System.Drawing.Point(142, 121)
        Me.MServiceCountry.Name = "MServiceCountry"
        Me.MServiceCountry.SelectedIndex = -1
        Me.MServiceCountry.SelectedItem = Nothing
        Me.MServiceCountry.Size = New System.Drawing.Size(255, 20)
        Me.MServiceCountry.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 124)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(118, 15)
        Me.Label21.TabIndex = 261
        Me.Label21.Text = "Country of residence"
        '
        'tb_ServicePostcode
        '
        Me.tb_ServicePostcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServicePostcode.Location = New System.Drawing.Point(314, 95)
        Me.tb_ServicePostcode.Name = "tb_ServicePostcode"
        Me.tb_ServicePostcode.Size = New System.Drawing.Size(83, 20)
        Me.tb_ServicePostcode.TabIndex = 8
        '
        'tb_ServiceCounty
        '
        Me.tb_ServiceCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceCounty.Location = New System.Drawing.Point(142, 95)
        Me.tb_ServiceCounty.Name = "tb_ServiceCounty"
        Me.tb_ServiceCounty.Size = New System.Drawing.Size(102, 20)
        Me.tb_ServiceCounty.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 15)
        Me.Label13.TabIndex = 149
        Me.Label13.Text = "County"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 15)
        Me.Label14.TabIndex = 147
        Me.Label14.Text = "Town"
        '
        'tb_ServiceAdd2
        '
        Me.tb_ServiceAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceAdd2.Location = New System.Drawing.Point(142, 42)
        Me.tb_ServiceAdd2.Name = "tb_ServiceAdd2"
        Me.tb_ServiceAdd2.Size = New System.Drawing.Size(255, 20)
        Me.tb_ServiceAdd2.TabIndex = 5
        '
        'lb_OfficerServiceAddress
        '
        Me.lb_OfficerServiceAddress.AutoSize = True
        Me.lb_OfficerServiceAddress.BackColor = System.Drawing.Color.Transparent
        Me.lb_OfficerServiceAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerServiceAddress.Location = New System.Drawing.Point(3, 19)
        Me.lb_OfficerServiceAddress.Name = "lb_OfficerServiceAddress"
        Me.lb_OfficerServiceAddress.Size = New System.Drawing.Size(94, 15)
        Me.lb_OfficerServiceAddress.TabIndex = 143
        Me.lb_OfficerServiceAddress.Text = "Service address"
        '
        'tb_ServiceTown
        '
        Me.tb_ServiceTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceTown.Location = New System.Drawing.Point(142, 69)
        Me.tb_ServiceTown.Name = "tb_ServiceTown"
        Me.tb_ServiceTown.Size = New System.Drawing.Size(255, 20)
        Me.tb_ServiceTown.TabIndex = 6
        '
        'tb_ServiceAdd1
        '
        Me.tb_ServiceAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceAdd1.Location = New System.Drawing.Point(142, 16)
        Me.tb_ServiceAdd1.Name = "tb_ServiceAdd1"
        Me.tb_ServiceAdd1.Size = New System.Drawing.Size(255, 20)
        Me.tb_ServiceAdd1.TabIndex = 4
        '
        'tp_PSC
        '
        Me.tp_PSC.AutoScroll = True
        Me.tp_PSC.Controls.Add(Me.pnlPSCConditions)
        Me.tp_PSC.Controls.Add(Me.PnlServiceAddressPSC)
        Me.tp_PSC.Controls.Add(Me.gp_ServiceAddressPSC)
        Me.tp_PSC.Controls.Add(Me.cc_PSCTo)
        Me.tp_PSC.Controls.Add(Me.cc_PSCFrom)
        Me.tp_PSC.Controls.Add(Me.Label63)
        Me.tp_PSC.Controls.Add(Me.Label64)
        Me.tp_PSC.Controls.Add(Me.cbo_TrustOrFirm)
        Me.tp_PSC.Controls.Add(Me.lbl_TrustOrFirm)
        Me.tp_PSC.Controls.Add(Me.cb_PSCFor)
        Me.tp_PSC.Key = "tp_PSC"
        Me.tp_PSC.Location = New System.Drawing.Point(1, 33)
        Me.tp_PSC.Name = "tp_PSC"
        Me.tp_PSC.Size = New System.Drawing.Size(974, 428)
        Me.tp_PSC.TabStop = True
        Me.tp_PSC.Text = "PSC"
        '
        'pnlPSCConditions
        '
        Me.pnlPSCConditions.BackColor = System.Drawing.Color.Transparent
        Me.pnlPSCConditions.Controls.Add(Me.gb_Restrictions)
        Me.pnlPSCConditions.Controls.Add(Me.gb_Conditions)
        Me.pnlPSCConditions.Controls.Add(Me.cbo_PSCStatus)
        Me.pnlPSCConditions.Controls.Add(Me.Label30)
        Me.pnlPSCConditions.Location = New System.Drawing.Point(438, 12)
        Me.pnlPSCConditions.Name = "pnlPSCConditions"
        Me.pnlPSCConditions.Size = New System.Drawing.Size(533, 403)
        Me.pnlPSCConditions.TabIndex = 6
        '
        'gb_Restrictions
        '
        Me.gb_Restrictions.Controls.Add(Me.Label75)
        Me.gb_Restrictions.Controls.Add(Me.cbo_WithdrawalReason)
        Me.gb_Restrictions.Location = New System.Drawing.Point(17, 57)
        Me.gb_Restrictions.Name = "gb_Restrictions"
        Me.gb_Restrictions.Size = New System.Drawing.Size(497, 64)
        Me.gb_Restrictions.TabIndex = 2
        Me.gb_Restrictions.Text = "Restrictions withdrawal"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(15, 29)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(72, 13)
        Me.Label75.TabIndex = 0
        Me.Label75.Text = "Withdrawn by"
        '
        'cbo_WithdrawalReason
        '
        Me.cbo_WithdrawalReason.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cbo_WithdrawalReason.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_WithdrawalReason.FlatBorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cbo_WithdrawalReason.ForeColor = System.Drawing.Color.Black
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Company"
        UiComboBoxItem1.Value = "Company"
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Court Order"
        UiComboBoxItem2.Value = "Court Order"
        Me.cbo_WithdrawalReason.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2})
        Me.cbo_WithdrawalReason.Location = New System.Drawing.Point(101, 26)
        Me.cbo_WithdrawalReason.Name = "cbo_WithdrawalReason"
        Me.cbo_WithdrawalReason.Size = New System.Drawing.Size(390, 20)
        Me.cbo_WithdrawalReason.TabIndex = 1
        Me.cbo_WithdrawalReason.UseThemes = False
        '
        'gb_Conditions
        '
        Me.gb_Conditions.Controls.Add(Me.lblConditionHeader1)
        Me.gb_Conditions.Controls.Add(Me.lblConditionHeader2)
        Me.gb_Conditions.Controls.Add(Me.lblConditions)
        Me.gb_Conditions.Controls.Add(Me.cb_Condition4)
        Me.gb_Conditions.Controls.Add(Me.cbo_Condition1)
        Me.gb_Conditions.Controls.Add(Me.cb_Condition3)
        Me.gb_Conditions.Controls.Add(Me.cbo_Condition2)
        Me.gb_Conditions.Controls.Add(Me.cc_ConditionsFrom)
        Me.gb_Conditions.Location = New System.Drawing.Point(17, 138)
        Me.gb_Conditions.Name = "gb_Conditions"
        Me.gb_Conditions.Size = New System.Drawing.Size(497, 262)
        Me.gb_Conditions.TabIndex = 3
        Me.gb_Conditions.Text = "Conditions"
        '
        'lblConditionHeader1
        '
        Me.lblConditionHeader1.AutoSize = True
        Me.lblConditionHeader1.BackColor = System.Drawing.Color.Transparent
        Me.lblConditionHeader1.Location = New System.Drawing.Point(17, 35)
        Me.lblConditionHeader1.Name = "lblConditionHeader1"
        Me.lblConditionHeader1.Size = New System.Drawing.Size(57, 13)
        Me.lblConditionHeader1.TabIndex = 0
        Me.lblConditionHeader1.Text = "Condition1"
        '
        'lblConditionHeader2
        '
        Me.lblConditionHeader2.AutoSize = True
        Me.lblConditionHeader2.BackColor = System.Drawing.Color.Transparent
        Me.lblConditionHeader2.Location = New System.Drawing.Point(17, 88)
        Me.lblConditionHeader2.Name = "lblConditionHeader2"
        Me.lblConditionHeader2.Size = New System.Drawing.Size(57, 13)
        Me.lblConditionHeader2.TabIndex = 2
        Me.lblConditionHeader2.Text = "Condition2"
        '
        'lblConditions
        '
        Me.lblConditions.AutoSize = True
        Me.lblConditions.BackColor = System.Drawing.Color.Transparent
        Me.lblConditions.Location = New System.Drawing.Point(17, 220)
        Me.lblConditions.Name = "lblConditions"
        Me.lblConditions.Size = New System.Drawing.Size(107, 13)
        Me.lblConditions.TabIndex = 6
        Me.lblConditions.Text = "Conditions apply from"
        '
        'cb_Condition4
        '
        Me.cb_Condition4.BackColor = System.Drawing.Color.Transparent
        Me.cb_Condition4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_Condition4.Location = New System.Drawing.Point(16, 183)
        Me.cb_Condition4.Name = "cb_Condition4"
        Me.cb_Condition4.Size = New System.Drawing.Size(450, 23)
        Me.cb_Condition4.TabIndex = 5
        Me.cb_Condition4.UseVisualStyleBackColor = False
        '
        'cbo_Condition1
        '
        Me.cbo_Condition1.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cbo_Condition1.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Condition1.FlatBorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cbo_Condition1.ForeColor = System.Drawing.Color.Black
        Me.cbo_Condition1.Location = New System.Drawing.Point(20, 55)
        Me.cbo_Condition1.Name = "cbo_Condition1"
        Me.cbo_Condition1.Size = New System.Drawing.Size(446, 20)
        Me.cbo_Condition1.TabIndex = 1
        Me.cbo_Condition1.UseThemes = False
        '
        'cb_Condition3
        '
        Me.cb_Condition3.BackColor = System.Drawing.Color.Transparent
        Me.cb_Condition3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_Condition3.Location = New System.Drawing.Point(16, 147)
        Me.cb_Condition3.Name = "cb_Condition3"
        Me.cb_Condition3.Size = New System.Drawing.Size(450, 23)
        Me.cb_Condition3.TabIndex = 4
        Me.cb_Condition3.UseVisualStyleBackColor = False
        '
        'cbo_Condition2
        '
        Me.cbo_Condition2.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cbo_Condition2.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Condition2.FlatBorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cbo_Condition2.ForeColor = System.Drawing.Color.Black
        Me.cbo_Condition2.Location = New System.Drawing.Point(20, 108)
        Me.cbo_Condition2.Name = "cbo_Condition2"
        Me.cbo_Condition2.Size = New System.Drawing.Size(446, 20)
        Me.cbo_Condition2.TabIndex = 3
        Me.cbo_Condition2.UseThemes = False
        '
        'cc_ConditionsFrom
        '
        Me.cc_ConditionsFrom.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.cc_ConditionsFrom.DropDownCalendar.FirstMonth = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.cc_ConditionsFrom.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2010
        Me.cc_ConditionsFrom.IsNullDate = True
        Me.cc_ConditionsFrom.Location = New System.Drawing.Point(152, 217)
        Me.cc_ConditionsFrom.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cc_ConditionsFrom.MinDate = New Date(2000, 2, 1, 0, 0, 0, 0)
        Me.cc_ConditionsFrom.Name = "cc_ConditionsFrom"
        Me.cc_ConditionsFrom.Nullable = True
        Me.cc_ConditionsFrom.NullButtonText = "Clear"
        Me.cc_ConditionsFrom.ShowNullButton = True
        Me.cc_ConditionsFrom.Size = New System.Drawing.Size(117, 20)
        Me.cc_ConditionsFrom.TabIndex = 7
        Me.cc_ConditionsFrom.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'cbo_PSCStatus
        '
        Me.cbo_PSCStatus.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cbo_PSCStatus.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_PSCStatus.FlatBorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cbo_PSCStatus.ForeColor = System.Drawing.Color.Black
        Me.cbo_PSCStatus.Location = New System.Drawing.Point(17, 29)
        Me.cbo_PSCStatus.Name = "cbo_PSCStatus"
        Me.cbo_PSCStatus.Size = New System.Drawing.Size(446, 20)
        Me.cbo_PSCStatus.TabIndex = 1
        Me.cbo_PSCStatus.UseThemes = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(14, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(128, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Current Status of the PSC"
        '
        'PnlServiceAddressPSC
        '
        Me.PnlServiceAddressPSC.BackColor = System.Drawing.Color.Transparent
        Me.PnlServiceAddressPSC.Controls.Add(Me.Label65)
        Me.PnlServiceAddressPSC.Controls.Add(Me.MServiceCountryPSC)
        Me.PnlServiceAddressPSC.Controls.Add(Me.Label66)
        Me.PnlServiceAddressPSC.Controls.Add(Me.tb_ServicePostcodePSC)
        Me.PnlServiceAddressPSC.Controls.Add(Me.tb_ServiceCountyPSC)
        Me.PnlServiceAddressPSC.Controls.Add(Me.Label67)
        Me.PnlServiceAddressPSC.Controls.Add(Me.Label68)
        Me.PnlServiceAddressPSC.Controls.Add(Me.tb_ServiceAdd2PSC)
        Me.PnlServiceAddressPSC.Controls.Add(Me.Label69)
        Me.PnlServiceAddressPSC.Controls.Add(Me.tb_ServiceTownPSC)
        Me.PnlServiceAddressPSC.Controls.Add(Me.tb_ServiceAdd1PSC)
        Me.PnlServiceAddressPSC.Location = New System.Drawing.Point(15, 185)
        Me.PnlServiceAddressPSC.Name = "PnlServiceAddressPSC"
        Me.PnlServiceAddressPSC.Size = New System.Drawing.Size(416, 160)
        Me.PnlServiceAddressPSC.TabIndex = 5
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(250, 98)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(58, 15)
        Me.Label65.TabIndex = 263
        Me.Label65.Text = "Postcode"
        '
        'MServiceCountryPSC
        '
        Me.MServiceCountryPSC.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MServiceCountryPSC.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MServiceCountryPSC.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MServiceCountryPSC_DesignTimeLayout.LayoutString = resources.GetString("MServiceCountryPSC_DesignTimeLayout.LayoutString")
        Me.MServiceCountryPSC.DesignTimeLayout = MServiceCountryPSC_DesignTimeLayout
        Me.MServiceCountryPSC.Enabled = False
        Me.MServiceCountryPSC.Location = New System.Drawing.Point(142, 121)
        Me.MServiceCountryPSC.Name = "MServiceCountryPSC"
        Me.MServiceCountryPSC.SelectedIndex = -1
        Me.MServiceCountryPSC.SelectedItem = Nothing
        Me.MServiceCountryPSC.Size = New System.Drawing.Size(255, 20)
        Me.MServiceCountryPSC.TabIndex = 5
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(3, 124)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(118, 15)
        Me.Label66.TabIndex = 261
        Me.Label66.Text = "Country of residence"
        '
        'tb_ServicePostcodePSC
        '
        Me.tb_ServicePostcodePSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServicePostcodePSC.Enabled = False
        Me.tb_ServicePostcodePSC.Location = New System.Drawing.Point(314, 95)
        Me.tb_ServicePostcodePSC.Name = "tb_ServicePostcodePSC"
        Me.tb_ServicePostcodePSC.Size = New System.Drawing.Size(83, 20)
        Me.tb_ServicePostcodePSC.TabIndex = 4
        '
        'tb_ServiceCountyPSC
        '
        Me.tb_ServiceCountyPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceCountyPSC.Enabled = False
        Me.tb_ServiceCountyPSC.Location = New System.Drawing.Point(142, 95)
        Me.tb_ServiceCountyPSC.Name = "tb_ServiceCountyPSC"
        Me.tb_ServiceCountyPSC.Size = New System.Drawing.Size(102, 20)
        Me.tb_ServiceCountyPSC.TabIndex = 3
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(3, 98)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(44, 15)
        Me.Label67.TabIndex = 149
        Me.Label67.Text = "County"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(3, 72)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(37, 15)
        Me.Label68.TabIndex = 147
        Me.Label68.Text = "Town"
        '
        'tb_ServiceAdd2PSC
        '
        Me.tb_ServiceAdd2PSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceAdd2PSC.Enabled = False
        Me.tb_ServiceAdd2PSC.Location = New System.Drawing.Point(142, 42)
        Me.tb_ServiceAdd2PSC.Name = "tb_ServiceAdd2PSC"
        Me.tb_ServiceAdd2PSC.Size = New System.Drawing.Size(255, 20)
        Me.tb_ServiceAdd2PSC.TabIndex = 1
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(3, 19)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(94, 15)
        Me.Label69.TabIndex = 143
        Me.Label69.Text = "Service address"
        '
        'tb_ServiceTownPSC
        '
        Me.tb_ServiceTownPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceTownPSC.Enabled = False
        Me.tb_ServiceTownPSC.Location = New System.Drawing.Point(142, 69)
        Me.tb_ServiceTownPSC.Name = "tb_ServiceTownPSC"
        Me.tb_ServiceTownPSC.Size = New System.Drawing.Size(255, 20)
        Me.tb_ServiceTownPSC.TabIndex = 2
        '
        'tb_ServiceAdd1PSC
        '
        Me.tb_ServiceAdd1PSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceAdd1PSC.Enabled = False
        Me.tb_ServiceAdd1PSC.Location = New System.Drawing.Point(142, 16)
        Me.tb_ServiceAdd1PSC.Name = "tb_ServiceAdd1PSC"
        Me.tb_ServiceAdd1PSC.Size = New System.Drawing.Size(255, 20)
        Me.tb_ServiceAdd1PSC.TabIndex = 0
        '
        'gp_ServiceAddressPSC
        '
        Me.gp_ServiceAddressPSC.BackColor = System.Drawing.Color.Transparent
        Me.gp_ServiceAddressPSC.Controls.Add(Me.rb_RegisteredOfficeAddressPSC)
        Me.gp_ServiceAddressPSC.Controls.Add(Me.rb_ResidentialAddressPSC)
        Me.gp_ServiceAddressPSC.Location = New System.Drawing.Point(15, 118)
        Me.gp_ServiceAddressPSC.Name = "gp_ServiceAddressPSC"
        Me.gp_ServiceAddressPSC.Size = New System.Drawing.Size(409, 61)
        Me.gp_ServiceAddressPSC.TabIndex = 4
        Me.gp_ServiceAddressPSC.TabStop = False
        Me.gp_ServiceAddressPSC.Text = "Address to use as service address"
        '
        'rb_RegisteredOfficeAddressPSC
        '
        Me.rb_RegisteredOfficeAddressPSC.AutoSize = True
        Me.rb_RegisteredOfficeAddressPSC.Location = New System.Drawing.Point(160, 25)
        Me.rb_RegisteredOfficeAddressPSC.Name = "rb_RegisteredOfficeAddressPSC"
        Me.rb_RegisteredOfficeAddressPSC.Size = New System.Drawing.Size(105, 17)
        Me.rb_RegisteredOfficeAddressPSC.TabIndex = 1
        Me.rb_RegisteredOfficeAddressPSC.TabStop = True
        Me.rb_RegisteredOfficeAddressPSC.Text = ServiceSameAsReg
        Me.rb_RegisteredOfficeAddressPSC.UseVisualStyleBackColor = True
        '
        'rb_ResidentialAddressPSC
        '
        Me.rb_ResidentialAddressPSC.AutoSize = True
        Me.rb_ResidentialAddressPSC.Location = New System.Drawing.Point(6, 25)
        Me.rb_ResidentialAddressPSC.Name = "rb_ResidentialAddressPSC"
        Me.rb_ResidentialAddressPSC.Size = New System.Drawing.Size(117, 17)
        Me.rb_ResidentialAddressPSC.TabIndex = 0
        Me.rb_ResidentialAddressPSC.TabStop = True
        Me.rb_ResidentialAddressPSC.Text = ServiceSameAsRes
        Me.rb_ResidentialAddressPSC.UseVisualStyleBackColor = True
        '
        'cc_PSCTo
        '
        Me.cc_PSCTo.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.cc_PSCTo.DropDownCalendar.FirstMonth = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.cc_PSCTo.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2010
        Me.cc_PSCTo.IsNullDate = True
        Me.cc_PSCTo.Location = New System.Drawing.Point(157, 77)
        Me.cc_PSCTo.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cc_PSCTo.MinDate = New Date(2000, 2, 1, 0, 0, 0, 0)
        Me.cc_PSCTo.Name = "cc_PSCTo"
        Me.cc_PSCTo.Nullable = True
        Me.cc_PSCTo.NullButtonText = "Clear"
        Me.cc_PSCTo.ShowNullButton = True
        Me.cc_PSCTo.Size = New System.Drawing.Size(117, 20)
        Me.cc_PSCTo.TabIndex = 3
        Me.cc_PSCTo.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'cc_PSCFrom
        '
        Me.cc_PSCFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cc_PSCFrom.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.cc_PSCFrom.DropDownCalendar.FirstMonth = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.cc_PSCFrom.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2010
        Me.cc_PSCFrom.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.OnlineMandatory.SetIconPadding(Me.cc_PSCFrom, 5)
        Me.cc_PSCFrom.IsNullDate = True
        Me.cc_PSCFrom.Location = New System.Drawing.Point(157, 47)
        Me.cc_PSCFrom.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cc_PSCFrom.MinDate = New Date(1870, 2, 1, 0, 0, 0, 0)
        Me.cc_PSCFrom.Name = "cc_PSCFrom"
        Me.cc_PSCFrom.Nullable = True
        Me.cc_PSCFrom.NullButtonText = "Clear"
        Me.cc_PSCFrom.ShowNullButton = True
        Me.cc_PSCFrom.Size = New System.Drawing.Size(117, 20)
        Me.cc_PSCFrom.TabIndex = 2
        Me.cc_PSCFrom.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(18, 80)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(102, 15)
        Me.Label63.TabIndex = 282
        Me.Label63.Text = "Ceased as a PSC"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(18, 50)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(90, 15)
        Me.Label64.TabIndex = 281
        Me.Label64.Text = "Became a PSC"
        '
        'cbo_TrustOrFirm
        '
        Me.cbo_TrustOrFirm.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cbo_TrustOrFirm.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_TrustOrFirm.FlatBorderColor = System.Drawing.SystemColors.ControlDarkDark
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "A firm"
        UiComboBoxItem3.Value = "A firm"
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        UiComboBoxItem4.Text = "A trust"
        UiComboBoxItem4.Value = "A trust"
        Me.cbo_TrustOrFirm.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem3, UiComboBoxItem4})
        Me.cbo_TrustOrFirm.Location = New System.Drawing.Point(320, 17)
        Me.cbo_TrustOrFirm.Name = "cbo_TrustOrFirm"
        Me.cbo_TrustOrFirm.Size = New System.Drawing.Size(97, 20)
        Me.cbo_TrustOrFirm.TabIndex = 1
        Me.cbo_TrustOrFirm.UseThemes = False
        Me.cbo_TrustOrFirm.Visible = False
        '
        'lbl_TrustOrFirm
        '
        Me.lbl_TrustOrFirm.AutoSize = True
        Me.lbl_TrustOrFirm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TrustOrFirm.Location = New System.Drawing.Point(245, 20)
        Me.lbl_TrustOrFirm.Name = "lbl_TrustOrFirm"
        Me.lbl_TrustOrFirm.Size = New System.Drawing.Size(63, 13)
        Me.lbl_TrustOrFirm.TabIndex = 278
        Me.lbl_TrustOrFirm.Text = "on behalf of"
        Me.lbl_TrustOrFirm.Visible = False
        '
        'cb_PSCFor
        '
        Me.cb_PSCFor.AutoSize = True
        Me.cb_PSCFor.BackColor = System.Drawing.Color.Transparent
        Me.cb_PSCFor.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_PSCFor.Location = New System.Drawing.Point(18, 19)
        Me.cb_PSCFor.Name = "cb_PSCFor"
        Me.cb_PSCFor.Size = New System.Drawing.Size(189, 17)
        Me.cb_PSCFor.TabIndex = 0
        Me.cb_PSCFor.Text = "Is a PSC on behalf of a trust or firm"
        Me.cb_PSCFor.UseVisualStyleBackColor = False
        '
        'UiTabShare
        '
        Me.UiTabShare.Controls.Add(Me.GrdAllocated)
        Me.UiTabShare.Controls.Add(Me.lblSharesWarn)
        Me.UiTabShare.Key = "UIShares"
        Me.UiTabShare.Location = New System.Drawing.Point(1, 33)
        Me.UiTabShare.Name = "UiTabShare"
        Me.UiTabShare.Size = New System.Drawing.Size(974, 428)
        Me.UiTabShare.TabStop = True
        Me.UiTabShare.Text = "Shares"
        '
        'GrdAllocated
        '
        Me.GrdAllocated.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdAllocated.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GrdAllocated.ColumnAutoResize = True
        GrdAllocated_DesignTimeLayout.LayoutString = resources.GetString("GrdAllocated_DesignTimeLayout.LayoutString")
        Me.GrdAllocated.DesignTimeLayout = GrdAllocated_DesignTimeLayout
        Me.GrdAllocated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdAllocated.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GrdAllocated.GroupTotals = Janus.Windows.GridEX.GroupTotals.[True]
        Me.GrdAllocated.Location = New System.Drawing.Point(0, 42)
        Me.GrdAllocated.Name = "GrdAllocated"
        Me.GrdAllocated.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.GrdAllocated.Size = New System.Drawing.Size(974, 386)
        Me.GrdAllocated.TabIndex = 13
        '
        'lblSharesWarn
        '
        Me.lblSharesWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblSharesWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSharesWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSharesWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSharesWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblSharesWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblSharesWarn.Name = "lblSharesWarn"
        Me.lblSharesWarn.Size = New System.Drawing.Size(974, 42)
        Me.lblSharesWarn.TabIndex = 12
        Me.lblSharesWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSharesWarn.Visible = False
        '
        'UiAllRoles
        '
        Me.UiAllRoles.Controls.Add(Me.GrdAllRoles)
        Me.UiAllRoles.Controls.Add(Me.lblAllRolesWarn)
        Me.UiAllRoles.Key = "UIAllRoles"
        Me.UiAllRoles.Location = New System.Drawing.Point(1, 33)
        Me.UiAllRoles.Name = "UiAllRoles"
        Me.UiAllRoles.Size = New System.Drawing.Size(980, 418)
        Me.UiAllRoles.TabStop = True
        Me.UiAllRoles.TabVisible = False
        Me.UiAllRoles.Text = "All Roles"
        '
        'GrdAllRoles
        '
        Me.GrdAllRoles.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GrdAllRoles.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.GrdAllRoles.ColumnAutoResize = True
        GrdAllRoles_DesignTimeLayout.LayoutString = resources.GetString("GrdAllRoles_DesignTimeLayout.LayoutString")
        Me.GrdAllRoles.DesignTimeLayout = GrdAllRoles_DesignTimeLayout
        Me.GrdAllRoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdAllRoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrdAllRoles.GroupTotals = Janus.Windows.GridEX.GroupTotals.[True]
        Me.GrdAllRoles.Location = New System.Drawing.Point(0, 42)
        Me.GrdAllRoles.Name = "GrdAllRoles"
        Me.GrdAllRoles.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.GrdAllRoles.Size = New System.Drawing.Size(980, 376)
        Me.GrdAllRoles.TabIndex = 14
        '
        'lblAllRolesWarn
        '
        Me.lblAllRolesWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblAllRolesWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAllRolesWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAllRolesWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAllRolesWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblAllRolesWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblAllRolesWarn.Name = "lblAllRolesWarn"
        Me.lblAllRolesWarn.Size = New System.Drawing.Size(980, 42)
        Me.lblAllRolesWarn.TabIndex = 13
        Me.lblAllRolesWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAllRolesWarn.Visible = False
        '
        'UiStatus
        '
        Me.UiStatus.Controls.Add(Me.UiCHData)
        Me.UiStatus.Key = "UiCompaniesHouse"
        Me.UiStatus.Location = New System.Drawing.Point(1, 33)
        Me.UiStatus.Name = "UiStatus"
        Me.UiStatus.Size = New System.Drawing.Size(974, 428)
        Me.UiStatus.TabStop = True
        Me.UiStatus.Text = "Companies House"
        '
        'UiCHData
        '
        Me.UiCHData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiCHData.FirstTabOffset = 2
        Me.UiCHData.Location = New System.Drawing.Point(0, 0)
        Me.UiCHData.Name = "UiCHData"
        Me.UiCHData.Size = New System.Drawing.Size(974, 428)
        Me.UiCHData.TabIndex = 2
        Me.UiCHData.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.tp_CHOfficer, Me.tp_CHPSC})
        Me.UiCHData.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
        '
        'tp_CHOfficer
        '
        Me.tp_CHOfficer.AutoScroll = True
        Me.tp_CHOfficer.Controls.Add(Me.PnlOfficerChanges)
        Me.tp_CHOfficer.Controls.Add(Me.pnlIndChanges)
        Me.tp_CHOfficer.Key = "tp_CHOfficer"
        Me.tp_CHOfficer.Location = New System.Drawing.Point(1, 21)
        Me.tp_CHOfficer.Name = "tp_CHOfficer"
        Me.tp_CHOfficer.Size = New System.Drawing.Size(970, 404)
        Me.tp_CHOfficer.TabStop = True
        Me.tp_CHOfficer.Text = "Officer"
        '
        'PnlOfficerChanges
        '
        Me.PnlOfficerChanges.BackColor = System.Drawing.Color.Transparent
        Me.PnlOfficerChanges.Controls.Add(Me.tb_LLPMemberStatCorp_DateFiled)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_LLPMemberStatCorp_DataChanged)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_LLPMemberStatCorp_Filed)
        Me.PnlOfficerChanges.Controls.Add(Me.tb_Resigned_DateFiled)
        Me.PnlOfficerChanges.Controls.Add(Me.tb_Appointed_DateFiled)
        Me.PnlOfficerChanges.Controls.Add(Me.tb_Occupation_DateFiled)
        Me.PnlOfficerChanges.Controls.Add(Me.tb_ServiceAddress_DateFiled)
        Me.PnlOfficerChanges.Controls.Add(Me.Label15)
        Me.PnlOfficerChanges.Controls.Add(Me.Label16)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_Occupation_DataChanged)
        Me.PnlOfficerChanges.Controls.Add(Me.Label17)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_ServiceAddress_DataChanged)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_ServiceAddress_Filed)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_Occupation_Filed)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_Appointed_DataChanged)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_Resigned_DataChanged)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_Resigned_Filed)
        Me.PnlOfficerChanges.Controls.Add(Me.cb_Appointed_Filed)
        Me.PnlOfficerChanges.Location = New System.Drawing.Point(525, 29)
        Me.PnlOfficerChanges.Name = "PnlOfficerChanges"
        Me.PnlOfficerChanges.Size = New System.Drawing.Size(391, 259)
        Me.PnlOfficerChanges.TabIndex = 1
        '
        'tb_LLPMemberStatCorp_DateFiled
        '
        Me.tb_LLPMemberStatCorp_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LLPMemberStatCorp_DateFiled.Location = New System.Drawing.Point(210, 172)
        Me.tb_LLPMemberStatCorp_DateFiled.Name = "tb_LLPMemberStatCorp_DateFiled"
        Me.tb_LLPMemberStatCorp_DateFiled.ReadOnly = True
        Me.tb_LLPMemberStatCorp_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_LLPMemberStatCorp_DateFiled.TabIndex = 14
        '
        'cb_LLPMemberStatCorp_DataChanged
        '
        Me.cb_LLPMemberStatCorp_DataChanged.AutoSize = True
        Me.cb_LLPMemberStatCorp_DataChanged.Location = New System.Drawing.Point(22, 174)
        Me.cb_LLPMemberStatCorp_DataChanged.Name = "cb_LLPMemberStatCorp_DataChanged"
        Me.cb_LLPMemberStatCorp_DataChanged.Size = New System.Drawing.Size(120, 17)
        Me.cb_LLPMemberStatCorp_DataChanged.TabIndex = 4
        Me.cb_LLPMemberStatCorp_DataChanged.Text = "Designated member"
        Me.cb_LLPMemberStatCorp_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_LLPMemberStatCorp_Filed
        '
        Me.cb_LLPMemberStatCorp_Filed.AutoSize = True
        Me.cb_LLPMemberStatCorp_Filed.Enabled = False
        Me.cb_LLPMemberStatCorp_Filed.Location = New System.Drawing.Point(174, 175)
        Me.cb_LLPMemberStatCorp_Filed.Name = "cb_LLPMemberStatCorp_Filed"
        Me.cb_LLPMemberStatCorp_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_LLPMemberStatCorp_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_LLPMemberStatCorp_Filed.TabIndex = 9
        Me.cb_LLPMemberStatCorp_Filed.UseVisualStyleBackColor = True
        '
        'tb_Resigned_DateFiled
        '
        Me.tb_Resigned_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Resigned_DateFiled.Location = New System.Drawing.Point(210, 73)
        Me.tb_Resigned_DateFiled.Name = "tb_Resigned_DateFiled"
        Me.tb_Resigned_DateFiled.ReadOnly = True
        Me.tb_Resigned_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_Resigned_DateFiled.TabIndex = 11
        '
        'tb_Appointed_DateFiled
        '
        Me.tb_Appointed_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Appointed_DateFiled.Location = New System.Drawing.Point(210, 40)
        Me.tb_Appointed_DateFiled.Name = "tb_Appointed_DateFiled"
        Me.tb_Appointed_DateFiled.ReadOnly = True
        Me.tb_Appointed_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_Appointed_DateFiled.TabIndex = 10
        '
        'tb_Occupation_DateFiled
        '
        Me.tb_Occupation_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Occupation_DateFiled.Location = New System.Drawing.Point(210, 139)
        Me.tb_Occupation_DateFiled.Name = "tb_Occupation_DateFiled"
        Me.tb_Occupation_DateFiled.ReadOnly = True
        Me.tb_Occupation_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_Occupation_DateFiled.TabIndex = 13
        '
        'tb_ServiceAddress_DateFiled
        '
        Me.tb_ServiceAddress_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceAddress_DateFiled.Location = New System.Drawing.Point(210, 106)
        Me.tb_ServiceAddress_DateFiled.Name = "tb_ServiceAddress_DateFiled"
        Me.tb_ServiceAddress_DateFiled.ReadOnly = True
        Me.tb_ServiceAddress_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_ServiceAddress_DateFiled.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 15)
        Me.Label15.TabIndex = 307
        Me.Label15.Text = "Unfiled Changes"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(157, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 15)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = " Filed"
        '
        'cb_Occupation_DataChanged
        '
        Me.cb_Occupation_DataChanged.AutoSize = True
        Me.cb_Occupation_DataChanged.BackColor = System.Drawing.Color.Transparent
        Me.cb_Occupation_DataChanged.Location = New System.Drawing.Point(22, 141)
        Me.cb_Occupation_DataChanged.Name = "cb_Occupation_DataChanged"
        Me.cb_Occupation_DataChanged.Size = New System.Drawing.Size(81, 17)
        Me.cb_Occupation_DataChanged.TabIndex = 3
        Me.cb_Occupation_DataChanged.Text = "Occupation"
        Me.cb_Occupation_DataChanged.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(239, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 15)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Date Last Filed"
        '
        'cb_ServiceAddress_DataChanged
        '
        Me.cb_ServiceAddress_DataChanged.AutoSize = True
        Me.cb_ServiceAddress_DataChanged.BackColor = System.Drawing.Color.Transparent
        Me.cb_ServiceAddress_DataChanged.Location = New System.Drawing.Point(22, 108)
        Me.cb_ServiceAddress_DataChanged.Name = "cb_ServiceAddress_DataChanged"
        Me.cb_ServiceAddress_DataChanged.Size = New System.Drawing.Size(102, 17)
        Me.cb_ServiceAddress_DataChanged.TabIndex = 2
        Me.cb_ServiceAddress_DataChanged.Text = "Service address"
        Me.cb_ServiceAddress_DataChanged.UseVisualStyleBackColor = False
        '
        'cb_ServiceAddress_Filed
        '
        Me.cb_ServiceAddress_Filed.AutoSize = True
        Me.cb_ServiceAddress_Filed.Enabled = False
        Me.cb_ServiceAddress_Filed.Location = New System.Drawing.Point(174, 109)
        Me.cb_ServiceAddress_Filed.Name = "cb_ServiceAddress_Filed"
        Me.cb_ServiceAddress_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_ServiceAddress_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_ServiceAddress_Filed.TabIndex = 7
        Me.cb_ServiceAddress_Filed.UseVisualStyleBackColor = True
        '
        'cb_Occupation_Filed
        '
        Me.cb_Occupation_Filed.AutoSize = True
        Me.cb_Occupation_Filed.Enabled = False
        Me.cb_Occupation_Filed.Location = New System.Drawing.Point(174, 142)
        Me.cb_Occupation_Filed.Name = "cb_Occupation_Filed"
        Me.cb_Occupation_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Occupation_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_Occupation_Filed.TabIndex = 8
        Me.cb_Occupation_Filed.UseVisualStyleBackColor = True
        '
        'cb_Appointed_DataChanged
        '
        Me.cb_Appointed_DataChanged.AutoSize = True
        Me.cb_Appointed_DataChanged.BackColor = System.Drawing.Color.Transparent
        Me.cb_Appointed_DataChanged.Location = New System.Drawing.Point(22, 42)
        Me.cb_Appointed_DataChanged.Name = "cb_Appointed_DataChanged"
        Me.cb_Appointed_DataChanged.Size = New System.Drawing.Size(107, 17)
        Me.cb_Appointed_DataChanged.TabIndex = 0
        Me.cb_Appointed_DataChanged.Text = "Officer appointed"
        Me.cb_Appointed_DataChanged.UseVisualStyleBackColor = False
        '
        'cb_Resigned_DataChanged
        '
        Me.cb_Resigned_DataChanged.AutoSize = True
        Me.cb_Resigned_DataChanged.BackColor = System.Drawing.Color.Transparent
        Me.cb_Resigned_DataChanged.Location = New System.Drawing.Point(22, 75)
        Me.cb_Resigned_DataChanged.Name = "cb_Resigned_DataChanged"
        Me.cb_Resigned_DataChanged.Size = New System.Drawing.Size(100, 17)
        Me.cb_Resigned_DataChanged.TabIndex = 1
        Me.cb_Resigned_DataChanged.Text = "Officer resigned"
        Me.cb_Resigned_DataChanged.UseVisualStyleBackColor = False
        '
        'cb_Resigned_Filed
        '
        Me.cb_Resigned_Filed.AutoSize = True
        Me.cb_Resigned_Filed.Enabled = False
        Me.cb_Resigned_Filed.Location = New System.Drawing.Point(174, 76)
        Me.cb_Resigned_Filed.Name = "cb_Resigned_Filed"
        Me.cb_Resigned_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Resigned_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_Resigned_Filed.TabIndex = 6
        Me.cb_Resigned_Filed.UseVisualStyleBackColor = True
        '
        'cb_Appointed_Filed
        '
        Me.cb_Appointed_Filed.AutoSize = True
        Me.cb_Appointed_Filed.Enabled = False
        Me.cb_Appointed_Filed.Location = New System.Drawing.Point(174, 43)
        Me.cb_Appointed_Filed.Name = "cb_Appointed_Filed"
        Me.cb_Appointed_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Appointed_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_Appointed_Filed.TabIndex = 5
        Me.cb_Appointed_Filed.UseVisualStyleBackColor = True
        '
        'pnlIndChanges
        '
        Me.pnlIndChanges.BackColor = System.Drawing.Color.Transparent
        Me.pnlIndChanges.Controls.Add(Me.tb_LLPMemberStat_DateFiled)
        Me.pnlIndChanges.Controls.Add(Me.PnlCorpChanges)
        Me.pnlIndChanges.Controls.Add(Me.tb_CountryOfRes_DateFiled)
        Me.pnlIndChanges.Controls.Add(Me.tb_ResAddress_DateFiled)
        Me.pnlIndChanges.Controls.Add(Me.tb_Nationality_DateFiled)
    End Sub

End Class
