Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonMaintain))
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        '
        'tb_Town
        '
        Me.tb_Town.Name = "tb_Town"
        Me.tb_Town.Size = New System.Drawing.Size(270, 21)
        Me.tb_Town.TabIndex = 2
        '
        'lb_CountryOfResidence
        '
        Me.lb_CountryOfResidence.AutoSize = True
        Me.lb_CountryOfResidence.BackColor = System.Drawing.Color.Transparent
        Me.lb_CountryOfResidence.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_CountryOfResidence.Location = New System.Drawing.Point(4, 101)
        Me.lb_CountryOfResidence.Name = "lb_CountryOfResidence"
        Me.lb_CountryOfResidence.Size = New System.Drawing.Size(48, 15)
        Me.lb_CountryOfResidence.TabIndex = 16
        Me.lb_CountryOfResidence.Text = "Country"
        '
        'tb_EmailAddress
        '
        Me.tb_EmailAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_EmailAddress.Location = New System.Drawing.Point(107, 236)
        Me.tb_EmailAddress.MaxLength = 100
        Me.tb_EmailAddress.Multiline = True
        Me.tb_EmailAddress.Name = "tb_EmailAddress"
        Me.tb_EmailAddress.Size = New System.Drawing.Size(270, 20)
        Me.tb_EmailAddress.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(4, 170)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 15)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "Telephone"
        '
        'lb_County
        '
        Me.lb_County.AutoSize = True
        Me.lb_County.BackColor = System.Drawing.Color.Transparent
        Me.lb_County.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_County.Location = New System.Drawing.Point(4, 78)
        Me.lb_County.Name = "lb_County"
        Me.lb_County.Size = New System.Drawing.Size(44, 15)
        Me.lb_County.TabIndex = 14
        Me.lb_County.Text = "County"
        '
        'tb_Postcode
        '
        Me.tb_Postcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Postcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_Postcode.Location = New System.Drawing.Point(294, 75)
        Me.tb_Postcode.MaxLength = 10
        Me.tb_Postcode.Name = "tb_Postcode"
        Me.tb_Postcode.Size = New System.Drawing.Size(83, 21)
        Me.tb_Postcode.TabIndex = 4
        '
        'tb_County
        '
        Me.tb_County.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_County.Location = New System.Drawing.Point(107, 75)
        Me.tb_County.MaxLength = 50
        Me.tb_County.Name = "tb_County"
        Me.tb_County.Size = New System.Drawing.Size(102, 21)
        Me.tb_County.TabIndex = 3
        '
        'lb_ResidentialAddress
        '
        Me.lb_ResidentialAddress.AutoSize = True
        Me.lb_ResidentialAddress.BackColor = System.Drawing.Color.Transparent
        Me.lb_ResidentialAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_ResidentialAddress.Location = New System.Drawing.Point(4, 239)
        Me.lb_ResidentialAddress.Name = "lb_ResidentialAddress"
        Me.lb_ResidentialAddress.Size = New System.Drawing.Size(39, 15)
        Me.lb_ResidentialAddress.TabIndex = 22
        Me.lb_ResidentialAddress.Text = "Email"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(4, 147)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(62, 15)
        Me.Label37.TabIndex = 18
        Me.Label37.Text = "Salutation"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(4, 124)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(48, 15)
        Me.Label36.TabIndex = 17
        Me.Label36.Text = "Contact"
        '
        'tp_Address2
        '
        Me.tp_Address2.Controls.Add(Me.tb_Mobile2)
        Me.tp_Address2.Controls.Add(Me.Label40)
        Me.tp_Address2.Controls.Add(Me.tb_ContactName2)
        Me.tp_Address2.Controls.Add(Me.tb_Premise2)
        Me.tp_Address2.Controls.Add(Me.tb_Salutation2)
        Me.tp_Address2.Controls.Add(Me.Label41)
        Me.tp_Address2.Controls.Add(Me.tb_ContactTelephone2)
        Me.tp_Address2.Controls.Add(Me.tb_Street2)
        Me.tp_Address2.Controls.Add(Me.Label50)
        Me.tp_Address2.Controls.Add(Me.Label42)
        Me.tp_Address2.Controls.Add(Me.tb_ContactFax2)
        Me.tp_Address2.Controls.Add(Me.Label43)
        Me.tp_Address2.Controls.Add(Me.MCountryCombo2)
        Me.tp_Address2.Controls.Add(Me.tb_Town2)
        Me.tp_Address2.Controls.Add(Me.Label49)
        Me.tp_Address2.Controls.Add(Me.tb_EmailAddress2)
        Me.tp_Address2.Controls.Add(Me.Label48)
        Me.tp_Address2.Controls.Add(Me.Label44)
        Me.tp_Address2.Controls.Add(Me.tb_Postcode2)
        Me.tp_Address2.Controls.Add(Me.tb_County2)
        Me.tp_Address2.Controls.Add(Me.Label47)
        Me.tp_Address2.Controls.Add(Me.Label45)
        Me.tp_Address2.Controls.Add(Me.Label46)
        Me.tp_Address2.Key = "tp_Address2"
        Me.tp_Address2.Location = New System.Drawing.Point(1, 23)
        Me.tp_Address2.Name = "tp_Address2"
        Me.tp_Address2.Size = New System.Drawing.Size(519, 263)
        Me.tp_Address2.TabStop = True
        Me.tp_Address2.Text = "Business Address"
        '
        'tb_Mobile2
        '
        Me.tb_Mobile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Mobile2.Location = New System.Drawing.Point(107, 213)
        Me.tb_Mobile2.MaxLength = 12
        Me.tb_Mobile2.Name = "tb_Mobile2"
        Me.tb_Mobile2.Size = New System.Drawing.Size(270, 21)
        Me.tb_Mobile2.TabIndex = 10
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(4, 9)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(51, 15)
        Me.Label40.TabIndex = 12
        Me.Label40.Text = "Address"
        '
        'tb_ContactName2
        '
        Me.tb_ContactName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactName2.Location = New System.Drawing.Point(107, 121)
        Me.tb_ContactName2.MaxLength = 150
        Me.tb_ContactName2.Name = "tb_ContactName2"
        Me.tb_ContactName2.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactName2.TabIndex = 6
        '
        'tb_Premise2
        '
        Me.tb_Premise2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Premise2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Premise2.Location = New System.Drawing.Point(107, 6)
        Me.tb_Premise2.MaxLength = 50
        Me.tb_Premise2.Name = "tb_Premise2"
        Me.tb_Premise2.Size = New System.Drawing.Size(270, 21)
        Me.tb_Premise2.TabIndex = 0
        '
        'tb_Salutation2
        '
        Me.tb_Salutation2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Salutation2.Location = New System.Drawing.Point(107, 144)
        Me.tb_Salutation2.MaxLength = 150
        Me.tb_Salutation2.Name = "tb_Salutation2"
        Me.tb_Salutation2.Size = New System.Drawing.Size(270, 21)
        Me.tb_Salutation2.TabIndex = 7
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 216)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(45, 15)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Mobile"
        '
        'tb_ContactTelephone2
        '
        Me.tb_ContactTelephone2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactTelephone2.Location = New System.Drawing.Point(107, 167)
        Me.tb_ContactTelephone2.MaxLength = 150
        Me.tb_ContactTelephone2.Name = "tb_ContactTelephone2"
        Me.tb_ContactTelephone2.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactTelephone2.TabIndex = 8
        '
        'tb_Street2
        '
        Me.tb_Street2.BackColor = System.Drawing.SystemColors.Window
        Me.tb_Street2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Street2.Location = New System.Drawing.Point(107, 29)
        Me.tb_Street2.MaxLength = 50
        Me.tb_Street2.Name = "tb_Street2"
        Me.tb_Street2.Size = New System.Drawing.Size(270, 21)
        Me.tb_Street2.TabIndex = 1
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(4, 193)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(27, 15)
        Me.Label50.TabIndex = 19
        Me.Label50.Text = "Fax"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(229, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(58, 15)
        Me.Label42.TabIndex = 144
        Me.Label42.Text = "Postcode"
        '
        'tb_ContactFax2
        '
        Me.tb_ContactFax2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactFax2.Location = New System.Drawing.Point(107, 190)
        Me.tb_ContactFax2.MaxLength = 100
        Me.tb_ContactFax2.Name = "tb_ContactFax2"
        Me.tb_ContactFax2.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactFax2.TabIndex = 9
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 55)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(37, 15)
        Me.Label43.TabIndex = 13
        Me.Label43.Text = "Town"
        '
        'MCountryCombo2
        '
        Me.MCountryCombo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MCountryCombo2.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.MCountryCombo2.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo2.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        GridEXLayout8.LayoutString = resources.GetString("MCountryCombo2_DesignTimeLayout.LayoutString")
        Me.MCountryCombo2.DesignTimeLayout = GridEXLayout8
        Me.MCountryCombo2.Location = New System.Drawing.Point(107, 98)
        Me.MCountryCombo2.MaxLength = 50
        Me.MCountryCombo2.Name = "MCountryCombo2"
        Me.MCountryCombo2.SelectedIndex = -1
        Me.MCountryCombo2.SelectedItem = Nothing
        Me.MCountryCombo2.Size = New System.Drawing.Size(270, 21)
        Me.MCountryCombo2.TabIndex = 5
        '
        'tb_Town2
        '
        Me.tb_Town2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Town2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Town2.Location = New System.Drawing.Point(107, 52)
        Me.tb_Town2.MaxLength = 50
        Me.tb_Town2.Name = "tb_Town2"
        Me.tb_Town2.Size = New System.Drawing.Size(270, 21)
        Me.tb_Town2.TabIndex = 2
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(4, 101)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(48, 15)
        Me.Label49.TabIndex = 15
        Me.Label49.Text = "Country"
        '
        'tb_EmailAddress2
        '
        Me.tb_EmailAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_EmailAddress2.Location = New System.Drawing.Point(107, 236)
        Me.tb_EmailAddress2.MaxLength = 100
        Me.tb_EmailAddress2.Multiline = True
        Me.tb_EmailAddress2.Name = "tb_EmailAddress2"
        Me.tb_EmailAddress2.Size = New System.Drawing.Size(270, 20)
        Me.tb_EmailAddress2.TabIndex = 11
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(4, 170)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(66, 15)
        Me.Label48.TabIndex = 18
        Me.Label48.Text = "Telephone"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(4, 78)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(44, 15)
        Me.Label44.TabIndex = 14
        Me.Label44.Text = "County"
        '
        'tb_Postcode2
        '
        Me.tb_Postcode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Postcode2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_Postcode2.Location = New System.Drawing.Point(294, 75)
        Me.tb_Postcode2.MaxLength = 10
        Me.tb_Postcode2.Name = "tb_Postcode2"
        Me.tb_Postcode2.Size = New System.Drawing.Size(83, 21)
        Me.tb_Postcode2.TabIndex = 4
        '
        'tb_County2
        '
        Me.tb_County2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_County2.Location = New System.Drawing.Point(107, 75)
        Me.tb_County2.MaxLength = 50
        Me.tb_County2.Name = "tb_County2"
        Me.tb_County2.Size = New System.Drawing.Size(102, 21)
        Me.tb_County2.TabIndex = 3
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 239)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(39, 15)
        Me.Label47.TabIndex = 21
        Me.Label47.Text = "Email"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(4, 147)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(62, 15)
        Me.Label45.TabIndex = 17
        Me.Label45.Text = "Salutation"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(4, 124)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(48, 15)
        Me.Label46.TabIndex = 16
        Me.Label46.Text = "Contact"
        '
        'tp_Address3
        '
        Me.tp_Address3.Controls.Add(Me.Label27)
        Me.tp_Address3.Controls.Add(Me.tb_Mobile3)
        Me.tp_Address3.Controls.Add(Me.Label51)
        Me.tp_Address3.Controls.Add(Me.tb_ContactName3)
        Me.tp_Address3.Controls.Add(Me.tb_Premise3)
        Me.tp_Address3.Controls.Add(Me.tb_Salutation3)
        Me.tp_Address3.Controls.Add(Me.Label52)
        Me.tp_Address3.Controls.Add(Me.tb_ContactTelephone3)
        Me.tp_Address3.Controls.Add(Me.tb_Street3)
        Me.tp_Address3.Controls.Add(Me.tb_ContactFax3)
        Me.tp_Address3.Controls.Add(Me.Label53)
        Me.tp_Address3.Controls.Add(Me.MCountryCombo3)
        Me.tp_Address3.Controls.Add(Me.Label54)
        Me.tp_Address3.Controls.Add(Me.Label60)
        Me.tp_Address3.Controls.Add(Me.tb_Town3)
        Me.tp_Address3.Controls.Add(Me.Label59)
        Me.tp_Address3.Controls.Add(Me.tb_EmailAddress3)
        Me.tp_Address3.Controls.Add(Me.tb_Postcode3)
        Me.tp_Address3.Controls.Add(Me.Label55)
        Me.tp_Address3.Controls.Add(Me.Label58)
        Me.tp_Address3.Controls.Add(Me.tb_County3)
        Me.tp_Address3.Controls.Add(Me.Label57)
        Me.tp_Address3.Controls.Add(Me.Label56)
        Me.tp_Address3.Key = "tp_Address3"
        Me.tp_Address3.Location = New System.Drawing.Point(1, 23)
        Me.tp_Address3.Name = "tp_Address3"
        Me.tp_Address3.Size = New System.Drawing.Size(519, 263)
        Me.tp_Address3.TabStop = True
        Me.tp_Address3.Text = "Billing Address"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 193)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 15)
        Me.Label27.TabIndex = 158
        Me.Label27.Text = "Fax"
        '
        'tb_Mobile3
        '
        Me.tb_Mobile3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Mobile3.Location = New System.Drawing.Point(107, 213)
        Me.tb_Mobile3.MaxLength = 12
        Me.tb_Mobile3.Name = "tb_Mobile3"
        Me.tb_Mobile3.Size = New System.Drawing.Size(270, 21)
        Me.tb_Mobile3.TabIndex = 10
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(4, 9)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(51, 15)
        Me.Label51.TabIndex = 137
        Me.Label51.Text = "Address"
        '
        'tb_ContactName3
        '
        Me.tb_ContactName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactName3.Location = New System.Drawing.Point(107, 121)
        Me.tb_ContactName3.MaxLength = 150
        Me.tb_ContactName3.Name = "tb_ContactName3"
        Me.tb_ContactName3.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactName3.TabIndex = 6
        '
        'tb_Premise3
        '
        Me.tb_Premise3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Premise3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Premise3.Location = New System.Drawing.Point(107, 6)
        Me.tb_Premise3.MaxLength = 50
        Me.tb_Premise3.Name = "tb_Premise3"
        Me.tb_Premise3.Size = New System.Drawing.Size(270, 21)
        Me.tb_Premise3.TabIndex = 0
        '
        'tb_Salutation3
        '
        Me.tb_Salutation3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Salutation3.Location = New System.Drawing.Point(107, 144)
        Me.tb_Salutation3.MaxLength = 150
        Me.tb_Salutation3.Name = "tb_Salutation3"
        Me.tb_Salutation3.Size = New System.Drawing.Size(270, 21)
        Me.tb_Salutation3.TabIndex = 7
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(4, 216)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(45, 15)
        Me.Label52.TabIndex = 155
        Me.Label52.Text = "Mobile"
        '
        'tb_ContactTelephone3
        '
        Me.tb_ContactTelephone3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactTelephone3.Location = New System.Drawing.Point(107, 167)
        Me.tb_ContactTelephone3.MaxLength = 150
        Me.tb_ContactTelephone3.Name = "tb_ContactTelephone3"
        Me.tb_ContactTelephone3.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactTelephone3.TabIndex = 8
        '
        'tb_Street3
        '
        Me.tb_Street3.BackColor = System.Drawing.SystemColors.Window
        Me.tb_Street3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Street3.Location = New System.Drawing.Point(107, 29)
        Me.tb_Street3.MaxLength = 50
        Me.tb_Street3.Name = "tb_Street3"
        Me.tb_Street3.Size = New System.Drawing.Size(270, 21)
        Me.tb_Street3.TabIndex = 1
        '
        'tb_ContactFax3
        '
        Me.tb_ContactFax3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactFax3.Location = New System.Drawing.Point(107, 190)
        Me.tb_ContactFax3.MaxLength = 100
        Me.tb_ContactFax3.Name = "tb_ContactFax3"
        Me.tb_ContactFax3.Size = New System.Drawing.Size(270, 21)
        Me.tb_ContactFax3.TabIndex = 9
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(229, 78)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(58, 15)
        Me.Label53.TabIndex = 144
        Me.Label53.Text = "Postcode"
        '
        'MCountryCombo3
        '
        Me.MCountryCombo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MCountryCombo3.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.MCountryCombo3.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo3.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        GridEXLayout9.LayoutString = resources.GetString("MCountryCombo3_DesignTimeLayout.LayoutString")
        Me.MCountryCombo3.DesignTimeLayout = GridEXLayout9
        Me.MCountryCombo3.Location = New System.Drawing.Point(107, 98)
        Me.MCountryCombo3.MaxLength = 50
        Me.MCountryCombo3.Name = "MCountryCombo3"
        Me.MCountryCombo3.SelectedIndex = -1
        Me.MCountryCombo3.SelectedItem = Nothing
        Me.MCountryCombo3.Size = New System.Drawing.Size(270, 21)
        Me.MCountryCombo3.TabIndex = 5
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(4, 55)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 15)
        Me.Label54.TabIndex = 140
        Me.Label54.Text = "Town"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(4, 101)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(48, 15)
        Me.Label60.TabIndex = 146
        Me.Label60.Text = "Country"
        '
        'tb_Town3
        '
        Me.tb_Town3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Town3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Town3.Location = New System.Drawing.Point(107, 52)
        Me.tb_Town3.MaxLength = 50
        Me.tb_Town3.Name = "tb_Town3"
        Me.tb_Town3.Size = New System.Drawing.Size(270, 21)
        Me.tb_Town3.TabIndex = 2
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Location = New System.Drawing.Point(4, 170)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(66, 15)
        Me.Label59.TabIndex = 154
        Me.Label59.Text = "Telephone"
        '
        'tb_EmailAddress3
        '
        Me.tb_EmailAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_EmailAddress3.Location = New System.Drawing.Point(107, 236)
        Me.tb_EmailAddress3.MaxLength = 100
        Me.tb_EmailAddress3.Multiline = True
        Me.tb_EmailAddress3.Name = "tb_EmailAddress3"
        Me.tb_EmailAddress3.Size = New System.Drawing.Size(270, 20)
        Me.tb_EmailAddress3.TabIndex = 11
        '
        'tb_Postcode3
        '
        Me.tb_Postcode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Postcode3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_Postcode3.Location = New System.Drawing.Point(294, 75)
        Me.tb_Postcode3.MaxLength = 10
        Me.tb_Postcode3.Name = "tb_Postcode3"
        Me.tb_Postcode3.Size = New System.Drawing.Size(83, 21)
        Me.tb_Postcode3.TabIndex = 4
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(4, 78)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(44, 15)
        Me.Label55.TabIndex = 142
        Me.Label55.Text = "County"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(4, 239)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(39, 15)
        Me.Label58.TabIndex = 147
        Me.Label58.Text = "Email"
        '
        'tb_County3
        '
        Me.tb_County3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_County3.Location = New System.Drawing.Point(107, 75)
        Me.tb_County3.MaxLength = 50
        Me.tb_County3.Name = "tb_County3"
        Me.tb_County3.Size = New System.Drawing.Size(102, 21)
        Me.tb_County3.TabIndex = 3
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(4, 124)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(48, 15)
        Me.Label57.TabIndex = 156
        Me.Label57.Text = "Contact"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(4, 147)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(62, 15)
        Me.Label56.TabIndex = 157
        Me.Label56.Text = "Salutation"
        '
        'UiPractice
        '
        Me.UiPractice.BackColor = System.Drawing.Color.Transparent
        Me.UiPractice.FirstTabOffset = 2
        Me.UiPractice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiPractice.Location = New System.Drawing.Point(549, 5)
        Me.UiPractice.Name = "UiPractice"
        Me.UiPractice.Size = New System.Drawing.Size(418, 411)
        Me.UiPractice.TabIndex = 8
        Me.UiPractice.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.tp_Detail, Me.tp_Practice, Me.UiTabDistGroups})
        '
        'tp_Detail
        '
        Me.tp_Detail.Controls.Add(Me.pnlBoth)
        Me.tp_Detail.Controls.Add(Me.PnlOfficer)
        Me.tp_Detail.Controls.Add(Me.pnlCorpBoth)
        Me.tp_Detail.Controls.Add(Me.pnlCharity)
        Me.tp_Detail.Controls.Add(Me.PnlCorp)
        Me.tp_Detail.Controls.Add(Me.pnlIndividual)
        Me.tp_Detail.Key = "tp_Detail"
        Me.tp_Detail.Location = New System.Drawing.Point(1, 23)
        Me.tp_Detail.Name = "tp_Detail"
        Me.tp_Detail.Size = New System.Drawing.Size(414, 385)
        Me.tp_Detail.TabStop = True
        Me.tp_Detail.Text = "Detail"
        '
        'pnlBoth
        '
        Me.pnlBoth.BackColor = System.Drawing.Color.Transparent
        Me.pnlBoth.Controls.Add(Me.lblPAYERef)
        Me.pnlBoth.Controls.Add(Me.tb_AccountsOfficeRef)
        Me.pnlBoth.Controls.Add(Me.lblAccOffRef)
        Me.pnlBoth.Controls.Add(Me.lblPAYEDist)
        Me.pnlBoth.Controls.Add(Me.lblTaxDistrict)
        Me.pnlBoth.Controls.Add(Me.tb_PAYEDistrict)
        Me.pnlBoth.Controls.Add(Me.tb_PAYERef)
        Me.pnlBoth.Controls.Add(Me.tb_TaxDistrict)
        Me.pnlBoth.Controls.Add(Me.lblUTR)
        Me.pnlBoth.Controls.Add(Me.tb_UTR)
        Me.pnlBoth.Location = New System.Drawing.Point(0, 150)
        Me.pnlBoth.Name = "pnlBoth"
        Me.pnlBoth.Size = New System.Drawing.Size(413, 119)
        Me.pnlBoth.TabIndex = 3
        '
        'lblPAYERef
        '
        Me.lblPAYERef.AutoSize = True
        Me.lblPAYERef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPAYERef.Location = New System.Drawing.Point(9, 76)
        Me.lblPAYERef.Name = "lblPAYERef"
        Me.lblPAYERef.Size = New System.Drawing.Size(57, 15)
        Me.lblPAYERef.TabIndex = 10
        Me.lblPAYERef.Text = "PAYE ref."
        '
        'tb_AccountsOfficeRef
        '
        Me.tb_AccountsOfficeRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AccountsOfficeRef.Location = New System.Drawing.Point(173, 96)
        Me.tb_AccountsOfficeRef.MaxLength = 20
        Me.tb_AccountsOfficeRef.Name = "tb_AccountsOfficeRef"
        Me.tb_AccountsOfficeRef.Size = New System.Drawing.Size(100, 21)
        Me.tb_AccountsOfficeRef.TabIndex = 4
        '
        'lblAccOffRef
        '
        Me.lblAccOffRef.AutoSize = True
        Me.lblAccOffRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccOffRef.Location = New System.Drawing.Point(9, 99)
        Me.lblAccOffRef.Name = "lblAccOffRef"
        Me.lblAccOffRef.Size = New System.Drawing.Size(108, 15)
        Me.lblAccOffRef.TabIndex = 13
        Me.lblAccOffRef.Text = "Accounts office ref."
        '
        'lblPAYEDist
        '
        Me.lblPAYEDist.AutoSize = True
        Me.lblPAYEDist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPAYEDist.Location = New System.Drawing.Point(9, 53)
        Me.lblPAYEDist.Name = "lblPAYEDist"
        Me.lblPAYEDist.Size = New System.Drawing.Size(75, 15)
        Me.lblPAYEDist.TabIndex = 11
        Me.lblPAYEDist.Text = "PAYE district"
        '
        'lblTaxDistrict
        '
        Me.lblTaxDistrict.AutoSize = True
        Me.lblTaxDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxDistrict.Location = New System.Drawing.Point(8, 7)
        Me.lblTaxDistrict.Name = "lblTaxDistrict"
        Me.lblTaxDistrict.Size = New System.Drawing.Size(65, 15)
        Me.lblTaxDistrict.TabIndex = 2
        Me.lblTaxDistrict.Text = "Tax district"
        '
        'tb_PAYEDistrict
        '
        Me.tb_PAYEDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PAYEDistrict.Location = New System.Drawing.Point(173, 50)
        Me.tb_PAYEDistrict.MaxLength = 3
        Me.tb_PAYEDistrict.Name = "tb_PAYEDistrict"
        Me.tb_PAYEDistrict.Size = New System.Drawing.Size(36, 21)
        Me.tb_PAYEDistrict.TabIndex = 2
        '
        'tb_PAYERef
        '
        Me.tb_PAYERef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PAYERef.Location = New System.Drawing.Point(173, 73)
        Me.tb_PAYERef.MaxLength = 20
        Me.tb_PAYERef.Name = "tb_PAYERef"
        Me.tb_PAYERef.Size = New System.Drawing.Size(100, 21)
        Me.tb_PAYERef.TabIndex = 3
        '
        'tb_TaxDistrict
        '
        Me.tb_TaxDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_TaxDistrict.Location = New System.Drawing.Point(173, 4)
        Me.tb_TaxDistrict.MaxLength = 3
        Me.tb_TaxDistrict.Name = "tb_TaxDistrict"
        Me.tb_TaxDistrict.Size = New System.Drawing.Size(35, 21)
        Me.tb_TaxDistrict.TabIndex = 0
        '
        'lblUTR
        '
        Me.lblUTR.AutoSize = True
        Me.lblUTR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUTR.Location = New System.Drawing.Point(9, 30)
        Me.lblUTR.Name = "lblUTR"
        Me.lblUTR.Size = New System.Drawing.Size(32, 15)
        Me.lblUTR.TabIndex = 3
        Me.lblUTR.Text = "UTR"
        '
        'tb_UTR
        '
        Me.tb_UTR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_UTR.Location = New System.Drawing.Point(173, 27)
        Me.tb_UTR.MaxLength = 10
        Me.tb_UTR.Name = "tb_UTR"
        Me.tb_UTR.Size = New System.Drawing.Size(100, 21)
        Me.tb_UTR.TabIndex = 1
        '
        'PnlOfficer
        '
        Me.PnlOfficer.BackColor = System.Drawing.Color.Transparent
        Me.PnlOfficer.Controls.Add(Me.tb_DefaultOfficerForename)
        Me.PnlOfficer.Controls.Add(Me.lb_OfficerForename)
        Me.PnlOfficer.Controls.Add(Me.tb_DefaultOfficerSurname)
        Me.PnlOfficer.Controls.Add(Me.lb_OfficerSurname)
        Me.PnlOfficer.Location = New System.Drawing.Point(0, 167)
        Me.PnlOfficer.Name = "PnlOfficer"
        Me.PnlOfficer.Size = New System.Drawing.Size(413, 49)
        Me.PnlOfficer.TabIndex = 2
        '
        'tb_DefaultOfficerForename
        '
        Me.tb_DefaultOfficerForename.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_DefaultOfficerForename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_DefaultOfficerForename.Location = New System.Drawing.Point(172, 26)
        Me.tb_DefaultOfficerForename.Name = "tb_DefaultOfficerForename"
        Me.tb_DefaultOfficerForename.Size = New System.Drawing.Size(215, 21)
        Me.tb_DefaultOfficerForename.TabIndex = 1
        '
        'lb_OfficerForename
        '
        Me.lb_OfficerForename.AutoSize = True
        Me.lb_OfficerForename.BackColor = System.Drawing.Color.Transparent
        Me.lb_OfficerForename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerForename.Location = New System.Drawing.Point(8, 29)
        Me.lb_OfficerForename.Name = "lb_OfficerForename"
        Me.lb_OfficerForename.Size = New System.Drawing.Size(98, 15)
        Me.lb_OfficerForename.TabIndex = 2
        Me.lb_OfficerForename.Text = "Officer forename"
        '
        'tb_DefaultOfficerSurname
        '
        Me.tb_DefaultOfficerSurname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_DefaultOfficerSurname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_DefaultOfficerSurname.Location = New System.Drawing.Point(172, 4)
        Me.tb_DefaultOfficerSurname.Name = "tb_DefaultOfficerSurname"
        Me.tb_DefaultOfficerSurname.Size = New System.Drawing.Size(215, 21)
        Me.tb_DefaultOfficerSurname.TabIndex = 0
        '
        'lb_OfficerSurname
        '
        Me.lb_OfficerSurname.AutoSize = True
        Me.lb_OfficerSurname.BackColor = System.Drawing.Color.Transparent
        Me.lb_OfficerSurname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerSurname.Location = New System.Drawing.Point(8, 4)
        Me.lb_OfficerSurname.Name = "lb_OfficerSurname"
        Me.lb_OfficerSurname.Size = New System.Drawing.Size(94, 15)
        Me.lb_OfficerSurname.TabIndex = 3
        Me.lb_OfficerSurname.Text = "Officer surname"
        '
        'pnlCorpBoth
        '
        Me.pnlCorpBoth.BackColor = System.Drawing.Color.Transparent
        Me.pnlCorpBoth.Controls.Add(Me.PnlAuth)
        Me.pnlCorpBoth.Controls.Add(Me.lblYearEnd)
        Me.pnlCorpBoth.Controls.Add(Me.lblVatNo)
        Me.pnlCorpBoth.Controls.Add(Me.tb_VATNo)
        Me.pnlCorpBoth.Controls.Add(Me.tb_Started)
        Me.pnlCorpBoth.Controls.Add(Me.lnkStarted)
        Me.pnlCorpBoth.Controls.Add(Me.tb_YearEnd)
        Me.pnlCorpBoth.Controls.Add(Me.lblCeased)
        Me.pnlCorpBoth.Controls.Add(Me.lblStarted)
        Me.pnlCorpBoth.Controls.Add(Me.lnkCeased)
        Me.pnlCorpBoth.Controls.Add(Me.tb_Ceased)
        Me.pnlCorpBoth.Location = New System.Drawing.Point(0, 280)
        Me.pnlCorpBoth.Name = "pnlCorpBoth"
        Me.pnlCorpBoth.Size = New System.Drawing.Size(413, 104)
        Me.pnlCorpBoth.TabIndex = 4
        '
        'PnlAuth
        '
        Me.PnlAuth.BackColor = System.Drawing.Color.Transparent
        Me.PnlAuth.Controls.Add(Me.Label38)
        Me.PnlAuth.Controls.Add(Me.lb_Auth3)
        Me.PnlAuth.Controls.Add(Me.lb_Auth2)
        Me.PnlAuth.Controls.Add(Me.lb_Auth1)
        Me.PnlAuth.Controls.Add(Me.tb_Auth3)
        Me.PnlAuth.Controls.Add(Me.dd_Auth3)
        Me.PnlAuth.Controls.Add(Me.tb_Auth2)
        Me.PnlAuth.Controls.Add(Me.dd_Auth2)
        Me.PnlAuth.Controls.Add(Me.tb_Auth1)
        Me.PnlAuth.Controls.Add(Me.dd_Auth1)
        Me.PnlAuth.Location = New System.Drawing.Point(0, 0)
        Me.PnlAuth.Name = "PnlAuth"
        Me.PnlAuth.Size = New System.Drawing.Size(413, 106)
        Me.PnlAuth.TabIndex = 100
        Me.PnlAuth.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(8, 7)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(84, 15)
        Me.Label38.TabIndex = 140
        Me.Label38.Text = "Consent to act"
        Me.Label38.Visible = False
        '
        'lb_Auth3
        '
        Me.lb_Auth3.AutoSize = True
        Me.lb_Auth3.BackColor = System.Drawing.Color.Transparent
        Me.lb_Auth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Auth3.Location = New System.Drawing.Point(8, 80)
        Me.lb_Auth3.Name = "lb_Auth3"
        Me.lb_Auth3.Size = New System.Drawing.Size(41, 15)
        Me.lb_Auth3.TabIndex = 139
        Me.lb_Auth3.Text = "Auth 3"
        Me.lb_Auth3.Visible = False
        '
        'lb_Auth2
        '
        Me.lb_Auth2.AutoSize = True
        Me.lb_Auth2.BackColor = System.Drawing.Color.Transparent
        Me.lb_Auth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Auth2.Location = New System.Drawing.Point(8, 55)
        Me.lb_Auth2.Name = "lb_Auth2"
        Me.lb_Auth2.Size = New System.Drawing.Size(41, 15)
        Me.lb_Auth2.TabIndex = 138
        Me.lb_Auth2.Text = "Auth 2"
        Me.lb_Auth2.Visible = False
        '
        'lb_Auth1
        '
        Me.lb_Auth1.AutoSize = True
        Me.lb_Auth1.BackColor = System.Drawing.Color.Transparent
        Me.lb_Auth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Auth1.Location = New System.Drawing.Point(8, 30)
        Me.lb_Auth1.Name = "lb_Auth1"
        Me.lb_Auth1.Size = New System.Drawing.Size(41, 15)
        Me.lb_Auth1.TabIndex = 137
        Me.lb_Auth1.Text = "Auth 1"
        Me.lb_Auth1.Visible = False
        '
        'tb_Auth3
        '
        Me.tb_Auth3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Auth3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Auth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Auth3.Location = New System.Drawing.Point(354, 77)
        Me.tb_Auth3.MaxLength = 3
        Me.tb_Auth3.Multiline = True
        Me.tb_Auth3.Name = "tb_Auth3"
        Me.tb_Auth3.Size = New System.Drawing.Size(37, 20)
        Me.tb_Auth3.TabIndex = 5
        Me.tb_Auth3.Visible = False
        '
        'dd_Auth3
        '
        Me.dd_Auth3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_Auth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_Auth3.FormattingEnabled = True
        Me.dd_Auth3.Items.AddRange(New Object() {"", "1) First 3 letters of town where you were born", "2) Last 3 digits of your telephone number", "3) Last 3 characters of your Nat. Insurance No", "4) Last 3 digits of your passport number", "5) First 3 letters of your Mother's maiden name", "6) First 3 letters of your eye colour", "7) First 3 letters of your Father's forename"})
        Me.dd_Auth3.Location = New System.Drawing.Point(66, 76)
        Me.dd_Auth3.Name = "dd_Auth3"
        Me.dd_Auth3.Size = New System.Drawing.Size(268, 23)
        Me.dd_Auth3.TabIndex = 4
        Me.dd_Auth3.Visible = False
        '
        'tb_Auth2
        '
        Me.tb_Auth2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Auth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Auth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Auth2.Location = New System.Drawing.Point(354, 52)
        Me.tb_Auth2.MaxLength = 3
        Me.tb_Auth2.Multiline = True
        Me.tb_Auth2.Name = "tb_Auth2"
        Me.tb_Auth2.Size = New System.Drawing.Size(37, 20)
        Me.tb_Auth2.TabIndex = 3
        Me.tb_Auth2.Visible = False
        '
        'dd_Auth2
        '
        Me.dd_Auth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_Auth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_Auth2.FormattingEnabled = True
        Me.dd_Auth2.Items.AddRange(New Object() {"", "1) First 3 letters of town where you were born", "2) Last 3 digits of your telephone number", "3) Last 3 characters of your Nat. Insurance No", "4) Last 3 digits of your passport number", "5) First 3 letters of your Mother's maiden name", "6) First 3 letters of your eye colour", "7) First 3 letters of your Father's forename"})
        Me.dd_Auth2.Location = New System.Drawing.Point(66, 51)
        Me.dd_Auth2.Name = "dd_Auth2"
        Me.dd_Auth2.Size = New System.Drawing.Size(268, 23)
        Me.dd_Auth2.TabIndex = 2
        Me.dd_Auth2.Visible = False
        '
        'tb_Auth1
        '
        Me.tb_Auth1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Auth1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Auth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Auth1.Location = New System.Drawing.Point(354, 27)
        Me.tb_Auth1.MaxLength = 3
        Me.tb_Auth1.Multiline = True
        Me.tb_Auth1.Name = "tb_Auth1"
        Me.tb_Auth1.Size = New System.Drawing.Size(37, 20)
        Me.tb_Auth1.TabIndex = 1
        Me.tb_Auth1.Visible = False
        '
        'dd_Auth1
        '
        Me.dd_Auth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_Auth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_Auth1.FormattingEnabled = True
        Me.dd_Auth1.Items.AddRange(New Object() {"", "1) First 3 letters of town where you were born", "2) Last 3 digits of your telephone number", "3) Last 3 characters of your Nat. Insurance No", "4) Last 3 digits of your passport number", "5) First 3 letters of your Mother's maiden name", "6) First 3 letters of your eye colour", "7) First 3 letters of your Father's forename"})
        Me.dd_Auth1.Location = New System.Drawing.Point(66, 26)
        Me.dd_Auth1.Name = "dd_Auth1"
        Me.dd_Auth1.Size = New System.Drawing.Size(268, 23)
        Me.dd_Auth1.TabIndex = 0
        Me.dd_Auth1.Visible = False
        '
        'lblYearEnd
        '
        Me.lblYearEnd.AutoSize = True
        Me.lblYearEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYearEnd.Location = New System.Drawing.Point(8, 53)
        Me.lblYearEnd.Name = "lblYearEnd"
        Me.lblYearEnd.Size = New System.Drawing.Size(56, 15)
        Me.lblYearEnd.TabIndex = 124
        Me.lblYearEnd.Text = "Year end"
        '
        'lblVatNo
        '
        Me.lblVatNo.AutoSize = True
        Me.lblVatNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVatNo.Location = New System.Drawing.Point(8, 76)
        Me.lblVatNo.Name = "lblVatNo"
        Me.lblVatNo.Size = New System.Drawing.Size(74, 15)
        Me.lblVatNo.TabIndex = 125
        Me.lblVatNo.Text = "VAT number"
        '
        'tb_VATNo
        '
        Me.tb_VATNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_VATNo.Location = New System.Drawing.Point(173, 73)
        Me.tb_VATNo.MaxLength = 17
        Me.tb_VATNo.Name = "tb_VATNo"
        Me.tb_VATNo.Size = New System.Drawing.Size(100, 21)
        Me.tb_VATNo.TabIndex = 5
        '
        'tb_Started
        '
        Me.tb_Started.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Started.Location = New System.Drawing.Point(173, 4)
        Me.tb_Started.Mask = "00/00/0000"
        Me.tb_Started.Name = "tb_Started"
        Me.tb_Started.Size = New System.Drawing.Size(70, 21)
        Me.tb_Started.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.tb_Started, "Started Trading Date")
        Me.tb_Started.ValidatingType = GetType(Date)
        '
        'lnkStarted
        '
        Me.lnkStarted.AutoSize = True
        Me.lnkStarted.Image = CType(resources.GetObject("lnkStarted.Image"), System.Drawing.Image)
        Me.lnkStarted.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkStarted.Location = New System.Drawing.Point(269, 8)
        Me.lnkStarted.Name = "lnkStarted"
        Me.lnkStarted.Size = New System.Drawing.Size(19, 15)
        Me.lnkStarted.TabIndex = 1
        Me.lnkStarted.TabStop = True
        Me.lnkStarted.Text = "...."
        Me.ToolTip1.SetToolTip(Me.lnkStarted, "Select date")
        '
        'tb_YearEnd
        '
        Me.tb_YearEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_YearEnd.Location = New System.Drawing.Point(173, 50)
        Me.tb_YearEnd.Mask = "00/00"
        Me.tb_YearEnd.Name = "tb_YearEnd"
        Me.tb_YearEnd.Size = New System.Drawing.Size(42, 21)
        Me.tb_YearEnd.TabIndex = 4
        '
        'lblCeased
        '
        Me.lblCeased.AutoSize = True
        Me.lblCeased.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCeased.Location = New System.Drawing.Point(8, 30)
        Me.lblCeased.Name = "lblCeased"
        Me.lblCeased.Size = New System.Drawing.Size(90, 15)
        Me.lblCeased.TabIndex = 123
        Me.lblCeased.Text = "Ceased trading"
        '
        'lblStarted
        '
        Me.lblStarted.AutoSize = True
        Me.lblStarted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStarted.Location = New System.Drawing.Point(8, 7)
        Me.lblStarted.Name = "lblStarted"
        Me.lblStarted.Size = New System.Drawing.Size(87, 15)
        Me.lblStarted.TabIndex = 122
        Me.lblStarted.Text = "Started trading"
        '
        'lnkCeased
        '
        Me.lnkCeased.AutoSize = True
        Me.lnkCeased.Image = CType(resources.GetObject("lnkCeased.Image"), System.Drawing.Image)
        Me.lnkCeased.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkCeased.Location = New System.Drawing.Point(269, 31)
        Me.lnkCeased.Name = "lnkCeased"
        Me.lnkCeased.Size = New System.Drawing.Size(19, 15)
        Me.lnkCeased.TabIndex = 3
        Me.lnkCeased.TabStop = True
        Me.lnkCeased.Text = "...."
        Me.ToolTip1.SetToolTip(Me.lnkCeased, "Select date")
        '
        'tb_Ceased
        '
        Me.tb_Ceased.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Ceased.Location = New System.Drawing.Point(173, 27)
        Me.tb_Ceased.Mask = "00/00/0000"
        Me.tb_Ceased.Name = "tb_Ceased"
        Me.tb_Ceased.Size = New System.Drawing.Size(70, 21)
        Me.tb_Ceased.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.tb_Ceased, "Ceased Trading Date")
        Me.tb_Ceased.ValidatingType = GetType(Date)
        '
        'pnlCharity
        '
        Me.pnlCharity.BackColor = System.Drawing.Color.Transparent
        Me.pnlCharity.Controls.Add(Me.lblCountryOfLegislation)
        Me.pnlCharity.Controls.Add(Me.cboCountryOfLegislation)
        Me.pnlCharity.Controls.Add(Me.lblCharityRegNo)
        Me.pnlCharity.Controls.Add(Me.tb_CharityRegno)
        Me.pnlCharity.Location = New System.Drawing.Point(0, 273)
        Me.pnlCharity.Name = "pnlCharity"
        Me.pnlCharity.Size = New System.Drawing.Size(413, 65)
        Me.pnlCharity.TabIndex = 101
        '
        'lblCountryOfLegislation
        '
        Me.lblCountryOfLegislation.AutoSize = True
        Me.lblCountryOfLegislation.BackColor = System.Drawing.Color.Transparent
        Me.lblCountryOfLegislation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountryOfLegislation.Location = New System.Drawing.Point(9, 32)
        Me.lblCountryOfLegislation.Name = "lblCountryOfLegislation"
        Me.lblCountryOfLegislation.Size = New System.Drawing.Size(162, 15)
        Me.lblCountryOfLegislation.TabIndex = 118
        Me.lblCountryOfLegislation.Text = "Country for charity legislation"
        '
        'cboCountryOfLegislation
        '
        Me.cboCountryOfLegislation.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.cboCountryOfLegislation.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.cboCountryOfLegislation.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        GridEXLayout10.LayoutString = resources.GetString("cboCountryOfLegislation_DesignTimeLayout.LayoutString")
        Me.cboCountryOfLegislation.DesignTimeLayout = GridEXLayout10
        Me.cboCountryOfLegislation.Location = New System.Drawing.Point(173, 29)
        Me.cboCountryOfLegislation.Name = "cboCountryOfLegislation"
        Me.cboCountryOfLegislation.SelectedIndex = -1
        Me.cboCountryOfLegislation.SelectedItem = Nothing
        Me.cboCountryOfLegislation.Size = New System.Drawing.Size(161, 21)
        Me.cboCountryOfLegislation.TabIndex = 117
        Me.cboCountryOfLegislation.Tag = "c"
        '
        'lblCharityRegNo
        '
        Me.lblCharityRegNo.AutoSize = True
        Me.lblCharityRegNo.BackColor = System.Drawing.Color.Transparent
        Me.lblCharityRegNo.Location = New System.Drawing.Point(9, 9)
        Me.lblCharityRegNo.Name = "lblCharityRegNo"
        Me.lblCharityRegNo.Size = New System.Drawing.Size(154, 15)
        Me.lblCharityRegNo.TabIndex = 116
        Me.lblCharityRegNo.Text = "Charity registration number"
        '
        'tb_CharityRegno
        '
        Me.tb_CharityRegno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CharityRegno.Location = New System.Drawing.Point(173, 6)
        Me.tb_CharityRegno.MaxLength = 8
        Me.tb_CharityRegno.Name = "tb_CharityRegno"
        Me.tb_CharityRegno.Size = New System.Drawing.Size(128, 21)
        Me.tb_CharityRegno.TabIndex = 115
        '
        'PnlCorp
        '
        Me.PnlCorp.BackColor = System.Drawing.Color.Transparent
        Me.PnlCorp.Controls.Add(Me.lb_RegistrationNo)
        Me.PnlCorp.Controls.Add(Me.tb_RegistrationNo)
        Me.PnlCorp.Controls.Add(Me.lblCAC)
        Me.PnlCorp.Controls.Add(Me.dd_CompanyType)
        Me.PnlCorp.Controls.Add(Me.lb_GoverningLaw)
        Me.PnlCorp.Controls.Add(Me.lb_LegalForm)
        Me.PnlCorp.Controls.Add(Me.lb_PlaceOfRegistration)
        Me.PnlCorp.Controls.Add(Me.cb_WithinTheEEA)
        Me.PnlCorp.Controls.Add(Me.tb_PlaceOfRegistration)
        Me.PnlCorp.Controls.Add(Me.tb_GoverningLaw)
        Me.PnlCorp.Controls.Add(Me.tb_LegalForm)
        Me.PnlCorp.Controls.Add(Me.tb_CAC)
        Me.PnlCorp.Location = New System.Drawing.Point(0, 1)
        Me.PnlCorp.Name = "PnlCorp"
        Me.PnlCorp.Size = New System.Drawing.Size(413, 145)
        Me.PnlCorp.TabIndex = 0
        '
        'lb_RegistrationNo
        '
        Me.lb_RegistrationNo.AutoSize = True
        Me.lb_RegistrationNo.BackColor = System.Drawing.Color.Transparent
        Me.lb_RegistrationNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
