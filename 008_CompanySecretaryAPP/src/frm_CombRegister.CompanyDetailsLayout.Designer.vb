Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CombRegister))
        Dim cbo_Section60_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim cboCountryOfLegislation_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim MPlaceOfReg_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.cb_AnnualReturnDateChangeFiled.Location = New System.Drawing.Point(453, 344)
        Me.cb_AnnualReturnDateChangeFiled.Name = "cb_AnnualReturnDateChangeFiled"
        Me.cb_AnnualReturnDateChangeFiled.Size = New System.Drawing.Size(36, 23)
        Me.cb_AnnualReturnDateChangeFiled.TabIndex = 11
        Me.cb_AnnualReturnDateChangeFiled.Visible = False
        Me.cb_AccountsOfficeReferenceDateChangeFiled.BackColor = System.Drawing.Color.Transparent
        Me.cb_AccountsOfficeReferenceDateChangeFiled.Location = New System.Drawing.Point(453, 165)
        Me.cb_AccountsOfficeReferenceDateChangeFiled.Name = "cb_AccountsOfficeReferenceDateChangeFiled"
        Me.cb_AccountsOfficeReferenceDateChangeFiled.Size = New System.Drawing.Size(36, 23)
        Me.cb_AccountsOfficeReferenceDateChangeFiled.TabIndex = 15
        Me.tb_RegOfficeAddressChangeDateFiled.BackColor = System.Drawing.SystemColors.Control
        Me.tb_RegOfficeAddressChangeDateFiled.Location = New System.Drawing.Point(525, 283)
        Me.tb_RegOfficeAddressChangeDateFiled.Name = "tb_RegOfficeAddressChangeDateFiled"
        Me.tb_RegOfficeAddressChangeDateFiled.Size = New System.Drawing.Size(210, 20)
        Me.tb_RegOfficeAddressChangeDateFiled.TabIndex = 7
        Me.tb_RegOfficeAddressChangeDateFiled.Visible = False
        Me.tb_CompanyNameChangeDateFiled.BackColor = System.Drawing.SystemColors.Control
        Me.tb_CompanyNameChangeDateFiled.Location = New System.Drawing.Point(525, 256)
        Me.tb_CompanyNameChangeDateFiled.Name = "tb_CompanyNameChangeDateFiled"
        Me.tb_CompanyNameChangeDateFiled.Size = New System.Drawing.Size(211, 20)
        Me.tb_CompanyNameChangeDateFiled.TabIndex = 6
        Me.tb_CompanyNameChangeDateFiled.Visible = False
        Me.cb_RegOfficeAddressChangeFiled.BackColor = System.Drawing.Color.Transparent
        Me.cb_RegOfficeAddressChangeFiled.Location = New System.Drawing.Point(453, 118)
        Me.cb_RegOfficeAddressChangeFiled.Name = "cb_RegOfficeAddressChangeFiled"
        Me.cb_RegOfficeAddressChangeFiled.Size = New System.Drawing.Size(36, 24)
        Me.cb_RegOfficeAddressChangeFiled.TabIndex = 14
        Me.cb_CompanyNameChangeFiled.BackColor = System.Drawing.Color.Transparent
        Me.cb_CompanyNameChangeFiled.Location = New System.Drawing.Point(453, 71)
        Me.cb_CompanyNameChangeFiled.Name = "cb_CompanyNameChangeFiled"
        Me.cb_CompanyNameChangeFiled.Size = New System.Drawing.Size(36, 24)
        Me.cb_CompanyNameChangeFiled.TabIndex = 13
        Me.cb_AnnualReturnDateChange.BackColor = System.Drawing.Color.Transparent
        Me.cb_AnnualReturnDateChange.Location = New System.Drawing.Point(167, 344)
        Me.cb_AnnualReturnDateChange.Name = "cb_AnnualReturnDateChange"
        Me.cb_AnnualReturnDateChange.Size = New System.Drawing.Size(205, 23)
        Me.cb_AnnualReturnDateChange.TabIndex = 10
        Me.cb_AnnualReturnDateChange.Text = "Annual Return Date Changed"
        Me.cb_AnnualReturnDateChange.Visible = False
        Me.cb_AccountsReferenceDateChange.BackColor = System.Drawing.Color.Transparent
        Me.cb_AccountsReferenceDateChange.Location = New System.Drawing.Point(167, 165)
        Me.cb_AccountsReferenceDateChange.Name = "cb_AccountsReferenceDateChange"
        Me.cb_AccountsReferenceDateChange.Size = New System.Drawing.Size(218, 23)
        Me.cb_AccountsReferenceDateChange.TabIndex = 2
        Me.cb_AccountsReferenceDateChange.Text = "Accounts Reference Date Changed"
        Me.cb_RegOfficeAddressChange.BackColor = System.Drawing.Color.Transparent
        Me.cb_RegOfficeAddressChange.Location = New System.Drawing.Point(167, 118)
        Me.cb_RegOfficeAddressChange.Name = "cb_RegOfficeAddressChange"
        Me.cb_RegOfficeAddressChange.Size = New System.Drawing.Size(218, 24)
        Me.cb_RegOfficeAddressChange.TabIndex = 1
        Me.cb_RegOfficeAddressChange.Text = "Registered Office Address Change"
        Me.cb_CompanyNameChange.BackColor = System.Drawing.Color.Transparent
        Me.cb_CompanyNameChange.Location = New System.Drawing.Point(167, 71)
        Me.cb_CompanyNameChange.Name = "cb_CompanyNameChange"
        Me.cb_CompanyNameChange.Size = New System.Drawing.Size(171, 24)
        Me.cb_CompanyNameChange.TabIndex = 0
        Me.cb_CompanyNameChange.Text = "Company Name Change"
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(511, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Date Filed"
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(450, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Filed"
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(164, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Unfiled Changes"
        Me.gb_AnnualReturn.BackColor = System.Drawing.Color.Transparent
        Me.gb_AnnualReturn.Controls.Add(Me.ln_LastMembersList)
        Me.gb_AnnualReturn.Controls.Add(Me.ln_Next_AR_Due)
        Me.gb_AnnualReturn.Controls.Add(Me.ln_Next_AR_MadeUpTo)
        Me.gb_AnnualReturn.Controls.Add(Me.ln_Last_AR_MadeUpTo)
        Me.gb_AnnualReturn.Controls.Add(Me.tb_LastMembersList)
        Me.gb_AnnualReturn.Controls.Add(Me.lb_LastMembersList)
        Me.gb_AnnualReturn.Controls.Add(Me.tb_Next_AR_Due)
        Me.gb_AnnualReturn.Controls.Add(Me.lb_Next_AR_Due)
        Me.gb_AnnualReturn.Controls.Add(Me.tb_Next_AR_MadeUpTo)
        Me.gb_AnnualReturn.Controls.Add(Me.lb_Next_AR_MadeUpTo)
        Me.gb_AnnualReturn.Controls.Add(Me.tb_Last_AR_MadeUpTo)
        Me.gb_AnnualReturn.Controls.Add(Me.lb_Last_AR_MadeUpTo)
        Me.gb_AnnualReturn.Location = New System.Drawing.Point(11, 108)
        Me.gb_AnnualReturn.Name = "gb_AnnualReturn"
        Me.gb_AnnualReturn.Size = New System.Drawing.Size(475, 130)
        Me.gb_AnnualReturn.TabIndex = 79
        Me.gb_AnnualReturn.TabStop = False
        Me.gb_AnnualReturn.Text = "Confirmation Statement"
        Me.ln_LastMembersList.AutoSize = True
        Me.ln_LastMembersList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_LastMembersList.Image = CType(resources.GetObject("ln_LastMembersList.Image"), System.Drawing.Image)
        Me.ln_LastMembersList.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_LastMembersList.Location = New System.Drawing.Point(262, 91)
        Me.ln_LastMembersList.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_LastMembersList.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_LastMembersList.Name = "ln_LastMembersList"
        Me.ln_LastMembersList.Size = New System.Drawing.Size(19, 15)
        Me.ln_LastMembersList.TabIndex = 7
        Me.ln_LastMembersList.TabStop = True
        Me.ln_LastMembersList.Text = "..."
        Me.ln_Next_AR_Due.AutoSize = True
        Me.ln_Next_AR_Due.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_Next_AR_Due.Image = CType(resources.GetObject("ln_Next_AR_Due.Image"), System.Drawing.Image)
        Me.ln_Next_AR_Due.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_Next_AR_Due.Location = New System.Drawing.Point(262, 68)
        Me.ln_Next_AR_Due.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_Next_AR_Due.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_Next_AR_Due.Name = "ln_Next_AR_Due"
        Me.ln_Next_AR_Due.Size = New System.Drawing.Size(19, 15)
        Me.ln_Next_AR_Due.TabIndex = 5
        Me.ln_Next_AR_Due.TabStop = True
        Me.ln_Next_AR_Due.Text = "..."
        Me.ln_Next_AR_MadeUpTo.AutoSize = True
        Me.ln_Next_AR_MadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_Next_AR_MadeUpTo.Image = CType(resources.GetObject("ln_Next_AR_MadeUpTo.Image"), System.Drawing.Image)
        Me.ln_Next_AR_MadeUpTo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_Next_AR_MadeUpTo.Location = New System.Drawing.Point(262, 45)
        Me.ln_Next_AR_MadeUpTo.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_Next_AR_MadeUpTo.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_Next_AR_MadeUpTo.Name = "ln_Next_AR_MadeUpTo"
        Me.ln_Next_AR_MadeUpTo.Size = New System.Drawing.Size(19, 15)
        Me.ln_Next_AR_MadeUpTo.TabIndex = 3
        Me.ln_Next_AR_MadeUpTo.TabStop = True
        Me.ln_Next_AR_MadeUpTo.Text = "..."
        Me.ln_Last_AR_MadeUpTo.AutoSize = True
        Me.ln_Last_AR_MadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_Last_AR_MadeUpTo.Image = CType(resources.GetObject("ln_Last_AR_MadeUpTo.Image"), System.Drawing.Image)
        Me.ln_Last_AR_MadeUpTo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_Last_AR_MadeUpTo.Location = New System.Drawing.Point(262, 22)
        Me.ln_Last_AR_MadeUpTo.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_Last_AR_MadeUpTo.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_Last_AR_MadeUpTo.Name = "ln_Last_AR_MadeUpTo"
        Me.ln_Last_AR_MadeUpTo.Size = New System.Drawing.Size(19, 15)
        Me.ln_Last_AR_MadeUpTo.TabIndex = 1
        Me.ln_Last_AR_MadeUpTo.TabStop = True
        Me.ln_Last_AR_MadeUpTo.Text = "..."
        Me.tb_LastMembersList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LastMembersList.Location = New System.Drawing.Point(166, 88)
        Me.tb_LastMembersList.Mask = "00/00/0000"
        Me.tb_LastMembersList.Name = "tb_LastMembersList"
        Me.tb_LastMembersList.Size = New System.Drawing.Size(69, 20)
        Me.tb_LastMembersList.TabIndex = 6
        Me.tb_LastMembersList.ValidatingType = GetType(Date)
        Me.lb_LastMembersList.AutoSize = True
        Me.lb_LastMembersList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_LastMembersList.Location = New System.Drawing.Point(15, 91)
        Me.lb_LastMembersList.Name = "lb_LastMembersList"
        Me.lb_LastMembersList.Size = New System.Drawing.Size(123, 15)
        Me.lb_LastMembersList.TabIndex = 66
        Me.lb_LastMembersList.Text = "Last full members list"
        Me.tb_Next_AR_Due.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Next_AR_Due.Location = New System.Drawing.Point(166, 65)
        Me.tb_Next_AR_Due.Mask = "00/00/0000"
        Me.tb_Next_AR_Due.Name = "tb_Next_AR_Due"
        Me.tb_Next_AR_Due.Size = New System.Drawing.Size(69, 20)
        Me.tb_Next_AR_Due.TabIndex = 4
        Me.tb_Next_AR_Due.ValidatingType = GetType(Date)
        Me.lb_Next_AR_Due.AutoSize = True
        Me.lb_Next_AR_Due.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Next_AR_Due.Location = New System.Drawing.Point(15, 68)
        Me.lb_Next_AR_Due.Name = "lb_Next_AR_Due"
        Me.lb_Next_AR_Due.Size = New System.Drawing.Size(75, 15)
        Me.lb_Next_AR_Due.TabIndex = 63
        Me.lb_Next_AR_Due.Text = "Next CS due"
        Me.tb_Next_AR_MadeUpTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Next_AR_MadeUpTo.Location = New System.Drawing.Point(166, 42)
        Me.tb_Next_AR_MadeUpTo.Mask = "00/00/0000"
        Me.tb_Next_AR_MadeUpTo.Name = "tb_Next_AR_MadeUpTo"
        Me.tb_Next_AR_MadeUpTo.Size = New System.Drawing.Size(69, 20)
        Me.tb_Next_AR_MadeUpTo.TabIndex = 2
        Me.tb_Next_AR_MadeUpTo.ValidatingType = GetType(Date)
        Me.lb_Next_AR_MadeUpTo.AutoSize = True
        Me.lb_Next_AR_MadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Next_AR_MadeUpTo.Location = New System.Drawing.Point(15, 45)
        Me.lb_Next_AR_MadeUpTo.Name = "lb_Next_AR_MadeUpTo"
        Me.lb_Next_AR_MadeUpTo.Size = New System.Drawing.Size(116, 15)
        Me.lb_Next_AR_MadeUpTo.TabIndex = 60
        Me.lb_Next_AR_MadeUpTo.Text = "Next CS made up to"
        Me.tb_Last_AR_MadeUpTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Last_AR_MadeUpTo.Location = New System.Drawing.Point(166, 19)
        Me.tb_Last_AR_MadeUpTo.Mask = "00/00/0000"
        Me.tb_Last_AR_MadeUpTo.Name = "tb_Last_AR_MadeUpTo"
        Me.tb_Last_AR_MadeUpTo.Size = New System.Drawing.Size(69, 20)
        Me.tb_Last_AR_MadeUpTo.TabIndex = 0
        Me.tb_Last_AR_MadeUpTo.ValidatingType = GetType(Date)
        Me.lb_Last_AR_MadeUpTo.AutoSize = True
        Me.lb_Last_AR_MadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Last_AR_MadeUpTo.Location = New System.Drawing.Point(15, 22)
        Me.lb_Last_AR_MadeUpTo.Name = "lb_Last_AR_MadeUpTo"
        Me.lb_Last_AR_MadeUpTo.Size = New System.Drawing.Size(114, 15)
        Me.lb_Last_AR_MadeUpTo.TabIndex = 57
        Me.lb_Last_AR_MadeUpTo.Text = "Last CS made up to"
        Me.gb_Accounts.BackColor = System.Drawing.Color.Transparent
        Me.gb_Accounts.Controls.Add(Me.lblNextAccWarning)
        Me.gb_Accounts.Controls.Add(Me.ln_NextAccountsDue)
        Me.gb_Accounts.Controls.Add(Me.ln_NextAccountsMadeUpTo)
        Me.gb_Accounts.Controls.Add(Me.ln_LastAccountsMadeUpTo)
        Me.gb_Accounts.Controls.Add(Me.tb_NextAccountsDue)
        Me.gb_Accounts.Controls.Add(Me.lb_NextAccountsDue)
        Me.gb_Accounts.Controls.Add(Me.tb_NextAccountsMadeUpTo)
        Me.gb_Accounts.Controls.Add(Me.lb_NextAccountsMadeUpTo)
        Me.gb_Accounts.Controls.Add(Me.tb_LastAccountsMadeUpTo)
        Me.gb_Accounts.Controls.Add(Me.lb_LastAccountsMadeUpTo)
        Me.gb_Accounts.Location = New System.Drawing.Point(11, 12)
        Me.gb_Accounts.Name = "gb_Accounts"
        Me.gb_Accounts.Size = New System.Drawing.Size(475, 90)
        Me.gb_Accounts.TabIndex = 78
        Me.gb_Accounts.TabStop = False
        Me.gb_Accounts.Text = "Accounts"
        Me.lblNextAccWarning.AutoSize = True
        Me.lblNextAccWarning.Location = New System.Drawing.Point(287, 45)
        Me.lblNextAccWarning.Name = "lblNextAccWarning"
        Me.lblNextAccWarning.Size = New System.Drawing.Size(128, 13)
        Me.lblNextAccWarning.TabIndex = 107
        Me.lblNextAccWarning.Text = "Does not match Year end"
        Me.lblNextAccWarning.Visible = False
        Me.ln_NextAccountsDue.AutoSize = True
        Me.ln_NextAccountsDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_NextAccountsDue.Image = CType(resources.GetObject("ln_NextAccountsDue.Image"), System.Drawing.Image)
        Me.ln_NextAccountsDue.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_NextAccountsDue.Location = New System.Drawing.Point(262, 68)
        Me.ln_NextAccountsDue.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_NextAccountsDue.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_NextAccountsDue.Name = "ln_NextAccountsDue"
        Me.ln_NextAccountsDue.Size = New System.Drawing.Size(19, 15)
        Me.ln_NextAccountsDue.TabIndex = 5
        Me.ln_NextAccountsDue.TabStop = True
        Me.ln_NextAccountsDue.Text = "..."
        Me.ln_NextAccountsMadeUpTo.AutoSize = True
        Me.ln_NextAccountsMadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_NextAccountsMadeUpTo.Image = CType(resources.GetObject("ln_NextAccountsMadeUpTo.Image"), System.Drawing.Image)
        Me.ln_NextAccountsMadeUpTo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_NextAccountsMadeUpTo.Location = New System.Drawing.Point(262, 45)
        Me.ln_NextAccountsMadeUpTo.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_NextAccountsMadeUpTo.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_NextAccountsMadeUpTo.Name = "ln_NextAccountsMadeUpTo"
        Me.ln_NextAccountsMadeUpTo.Size = New System.Drawing.Size(19, 15)
        Me.ln_NextAccountsMadeUpTo.TabIndex = 3
        Me.ln_NextAccountsMadeUpTo.TabStop = True
        Me.ln_NextAccountsMadeUpTo.Text = "..."
        Me.ln_LastAccountsMadeUpTo.AutoSize = True
        Me.ln_LastAccountsMadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_LastAccountsMadeUpTo.Image = CType(resources.GetObject("ln_LastAccountsMadeUpTo.Image"), System.Drawing.Image)
        Me.ln_LastAccountsMadeUpTo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_LastAccountsMadeUpTo.Location = New System.Drawing.Point(262, 22)
        Me.ln_LastAccountsMadeUpTo.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_LastAccountsMadeUpTo.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_LastAccountsMadeUpTo.Name = "ln_LastAccountsMadeUpTo"
        Me.ln_LastAccountsMadeUpTo.Size = New System.Drawing.Size(19, 15)
        Me.ln_LastAccountsMadeUpTo.TabIndex = 1
        Me.ln_LastAccountsMadeUpTo.TabStop = True
        Me.ln_LastAccountsMadeUpTo.Text = "..."
        Me.tb_NextAccountsDue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_NextAccountsDue.Location = New System.Drawing.Point(166, 65)
        Me.tb_NextAccountsDue.Mask = "00/00/0000"
        Me.tb_NextAccountsDue.Name = "tb_NextAccountsDue"
        Me.tb_NextAccountsDue.Size = New System.Drawing.Size(69, 20)
        Me.tb_NextAccountsDue.TabIndex = 4
        Me.tb_NextAccountsDue.ValidatingType = GetType(Date)
        Me.lb_NextAccountsDue.AutoSize = True
        Me.lb_NextAccountsDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_NextAccountsDue.Location = New System.Drawing.Point(15, 68)
        Me.lb_NextAccountsDue.Name = "lb_NextAccountsDue"
        Me.lb_NextAccountsDue.Size = New System.Drawing.Size(83, 15)
        Me.lb_NextAccountsDue.TabIndex = 54
        Me.lb_NextAccountsDue.Text = "Next A/Cs due"
        Me.tb_NextAccountsMadeUpTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_NextAccountsMadeUpTo.Location = New System.Drawing.Point(166, 42)
        Me.tb_NextAccountsMadeUpTo.Mask = "00/00/0000"
        Me.tb_NextAccountsMadeUpTo.Name = "tb_NextAccountsMadeUpTo"
        Me.tb_NextAccountsMadeUpTo.Size = New System.Drawing.Size(69, 20)
        Me.tb_NextAccountsMadeUpTo.TabIndex = 2
        Me.tb_NextAccountsMadeUpTo.ValidatingType = GetType(Date)
        Me.lb_NextAccountsMadeUpTo.AutoSize = True
        Me.lb_NextAccountsMadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_NextAccountsMadeUpTo.Location = New System.Drawing.Point(15, 45)
        Me.lb_NextAccountsMadeUpTo.Name = "lb_NextAccountsMadeUpTo"
        Me.lb_NextAccountsMadeUpTo.Size = New System.Drawing.Size(124, 15)
        Me.lb_NextAccountsMadeUpTo.TabIndex = 51
        Me.lb_NextAccountsMadeUpTo.Text = "Next A/Cs made up to"
        Me.tb_LastAccountsMadeUpTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LastAccountsMadeUpTo.Location = New System.Drawing.Point(166, 19)
        Me.tb_LastAccountsMadeUpTo.Mask = "00/00/0000"
        Me.tb_LastAccountsMadeUpTo.Name = "tb_LastAccountsMadeUpTo"
        Me.tb_LastAccountsMadeUpTo.Size = New System.Drawing.Size(69, 20)
        Me.tb_LastAccountsMadeUpTo.TabIndex = 0
        Me.tb_LastAccountsMadeUpTo.ValidatingType = GetType(Date)
        Me.lb_LastAccountsMadeUpTo.AutoSize = True
        Me.lb_LastAccountsMadeUpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_LastAccountsMadeUpTo.Location = New System.Drawing.Point(15, 22)
        Me.lb_LastAccountsMadeUpTo.Name = "lb_LastAccountsMadeUpTo"
        Me.lb_LastAccountsMadeUpTo.Size = New System.Drawing.Size(122, 15)
        Me.lb_LastAccountsMadeUpTo.TabIndex = 48
        Me.lb_LastAccountsMadeUpTo.Text = "Last A/Cs made up to"
        Me.cbo_Section60.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.cbo_Section60.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.cbo_Section60.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        cbo_Section60_DesignTimeLayout.LayoutString = resources.GetString("cbo_Section60_DesignTimeLayout.LayoutString")
        Me.cbo_Section60.DesignTimeLayout = cbo_Section60_DesignTimeLayout
        Me.cbo_Section60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo_Section60.Location = New System.Drawing.Point(96, 86)
        Me.cbo_Section60.Name = "cbo_Section60"
        Me.cbo_Section60.SelectedIndex = -1
        Me.cbo_Section60.SelectedItem = Nothing
        Me.cbo_Section60.Size = New System.Drawing.Size(150, 21)
        Me.cbo_Section60.TabIndex = 10
        Me.lblSection60.AutoSize = True
        Me.lblSection60.BackColor = System.Drawing.Color.Transparent
        Me.lblSection60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSection60.Location = New System.Drawing.Point(12, 90)
        Me.lblSection60.Name = "lblSection60"
        Me.lblSection60.Size = New System.Drawing.Size(65, 15)
        Me.lblSection60.TabIndex = 9
        Me.lblSection60.Text = "Section 60"
        Me.UITabDetails.BackColor = System.Drawing.Color.Transparent
        Me.UITabDetails.FirstTabOffset = 2
        Me.UITabDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UITabDetails.Location = New System.Drawing.Point(483, 11)
        Me.UITabDetails.Name = "UITabDetails"
        Me.UITabDetails.Size = New System.Drawing.Size(364, 396)
        Me.UITabDetails.TabIndex = 0
        Me.UITabDetails.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage2, Me.UiTabView, Me.UiTabPage3, Me.UitabSIC})
        Me.UiTabPage2.Controls.Add(Me.lblCountryOfLegislation)
        Me.UiTabPage2.Controls.Add(Me.cboCountryOfLegislation)
        Me.UiTabPage2.Controls.Add(Me.lblCharityRegNo)
        Me.UiTabPage2.Controls.Add(Me.tb_CharityRegno)
        Me.UiTabPage2.Controls.Add(Me.lb_DissolvedDate)
        Me.UiTabPage2.Controls.Add(Me.lblYearEndWarn)
        Me.UiTabPage2.Controls.Add(Me.lb_PlaceOfReg)
        Me.UiTabPage2.Controls.Add(Me.ln_DissolvedDate)
        Me.UiTabPage2.Controls.Add(Me.MPlaceOfReg)
        Me.UiTabPage2.Controls.Add(Me.lb_RegNo)
        Me.UiTabPage2.Controls.Add(Me.tb_DissolvedDate)
        Me.UiTabPage2.Controls.Add(Me.tb_RegisteredNo)
        Me.UiTabPage2.Controls.Add(Me.cb_Proof)
        Me.UiTabPage2.Controls.Add(Me.ln_DateOfIncorporation)
        Me.UiTabPage2.Controls.Add(Me.lb_PROOF)
        Me.UiTabPage2.Controls.Add(Me.tb_DateOfIncorporation)
        Me.UiTabPage2.Controls.Add(Me.tb_CAC)
        Me.UiTabPage2.Controls.Add(Me.lb_DateOfIncorporation)
        Me.UiTabPage2.Controls.Add(Me.lbl_VatNo)
        Me.UiTabPage2.Controls.Add(Me.tb_YearEndDate)
        Me.UiTabPage2.Controls.Add(Me.tb_VATNo)
        Me.UiTabPage2.Controls.Add(Me.lblYearEnd)
        Me.UiTabPage2.Controls.Add(Me.lbl_PAYEReference)
        Me.UiTabPage2.Controls.Add(Me.cb_DoormantCompany)
        Me.UiTabPage2.Controls.Add(Me.tb_PAYERef)
        Me.UiTabPage2.Controls.Add(Me.lbl_PAYEDistrict)
        Me.UiTabPage2.Controls.Add(Me.tb_PAYEDistrict)
        Me.UiTabPage2.Controls.Add(Me.lbl_AccountOffRef)
        Me.UiTabPage2.Controls.Add(Me.tb_AccountsOfficeRef)
        Me.UiTabPage2.Controls.Add(Me.tb_TaxDistrict)
        Me.UiTabPage2.Controls.Add(Me.lblTaxDistrict)
        Me.UiTabPage2.Controls.Add(Me.tb_UTR)
        Me.UiTabPage2.Controls.Add(Me.lbl_UTR)
        Me.UiTabPage2.Key = "UiTabPage2"
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 23)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(360, 370)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Business"
        Me.lblCountryOfLegislation.AutoSize = True
        Me.lblCountryOfLegislation.BackColor = System.Drawing.Color.Transparent
        Me.lblCountryOfLegislation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountryOfLegislation.Location = New System.Drawing.Point(3, 251)
        Me.lblCountryOfLegislation.Name = "lblCountryOfLegislation"
        Me.lblCountryOfLegislation.Size = New System.Drawing.Size(162, 15)
        Me.lblCountryOfLegislation.TabIndex = 110
        Me.lblCountryOfLegislation.Text = "Country for charity legislation"
        Me.cboCountryOfLegislation.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.cboCountryOfLegislation.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.cboCountryOfLegislation.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        cboCountryOfLegislation_DesignTimeLayout.LayoutString = resources.GetString("cboCountryOfLegislation_DesignTimeLayout.LayoutString")
        Me.cboCountryOfLegislation.DesignTimeLayout = cboCountryOfLegislation_DesignTimeLayout
        Me.cboCountryOfLegislation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountryOfLegislation.Location = New System.Drawing.Point(167, 248)
        Me.cboCountryOfLegislation.Name = "cboCountryOfLegislation"
        Me.cboCountryOfLegislation.SelectedIndex = -1
        Me.cboCountryOfLegislation.SelectedItem = Nothing
        Me.cboCountryOfLegislation.Size = New System.Drawing.Size(161, 21)
        Me.cboCountryOfLegislation.TabIndex = 109
        Me.cboCountryOfLegislation.Tag = "c"
        Me.lblCharityRegNo.AutoSize = True
        Me.lblCharityRegNo.BackColor = System.Drawing.Color.Transparent
        Me.lblCharityRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharityRegNo.Location = New System.Drawing.Point(3, 227)
        Me.lblCharityRegNo.Name = "lblCharityRegNo"
        Me.lblCharityRegNo.Size = New System.Drawing.Size(154, 15)
        Me.lblCharityRegNo.TabIndex = 108
        Me.lblCharityRegNo.Text = "Charity registration number"
        Me.tb_CharityRegno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CharityRegno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_CharityRegno.Location = New System.Drawing.Point(167, 224)
        Me.tb_CharityRegno.MaxLength = 8
        Me.tb_CharityRegno.Name = "tb_CharityRegno"
        Me.tb_CharityRegno.Size = New System.Drawing.Size(128, 21)
        Me.tb_CharityRegno.TabIndex = 10
        Me.lb_DissolvedDate.AutoSize = True
        Me.lb_DissolvedDate.BackColor = System.Drawing.Color.Transparent
        Me.lb_DissolvedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_DissolvedDate.Location = New System.Drawing.Point(3, 324)
        Me.lb_DissolvedDate.Name = "lb_DissolvedDate"
        Me.lb_DissolvedDate.Size = New System.Drawing.Size(87, 15)
        Me.lb_DissolvedDate.TabIndex = 68
        Me.lb_DissolvedDate.Text = "Date dissolved"
        Me.lblYearEndWarn.BackColor = System.Drawing.Color.Transparent
        Me.lblYearEndWarn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYearEndWarn.Location = New System.Drawing.Point(234, 269)
        Me.lblYearEndWarn.Name = "lblYearEndWarn"
        Me.lblYearEndWarn.Size = New System.Drawing.Size(130, 27)
        Me.lblYearEndWarn.TabIndex = 106
        Me.lblYearEndWarn.Text = "Does not match Next Accounts made up to"
        Me.lblYearEndWarn.Visible = False
        Me.lb_PlaceOfReg.AutoSize = True
        Me.lb_PlaceOfReg.BackColor = System.Drawing.Color.Transparent
        Me.lb_PlaceOfReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_PlaceOfReg.Location = New System.Drawing.Point(3, 35)
        Me.lb_PlaceOfReg.Name = "lb_PlaceOfReg"
        Me.lb_PlaceOfReg.Size = New System.Drawing.Size(115, 15)
        Me.lb_PlaceOfReg.TabIndex = 105
        Me.lb_PlaceOfReg.Text = "Place of registration"
        Me.ln_DissolvedDate.AutoSize = True
        Me.ln_DissolvedDate.Image = CType(resources.GetObject("ln_DissolvedDate.Image"), System.Drawing.Image)
        Me.ln_DissolvedDate.Location = New System.Drawing.Point(263, 324)
        Me.ln_DissolvedDate.Name = "ln_DissolvedDate"
        Me.ln_DissolvedDate.Size = New System.Drawing.Size(19, 15)
        Me.ln_DissolvedDate.TabIndex = 15
        Me.ln_DissolvedDate.TabStop = True
        Me.ln_DissolvedDate.Text = "...."
        Me.MPlaceOfReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MPlaceOfReg.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MPlaceOfReg.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MPlaceOfReg.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MPlaceOfReg_DesignTimeLayout.LayoutString = resources.GetString("MPlaceOfReg_DesignTimeLayout.LayoutString")
        Me.MPlaceOfReg.DesignTimeLayout = MPlaceOfReg_DesignTimeLayout
        Me.MPlaceOfReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MPlaceOfReg.Location = New System.Drawing.Point(167, 32)
        Me.MPlaceOfReg.Name = "MPlaceOfReg"
        Me.MPlaceOfReg.SelectedIndex = -1
        Me.MPlaceOfReg.SelectedItem = Nothing
        Me.MPlaceOfReg.Size = New System.Drawing.Size(161, 21)
        Me.MPlaceOfReg.TabIndex = 1
        Me.MPlaceOfReg.Tag = "c"
        Me.lb_RegNo.AutoSize = True
        Me.lb_RegNo.BackColor = System.Drawing.Color.Transparent
        Me.lb_RegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_RegNo.Location = New System.Drawing.Point(3, 11)
        Me.lb_RegNo.Name = "lb_RegNo"
        Me.lb_RegNo.Size = New System.Drawing.Size(113, 15)
        Me.lb_RegNo.TabIndex = 95
        Me.lb_RegNo.Text = "Registered number"
        Me.tb_DissolvedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_DissolvedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_DissolvedDate.Location = New System.Drawing.Point(167, 321)
        Me.tb_DissolvedDate.Mask = "00/00/0000"
        Me.tb_DissolvedDate.Name = "tb_DissolvedDate"
        Me.tb_DissolvedDate.Size = New System.Drawing.Size(69, 21)
        Me.tb_DissolvedDate.TabIndex = 14
        Me.tb_DissolvedDate.ValidatingType = GetType(Date)
        Me.tb_RegisteredNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_RegisteredNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegisteredNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_RegisteredNo.Location = New System.Drawing.Point(167, 8)
        Me.tb_RegisteredNo.MaxLength = 8
        Me.tb_RegisteredNo.Name = "tb_RegisteredNo"
        Me.tb_RegisteredNo.Size = New System.Drawing.Size(128, 21)
        Me.tb_RegisteredNo.TabIndex = 0
        Me.tb_RegisteredNo.Tag = "c"
        Me.cb_Proof.AutoSize = True
        Me.cb_Proof.BackColor = System.Drawing.Color.Transparent
        Me.cb_Proof.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Proof.Location = New System.Drawing.Point(278, 57)
        Me.cb_Proof.Name = "cb_Proof"
        Me.cb_Proof.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cb_Proof.Size = New System.Drawing.Size(68, 19)
        Me.cb_Proof.TabIndex = 3
        Me.cb_Proof.Text = "PROOF"
        Me.cb_Proof.UseVisualStyleBackColor = False
        Me.ln_DateOfIncorporation.AutoSize = True
        Me.ln_DateOfIncorporation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_DateOfIncorporation.Image = CType(resources.GetObject("ln_DateOfIncorporation.Image"), System.Drawing.Image)
        Me.ln_DateOfIncorporation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_DateOfIncorporation.Location = New System.Drawing.Point(263, 300)
        Me.ln_DateOfIncorporation.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_DateOfIncorporation.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_DateOfIncorporation.Name = "ln_DateOfIncorporation"
        Me.ln_DateOfIncorporation.Size = New System.Drawing.Size(19, 15)
        Me.ln_DateOfIncorporation.TabIndex = 13
        Me.ln_DateOfIncorporation.TabStop = True
        Me.ln_DateOfIncorporation.Text = "..."
        Me.lb_PROOF.AutoSize = True
        Me.lb_PROOF.BackColor = System.Drawing.Color.Transparent
        Me.lb_PROOF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_PROOF.Location = New System.Drawing.Point(3, 59)
        Me.lb_PROOF.Name = "lb_PROOF"
        Me.lb_PROOF.Size = New System.Drawing.Size(77, 15)
        Me.lb_PROOF.TabIndex = 99
        Me.lb_PROOF.Text = "e-Filing CAC "
        Me.tb_DateOfIncorporation.AllowPromptAsInput = False
        Me.tb_DateOfIncorporation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_DateOfIncorporation.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_DateOfIncorporation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_DateOfIncorporation.Location = New System.Drawing.Point(167, 297)
        Me.tb_DateOfIncorporation.Mask = "00/00/0000"
        Me.tb_DateOfIncorporation.Name = "tb_DateOfIncorporation"
        Me.tb_DateOfIncorporation.Size = New System.Drawing.Size(69, 21)
        Me.tb_DateOfIncorporation.TabIndex = 12
        Me.tb_DateOfIncorporation.ValidatingType = GetType(Date)
        Me.tb_CAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_CAC.Location = New System.Drawing.Point(167, 56)
        Me.tb_CAC.MaxLength = 6
        Me.tb_CAC.Name = "tb_CAC"
        Me.tb_CAC.Size = New System.Drawing.Size(111, 21)
        Me.tb_CAC.TabIndex = 2
        Me.lb_DateOfIncorporation.AutoSize = True
        Me.lb_DateOfIncorporation.BackColor = System.Drawing.Color.Transparent
        Me.lb_DateOfIncorporation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_DateOfIncorporation.Location = New System.Drawing.Point(3, 300)
        Me.lb_DateOfIncorporation.Name = "lb_DateOfIncorporation"
        Me.lb_DateOfIncorporation.Size = New System.Drawing.Size(121, 15)
        Me.lb_DateOfIncorporation.TabIndex = 45
        Me.lb_DateOfIncorporation.Text = "Date of incorporation"
        Me.lbl_VatNo.AutoSize = True
        Me.lbl_VatNo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_VatNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VatNo.Location = New System.Drawing.Point(3, 131)
        Me.lbl_VatNo.Name = "lbl_VatNo"
        Me.lbl_VatNo.Size = New System.Drawing.Size(74, 15)
        Me.lbl_VatNo.TabIndex = 26
        Me.lbl_VatNo.Text = "VAT number"
        Me.tb_YearEndDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_YearEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_YearEndDate.Location = New System.Drawing.Point(167, 272)
        Me.tb_YearEndDate.Mask = "00/00"
        Me.tb_YearEndDate.Name = "tb_YearEndDate"
        Me.tb_YearEndDate.Size = New System.Drawing.Size(48, 21)
        Me.tb_YearEndDate.TabIndex = 11
        Me.tb_VATNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_VATNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_VATNo.Location = New System.Drawing.Point(167, 128)
        Me.tb_VATNo.MaxLength = 17
        Me.tb_VATNo.Name = "tb_VATNo"
        Me.tb_VATNo.Size = New System.Drawing.Size(161, 21)
        Me.tb_VATNo.TabIndex = 6
        Me.lblYearEnd.AutoSize = True
        Me.lblYearEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblYearEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYearEnd.Location = New System.Drawing.Point(3, 275)
        Me.lblYearEnd.Name = "lblYearEnd"
        Me.lblYearEnd.Size = New System.Drawing.Size(56, 15)
        Me.lblYearEnd.TabIndex = 25
        Me.lblYearEnd.Text = "Year end"
        Me.lbl_PAYEReference.AutoSize = True
        Me.lbl_PAYEReference.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PAYEReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PAYEReference.Location = New System.Drawing.Point(3, 179)
        Me.lbl_PAYEReference.Name = "lbl_PAYEReference"
        Me.lbl_PAYEReference.Size = New System.Drawing.Size(92, 15)
        Me.lbl_PAYEReference.TabIndex = 24
        Me.lbl_PAYEReference.Text = "PAYE reference"
        Me.cb_DoormantCompany.AutoSize = True
        Me.cb_DoormantCompany.BackColor = System.Drawing.Color.Transparent
        Me.cb_DoormantCompany.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_DoormantCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_DoormantCompany.Location = New System.Drawing.Point(3, 348)
        Me.cb_DoormantCompany.Name = "cb_DoormantCompany"
        Me.cb_DoormantCompany.Size = New System.Drawing.Size(179, 19)
        Me.cb_DoormantCompany.TabIndex = 16
        Me.cb_DoormantCompany.Text = "This is a dormant company  "
        Me.cb_DoormantCompany.UseVisualStyleBackColor = False
        Me.tb_PAYERef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PAYERef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PAYERef.Location = New System.Drawing.Point(167, 176)
        Me.tb_PAYERef.MaxLength = 20
        Me.tb_PAYERef.Name = "tb_PAYERef"
        Me.tb_PAYERef.Size = New System.Drawing.Size(161, 21)
        Me.tb_PAYERef.TabIndex = 8
        Me.lbl_PAYEDistrict.AutoSize = True
        Me.lbl_PAYEDistrict.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PAYEDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PAYEDistrict.Location = New System.Drawing.Point(3, 203)
        Me.lbl_PAYEDistrict.Name = "lbl_PAYEDistrict"
        Me.lbl_PAYEDistrict.Size = New System.Drawing.Size(75, 15)
        Me.lbl_PAYEDistrict.TabIndex = 23
        Me.lbl_PAYEDistrict.Text = "PAYE district"
        Me.tb_PAYEDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PAYEDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PAYEDistrict.Location = New System.Drawing.Point(167, 200)
        Me.tb_PAYEDistrict.MaxLength = 3
        Me.tb_PAYEDistrict.Name = "tb_PAYEDistrict"
        Me.tb_PAYEDistrict.Size = New System.Drawing.Size(48, 21)
        Me.tb_PAYEDistrict.TabIndex = 9
        Me.lbl_AccountOffRef.AutoSize = True
        Me.lbl_AccountOffRef.BackColor = System.Drawing.Color.Transparent
        Me.lbl_AccountOffRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AccountOffRef.Location = New System.Drawing.Point(3, 155)
        Me.lbl_AccountOffRef.Name = "lbl_AccountOffRef"
        Me.lbl_AccountOffRef.Size = New System.Drawing.Size(143, 15)
        Me.lbl_AccountOffRef.TabIndex = 22
        Me.lbl_AccountOffRef.Text = "Accounts office reference"
        Me.tb_AccountsOfficeRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AccountsOfficeRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_AccountsOfficeRef.Location = New System.Drawing.Point(167, 152)
        Me.tb_AccountsOfficeRef.MaxLength = 20
        Me.tb_AccountsOfficeRef.Name = "tb_AccountsOfficeRef"
        Me.tb_AccountsOfficeRef.Size = New System.Drawing.Size(161, 21)
        Me.tb_AccountsOfficeRef.TabIndex = 7
        Me.tb_TaxDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_TaxDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_TaxDistrict.Location = New System.Drawing.Point(167, 104)
        Me.tb_TaxDistrict.MaxLength = 3
        Me.tb_TaxDistrict.Name = "tb_TaxDistrict"
        Me.tb_TaxDistrict.Size = New System.Drawing.Size(48, 21)
        Me.tb_TaxDistrict.TabIndex = 5
        Me.lblTaxDistrict.AutoSize = True
        Me.lblTaxDistrict.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxDistrict.Location = New System.Drawing.Point(3, 107)
        Me.lblTaxDistrict.Name = "lblTaxDistrict"
        Me.lblTaxDistrict.Size = New System.Drawing.Size(65, 15)
        Me.lblTaxDistrict.TabIndex = 21
        Me.lblTaxDistrict.Text = "Tax district"
        Me.tb_UTR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_UTR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_UTR.Location = New System.Drawing.Point(167, 80)
        Me.tb_UTR.MaxLength = 10
        Me.tb_UTR.Name = "tb_UTR"
        Me.tb_UTR.Size = New System.Drawing.Size(128, 21)
        Me.tb_UTR.TabIndex = 4
        Me.lbl_UTR.AutoSize = True
        Me.lbl_UTR.BackColor = System.Drawing.Color.Transparent
        Me.lbl_UTR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_UTR.Location = New System.Drawing.Point(3, 83)
        Me.lbl_UTR.Name = "lbl_UTR"
        Me.lbl_UTR.Size = New System.Drawing.Size(32, 15)
        Me.lbl_UTR.TabIndex = 20
        Me.lbl_UTR.Text = "UTR"
        Me.UiTabView.Controls.Add(Me.btn_ResetOpenspaceClient)
        Me.UiTabView.Controls.Add(Me.Label6)
        Me.UiTabView.Controls.Add(Me.cbo_CommPreference)
        Me.UiTabView.Controls.Add(Me.btn_SelectOpenSpaceClient)
        Me.UiTabView.Controls.Add(Me.cb_ConsentGiven)
        Me.UiTabView.Controls.Add(Me.lbl_OSUsername)
        Me.UiTabView.Controls.Add(Me.lbl_OS)
        Me.UiTabView.Controls.Add(Me.tb_OSUsername)
        Me.UiTabView.Controls.Add(Me.linkWebsite)
        Me.UiTabView.Controls.Add(Me.Label32)
        Me.UiTabView.Controls.Add(Me.tb_Info)
        Me.UiTabView.Controls.Add(Me.tb_Website)
        Me.UiTabView.Controls.Add(Me.cboStatus)
        Me.UiTabView.Controls.Add(Me.Label23)
        Me.UiTabView.Controls.Add(Me.cboUType)
        Me.UiTabView.Controls.Add(Me.Label22)
        Me.UiTabView.Controls.Add(Me.cmdLocked)
        Me.UiTabView.Controls.Add(Me.lb_Manager)
        Me.UiTabView.Controls.Add(Me.MAssignedTo)
        Me.UiTabView.Key = "UiTabView"
        Me.UiTabView.Location = New System.Drawing.Point(1, 23)
        Me.UiTabView.Name = "UiTabView"
        Me.UiTabView.Size = New System.Drawing.Size(360, 370)
        Me.UiTabView.TabStop = True
        Me.UiTabView.Text = "Practice"
        Me.btn_ResetOpenspaceClient.ImageIndex = 5
        Me.btn_ResetOpenspaceClient.ImageList = Me.imgStatus
        Me.btn_ResetOpenspaceClient.Location = New System.Drawing.Point(318, 300)
        Me.btn_ResetOpenspaceClient.Name = "btn_ResetOpenspaceClient"
        Me.btn_ResetOpenspaceClient.Size = New System.Drawing.Size(25, 23)
        Me.btn_ResetOpenspaceClient.TabIndex = 178
        Me.btn_ResetOpenspaceClient.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btn_ResetOpenspaceClient, "Reset Openspace Client")
        Me.btn_ResetOpenspaceClient.UseVisualStyleBackColor = True
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(0, 326)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 15)
        Me.Label6.TabIndex = 177
        Me.Label6.Text = "Communicate by"
        Me.cbo_CommPreference.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cbo_CommPreference.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_CommPreference.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cbo_CommPreference.Location = New System.Drawing.Point(105, 322)
        Me.cbo_CommPreference.Name = "cbo_CommPreference"
        Me.cbo_CommPreference.Size = New System.Drawing.Size(210, 21)
        Me.cbo_CommPreference.TabIndex = 176
        Me.cbo_CommPreference.UseThemes = False
        Me.btn_SelectOpenSpaceClient.Location = New System.Drawing.Point(318, 274)
        Me.btn_SelectOpenSpaceClient.Name = "btn_SelectOpenSpaceClient"
        Me.btn_SelectOpenSpaceClient.Size = New System.Drawing.Size(25, 23)
        Me.btn_SelectOpenSpaceClient.TabIndex = 175
        Me.btn_SelectOpenSpaceClient.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btn_SelectOpenSpaceClient, "BRAROZO OpenSpace Client List")
        Me.btn_SelectOpenSpaceClient.UseVisualStyleBackColor = True
        Me.cb_ConsentGiven.BackColor = System.Drawing.Color.Transparent
        Me.cb_ConsentGiven.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_ConsentGiven.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cb_ConsentGiven.Location = New System.Drawing.Point(1, 300)
        Me.cb_ConsentGiven.Name = "cb_ConsentGiven"
        Me.cb_ConsentGiven.Size = New System.Drawing.Size(118, 18)
        Me.cb_ConsentGiven.TabIndex = 174
        Me.cb_ConsentGiven.Text = "Consent given"
        Me.cb_ConsentGiven.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Near
        Me.lbl_OSUsername.AutoSize = True
        Me.lbl_OSUsername.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OSUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
