Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonMaintain))
        Dim mccAssignedTo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grdGroupsAndSubGroups_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim MTitle_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.lb_RegistrationNo.Location = New System.Drawing.Point(8, 8)
        Me.lb_RegistrationNo.Name = "lb_RegistrationNo"
        Me.lb_RegistrationNo.Size = New System.Drawing.Size(119, 15)
        Me.lb_RegistrationNo.TabIndex = 7
        Me.lb_RegistrationNo.Text = "Registration number"
        Me.tb_RegistrationNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_RegistrationNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegistrationNo.Location = New System.Drawing.Point(173, 5)
        Me.tb_RegistrationNo.MaxLength = 8
        Me.tb_RegistrationNo.Name = "tb_RegistrationNo"
        Me.tb_RegistrationNo.Size = New System.Drawing.Size(100, 21)
        Me.tb_RegistrationNo.TabIndex = 0
        '
        'lblCAC
        '
        Me.lblCAC.AutoSize = True
        Me.lblCAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCAC.Location = New System.Drawing.Point(8, 123)
        Me.lblCAC.Name = "lblCAC"
        Me.lblCAC.Size = New System.Drawing.Size(74, 15)
        Me.lblCAC.TabIndex = 11
        Me.lblCAC.Text = "e-Filing CAC"
        '
        'dd_CompanyType
        '
        Me.dd_CompanyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_CompanyType.DropDownWidth = 310
        Me.dd_CompanyType.FormattingEnabled = True
        Me.dd_CompanyType.Items.AddRange(New Object() {"Private Company Limited by Shares", "Private Company Limited by Guarantee (no share cap)", "PLC", "Private Company Limited by Shares (Exempt)", "Private Company Limited by Guarantee (Exempt)", "Private Unlimited Company with Share Capital", "Private Unlimited Company without Share Capital", "LLP", "Other"})
        Me.dd_CompanyType.Location = New System.Drawing.Point(331, 4)
        Me.dd_CompanyType.Name = "dd_CompanyType"
        Me.dd_CompanyType.Size = New System.Drawing.Size(46, 23)
        Me.dd_CompanyType.TabIndex = 0
        Me.dd_CompanyType.Visible = False
        '
        'lb_GoverningLaw
        '
        Me.lb_GoverningLaw.AutoSize = True
        Me.lb_GoverningLaw.BackColor = System.Drawing.Color.Transparent
        Me.lb_GoverningLaw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_GoverningLaw.Location = New System.Drawing.Point(8, 77)
        Me.lb_GoverningLaw.Name = "lb_GoverningLaw"
        Me.lb_GoverningLaw.Size = New System.Drawing.Size(88, 15)
        Me.lb_GoverningLaw.TabIndex = 9
        Me.lb_GoverningLaw.Text = "Governing law "
        '
        'lb_LegalForm
        '
        Me.lb_LegalForm.AutoSize = True
        Me.lb_LegalForm.BackColor = System.Drawing.Color.Transparent
        Me.lb_LegalForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_LegalForm.Location = New System.Drawing.Point(8, 100)
        Me.lb_LegalForm.Name = "lb_LegalForm"
        Me.lb_LegalForm.Size = New System.Drawing.Size(69, 15)
        Me.lb_LegalForm.TabIndex = 10
        Me.lb_LegalForm.Text = "Legal form "
        '
        'lb_PlaceOfRegistration
        '
        Me.lb_PlaceOfRegistration.AutoSize = True
        Me.lb_PlaceOfRegistration.BackColor = System.Drawing.Color.Transparent
        Me.lb_PlaceOfRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_PlaceOfRegistration.Location = New System.Drawing.Point(8, 31)
        Me.lb_PlaceOfRegistration.Name = "lb_PlaceOfRegistration"
        Me.lb_PlaceOfRegistration.Size = New System.Drawing.Size(115, 15)
        Me.lb_PlaceOfRegistration.TabIndex = 1
        Me.lb_PlaceOfRegistration.Text = "Place of registration"
        '
        'cb_WithinTheEEA
        '
        Me.cb_WithinTheEEA.AutoSize = True
        Me.cb_WithinTheEEA.BackColor = System.Drawing.Color.Transparent
        Me.cb_WithinTheEEA.Location = New System.Drawing.Point(173, 52)
        Me.cb_WithinTheEEA.Name = "cb_WithinTheEEA"
        Me.cb_WithinTheEEA.Size = New System.Drawing.Size(110, 19)
        Me.cb_WithinTheEEA.TabIndex = 3
        Me.cb_WithinTheEEA.Text = "Within The EEA"
        Me.cb_WithinTheEEA.UseVisualStyleBackColor = False
        '
        'tb_PlaceOfRegistration
        '
        Me.tb_PlaceOfRegistration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PlaceOfRegistration.Location = New System.Drawing.Point(173, 28)
        Me.tb_PlaceOfRegistration.Name = "tb_PlaceOfRegistration"
        Me.tb_PlaceOfRegistration.Size = New System.Drawing.Size(157, 21)
        Me.tb_PlaceOfRegistration.TabIndex = 2
        '
        'tb_GoverningLaw
        '
        Me.tb_GoverningLaw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_GoverningLaw.Location = New System.Drawing.Point(173, 74)
        Me.tb_GoverningLaw.Name = "tb_GoverningLaw"
        Me.tb_GoverningLaw.Size = New System.Drawing.Size(215, 21)
        Me.tb_GoverningLaw.TabIndex = 4
        '
        'tb_LegalForm
        '
        Me.tb_LegalForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LegalForm.Location = New System.Drawing.Point(173, 97)
        Me.tb_LegalForm.Name = "tb_LegalForm"
        Me.tb_LegalForm.Size = New System.Drawing.Size(215, 21)
        Me.tb_LegalForm.TabIndex = 5
        '
        'tb_CAC
        '
        Me.tb_CAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CAC.Location = New System.Drawing.Point(173, 120)
        Me.tb_CAC.MaxLength = 6
        Me.tb_CAC.Name = "tb_CAC"
        Me.tb_CAC.Size = New System.Drawing.Size(100, 21)
        Me.tb_CAC.TabIndex = 6
        '
        'pnlIndividual
        '
        Me.pnlIndividual.BackColor = System.Drawing.Color.Transparent
        Me.pnlIndividual.Controls.Add(Me.tb_Nationality)
        Me.pnlIndividual.Controls.Add(Me.cbo_Nationality)
        Me.pnlIndividual.Controls.Add(Me.lb_DefaultOccupation)
        Me.pnlIndividual.Controls.Add(Me.lb_Dob)
        Me.pnlIndividual.Controls.Add(Me.tb_EmployerRef)
        Me.pnlIndividual.Controls.Add(Me.cboSex)
        Me.pnlIndividual.Controls.Add(Me.chkDeceased)
        Me.pnlIndividual.Controls.Add(Me.Label28)
        Me.pnlIndividual.Controls.Add(Me.tb_DefaultOccupation)
        Me.pnlIndividual.Controls.Add(Me.tb_NINO)
        Me.pnlIndividual.Controls.Add(Me.tb_DeceasedDate)
        Me.pnlIndividual.Controls.Add(Me.tb_Dob)
        Me.pnlIndividual.Controls.Add(Me.lb_Nationality)
        Me.pnlIndividual.Controls.Add(Me.lnk_Dod)
        Me.pnlIndividual.Controls.Add(Me.lnk_Dob)
        Me.pnlIndividual.Controls.Add(Me.lb_NINO)
        Me.pnlIndividual.Location = New System.Drawing.Point(0, 1)
        Me.pnlIndividual.Name = "pnlIndividual"
        Me.pnlIndividual.Size = New System.Drawing.Size(413, 166)
        Me.pnlIndividual.TabIndex = 0
        '
        'tb_Nationality
        '
        Me.tb_Nationality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Nationality.Location = New System.Drawing.Point(173, 52)
        Me.tb_Nationality.MaxLength = 50
        Me.tb_Nationality.Name = "tb_Nationality"
        Me.tb_Nationality.Size = New System.Drawing.Size(126, 21)
        Me.tb_Nationality.TabIndex = 5
        '
        'cbo_Nationality
        '
        Me.cbo_Nationality.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cbo_Nationality.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_Nationality.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Nationality.Location = New System.Drawing.Point(305, 52)
        Me.cbo_Nationality.Name = "cbo_Nationality"
        Me.cbo_Nationality.Size = New System.Drawing.Size(105, 21)
        Me.cbo_Nationality.TabIndex = 6
        Me.cbo_Nationality.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'lb_DefaultOccupation
        '
        Me.lb_DefaultOccupation.AutoSize = True
        Me.lb_DefaultOccupation.BackColor = System.Drawing.Color.Transparent
        Me.lb_DefaultOccupation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_DefaultOccupation.Location = New System.Drawing.Point(8, 100)
        Me.lb_DefaultOccupation.Name = "lb_DefaultOccupation"
        Me.lb_DefaultOccupation.Size = New System.Drawing.Size(69, 15)
        Me.lb_DefaultOccupation.TabIndex = 6
        Me.lb_DefaultOccupation.Text = "Occupation"
        '
        'lb_Dob
        '
        Me.lb_Dob.AutoSize = True
        Me.lb_Dob.BackColor = System.Drawing.Color.Transparent
        Me.lb_Dob.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Dob.Location = New System.Drawing.Point(8, 8)
        Me.lb_Dob.Name = "lb_Dob"
        Me.lb_Dob.Size = New System.Drawing.Size(73, 15)
        Me.lb_Dob.TabIndex = 2
        Me.lb_Dob.Text = "Date of birth"
        '
        'tb_EmployerRef
        '
        Me.tb_EmployerRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_EmployerRef.Location = New System.Drawing.Point(173, 74)
        Me.tb_EmployerRef.MaxLength = 20
        Me.tb_EmployerRef.Name = "tb_EmployerRef"
        Me.tb_EmployerRef.Size = New System.Drawing.Size(100, 21)
        Me.tb_EmployerRef.TabIndex = 7
        '
        'cboSex
        '
        Me.cboSex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSex.FormattingEnabled = True
        Me.cboSex.Items.AddRange(New Object() {"", "Male", "Female"})
        Me.cboSex.Location = New System.Drawing.Point(324, 119)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(31, 23)
        Me.cboSex.TabIndex = 10
        Me.cboSex.Visible = False
        '
        'chkDeceased
        '
        Me.chkDeceased.BackColor = System.Drawing.Color.Transparent
        Me.chkDeceased.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDeceased.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeceased.Location = New System.Drawing.Point(9, 27)
        Me.chkDeceased.Name = "chkDeceased"
        Me.chkDeceased.Size = New System.Drawing.Size(158, 23)
        Me.chkDeceased.TabIndex = 2
        Me.chkDeceased.Text = "Deceased"
        Me.chkDeceased.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(8, 77)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(114, 15)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Employer reference"
        '
        'tb_DefaultOccupation
        '
        Me.tb_DefaultOccupation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_DefaultOccupation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_DefaultOccupation.Location = New System.Drawing.Point(173, 97)
        Me.tb_DefaultOccupation.Name = "tb_DefaultOccupation"
        Me.tb_DefaultOccupation.Size = New System.Drawing.Size(217, 21)
        Me.tb_DefaultOccupation.TabIndex = 8
        '
        'tb_NINO
        '
        Me.tb_NINO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_NINO.Location = New System.Drawing.Point(173, 120)
        Me.tb_NINO.Name = "tb_NINO"
        Me.tb_NINO.Size = New System.Drawing.Size(82, 21)
        Me.tb_NINO.TabIndex = 9
        '
        'tb_DeceasedDate
        '
        Me.tb_DeceasedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_DeceasedDate.Location = New System.Drawing.Point(173, 28)
        Me.tb_DeceasedDate.Mask = "00/00/0000"
        Me.tb_DeceasedDate.Name = "tb_DeceasedDate"
        Me.tb_DeceasedDate.Size = New System.Drawing.Size(71, 21)
        Me.tb_DeceasedDate.TabIndex = 3
        '
        'tb_Dob
        '
        Me.tb_Dob.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_Dob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Dob.Location = New System.Drawing.Point(173, 5)
        Me.tb_Dob.Mask = "00/00/0000"
        Me.tb_Dob.Name = "tb_Dob"
        Me.tb_Dob.Size = New System.Drawing.Size(71, 21)
        Me.tb_Dob.TabIndex = 0
        Me.tb_Dob.ValidatingType = GetType(Date)
        '
        'lb_Nationality
        '
        Me.lb_Nationality.AutoSize = True
        Me.lb_Nationality.BackColor = System.Drawing.Color.Transparent
        Me.lb_Nationality.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Nationality.Location = New System.Drawing.Point(8, 54)
        Me.lb_Nationality.Name = "lb_Nationality"
        Me.lb_Nationality.Size = New System.Drawing.Size(64, 15)
        Me.lb_Nationality.TabIndex = 3
        Me.lb_Nationality.Text = "Nationality"
        '
        'lnk_Dod
        '
        Me.lnk_Dod.AutoSize = True
        Me.lnk_Dod.Image = CType(resources.GetObject("lnk_Dod.Image"), System.Drawing.Image)
        Me.lnk_Dod.Location = New System.Drawing.Point(272, 30)
        Me.lnk_Dod.Name = "lnk_Dod"
        Me.lnk_Dod.Size = New System.Drawing.Size(19, 15)
        Me.lnk_Dod.TabIndex = 4
        Me.lnk_Dod.TabStop = True
        Me.lnk_Dod.Text = "...."
        '
        'lnk_Dob
        '
        Me.lnk_Dob.AutoSize = True
        Me.lnk_Dob.Image = CType(resources.GetObject("lnk_Dob.Image"), System.Drawing.Image)
        Me.lnk_Dob.Location = New System.Drawing.Point(272, 9)
        Me.lnk_Dob.Name = "lnk_Dob"
        Me.lnk_Dob.Size = New System.Drawing.Size(19, 15)
        Me.lnk_Dob.TabIndex = 1
        Me.lnk_Dob.TabStop = True
        Me.lnk_Dob.Text = "...."
        Me.ToolTip1.SetToolTip(Me.lnk_Dob, "Select a date using the Date Picker pop-up")
        '
        'lb_NINO
        '
        Me.lb_NINO.AutoSize = True
        Me.lb_NINO.BackColor = System.Drawing.Color.Transparent
        Me.lb_NINO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_NINO.Location = New System.Drawing.Point(8, 123)
        Me.lb_NINO.Name = "lb_NINO"
        Me.lb_NINO.Size = New System.Drawing.Size(65, 15)
        Me.lb_NINO.TabIndex = 7
        Me.lb_NINO.Text = "NI number"
        '
        'tp_Practice
        '
        Me.tp_Practice.Controls.Add(Me.btn_ResetOpenspaceClient)
        Me.tp_Practice.Controls.Add(Me.cbo_CommPreference)
        Me.tp_Practice.Controls.Add(Me.Label76)
        Me.tp_Practice.Controls.Add(Me.btn_SelectOpenSpaceClient)
        Me.tp_Practice.Controls.Add(Me.cb_ConsentGiven)
        Me.tp_Practice.Controls.Add(Me.lbl_OSUsername)
        Me.tp_Practice.Controls.Add(Me.lbl_OS)
        Me.tp_Practice.Controls.Add(Me.tb_OSUsername)
        Me.tp_Practice.Controls.Add(Me.mccAssignedTo)
        Me.tp_Practice.Controls.Add(Me.Label32)
        Me.tp_Practice.Controls.Add(Me.tb_Info)
        Me.tp_Practice.Controls.Add(Me.LinkWebSite)
        Me.tp_Practice.Controls.Add(Me.tb_Website)
        Me.tp_Practice.Controls.Add(Me.Label33)
        Me.tp_Practice.Controls.Add(Me.cmdLocked)
        Me.tp_Practice.Controls.Add(Me.cboUType)
        Me.tp_Practice.Controls.Add(Me.Label35)
        Me.tp_Practice.Controls.Add(Me.cboStatus)
        Me.tp_Practice.Controls.Add(Me.Label34)
        Me.tp_Practice.Key = "tp_Practice"
        Me.tp_Practice.Location = New System.Drawing.Point(1, 23)
        Me.tp_Practice.Name = "tp_Practice"
        Me.tp_Practice.Size = New System.Drawing.Size(414, 385)
        Me.tp_Practice.TabStop = True
        Me.tp_Practice.Text = "Practice"
        '
        'btn_ResetOpenspaceClient
        '
        Me.btn_ResetOpenspaceClient.ImageKey = "1.png"
        Me.btn_ResetOpenspaceClient.ImageList = Me.ImageList1
        Me.btn_ResetOpenspaceClient.Location = New System.Drawing.Point(385, 315)
        Me.btn_ResetOpenspaceClient.Name = "btn_ResetOpenspaceClient"
        Me.btn_ResetOpenspaceClient.Size = New System.Drawing.Size(25, 23)
        Me.btn_ResetOpenspaceClient.TabIndex = 179
        Me.ToolTip1.SetToolTip(Me.btn_ResetOpenspaceClient, "Reset OpenSpace Client")
        Me.btn_ResetOpenspaceClient.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1393609552_73054.ico")
        Me.ImageList1.Images.SetKeyName(1, "chain.png")
        Me.ImageList1.Images.SetKeyName(2, "lanviria.ico")
        Me.ImageList1.Images.SetKeyName(3, "partner.ico")
        Me.ImageList1.Images.SetKeyName(4, "paperclip4_black.png")
        Me.ImageList1.Images.SetKeyName(5, "1.png")
        Me.ImageList1.Images.SetKeyName(6, "2.png")
        Me.ImageList1.Images.SetKeyName(7, "3.png")
        Me.ImageList1.Images.SetKeyName(8, "4.png")
        Me.ImageList1.Images.SetKeyName(9, "5.png")
        Me.ImageList1.Images.SetKeyName(10, "6.png")
        Me.ImageList1.Images.SetKeyName(11, "7.png")
        Me.ImageList1.Images.SetKeyName(12, "8.png")
        Me.ImageList1.Images.SetKeyName(13, "9.png")
        Me.ImageList1.Images.SetKeyName(14, "10.png")
        Me.ImageList1.Images.SetKeyName(15, "11.png")
        Me.ImageList1.Images.SetKeyName(16, "12.png")
        Me.ImageList1.Images.SetKeyName(17, "ap.ico")
        Me.ImageList1.Images.SetKeyName(18, "ap-plus.ico")
        Me.ImageList1.Images.SetKeyName(19, "cs.ico")
        Me.ImageList1.Images.SetKeyName(20, "c-tax.ico")
        Me.ImageList1.Images.SetKeyName(21, "p11d.ico")
        Me.ImageList1.Images.SetKeyName(22, "pay.ico")
        Me.ImageList1.Images.SetKeyName(23, "pm.ico")
        Me.ImageList1.Images.SetKeyName(24, "p-tax.ico")
        Me.ImageList1.Images.SetKeyName(25, "t-tax.ico")
        Me.ImageList1.Images.SetKeyName(26, "vat-filer.ico")
        '
        'cbo_CommPreference
        '
        Me.cbo_CommPreference.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_CommPreference.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_CommPreference.ControlAppearance.ControlColor = System.Drawing.SystemColors.Control
        Me.cbo_CommPreference.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cbo_CommPreference.Location = New System.Drawing.Point(115, 342)
        Me.cbo_CommPreference.Name = "cbo_CommPreference"
        Me.cbo_CommPreference.Size = New System.Drawing.Size(264, 21)
        Me.cbo_CommPreference.TabIndex = 178
        Me.cbo_CommPreference.UseThemes = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(2, 346)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(99, 15)
        Me.Label76.TabIndex = 177
        Me.Label76.Text = "Communicate by"
        '
        'btn_SelectOpenSpaceClient
        '
        Me.btn_SelectOpenSpaceClient.Location = New System.Drawing.Point(385, 288)
        Me.btn_SelectOpenSpaceClient.Name = "btn_SelectOpenSpaceClient"
        Me.btn_SelectOpenSpaceClient.Size = New System.Drawing.Size(25, 23)
        Me.btn_SelectOpenSpaceClient.TabIndex = 176
        Me.btn_SelectOpenSpaceClient.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btn_SelectOpenSpaceClient, "BRAROZO OpenSpace Client List")
        Me.btn_SelectOpenSpaceClient.UseVisualStyleBackColor = True
        '
        'cb_ConsentGiven
        '
        Me.cb_ConsentGiven.BackColor = System.Drawing.Color.Transparent
        Me.cb_ConsentGiven.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_ConsentGiven.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cb_ConsentGiven.Location = New System.Drawing.Point(3, 318)
        Me.cb_ConsentGiven.Name = "cb_ConsentGiven"
        Me.cb_ConsentGiven.Size = New System.Drawing.Size(125, 18)
        Me.cb_ConsentGiven.TabIndex = 170
        Me.cb_ConsentGiven.Text = "Consent given                   "
        Me.cb_ConsentGiven.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Center
        '
        'lbl_OSUsername
        '
        Me.lbl_OSUsername.AutoSize = True
        Me.lbl_OSUsername.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OSUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OSUsername.Location = New System.Drawing.Point(2, 291)
        Me.lbl_OSUsername.Name = "lbl_OSUsername"
        Me.lbl_OSUsername.Size = New System.Drawing.Size(65, 15)
        Me.lbl_OSUsername.TabIndex = 169
        Me.lbl_OSUsername.Text = "Username"
        '
        'lbl_OS
        '
        Me.lbl_OS.AutoSize = True
        Me.lbl_OS.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS.Location = New System.Drawing.Point(112, 268)
        Me.lbl_OS.Name = "lbl_OS"
        Me.lbl_OS.Size = New System.Drawing.Size(98, 15)
        Me.lbl_OS.TabIndex = 168
        Me.lbl_OS.Text = "BRAROZO OpenSpace"
        '
        'tb_OSUsername
        '
        Me.tb_OSUsername.BackColor = System.Drawing.SystemColors.Window
        Me.tb_OSUsername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OSUsername.Location = New System.Drawing.Point(115, 289)
        Me.tb_OSUsername.Name = "tb_OSUsername"
        Me.tb_OSUsername.ReadOnly = True
        Me.tb_OSUsername.Size = New System.Drawing.Size(264, 21)
        Me.tb_OSUsername.TabIndex = 167
        '
        'mccAssignedTo
        '
        Me.mccAssignedTo.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.mccAssignedTo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.mccAssignedTo.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        mccAssignedTo_DesignTimeLayout.LayoutString = resources.GetString("mccAssignedTo_DesignTimeLayout.LayoutString")
        Me.mccAssignedTo.DesignTimeLayout = mccAssignedTo_DesignTimeLayout
        Me.mccAssignedTo.Location = New System.Drawing.Point(111, 7)
        Me.mccAssignedTo.Name = "mccAssignedTo"
        Me.mccAssignedTo.SelectedIndex = -1
        Me.mccAssignedTo.SelectedItem = Nothing
        Me.mccAssignedTo.Size = New System.Drawing.Size(268, 21)
        Me.mccAssignedTo.TabIndex = 166
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(4, 136)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(33, 15)
        Me.Label32.TabIndex = 165
        Me.Label32.Text = "Note"
        '
        'tb_Info
        '
        Me.tb_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Info.Location = New System.Drawing.Point(112, 134)
        Me.tb_Info.Multiline = True
        Me.tb_Info.Name = "tb_Info"
        Me.tb_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_Info.Size = New System.Drawing.Size(284, 127)
        Me.tb_Info.TabIndex = 164
        '
        'LinkWebSite
        '
        Me.LinkWebSite.AutoSize = True
        Me.LinkWebSite.BackColor = System.Drawing.Color.Transparent
        Me.LinkWebSite.Location = New System.Drawing.Point(4, 111)
        Me.LinkWebSite.Name = "LinkWebSite"
        Me.LinkWebSite.Size = New System.Drawing.Size(51, 15)
        Me.LinkWebSite.TabIndex = 163
        Me.LinkWebSite.TabStop = True
        Me.LinkWebSite.Text = "Website"
        '
        'tb_Website
        '
        Me.tb_Website.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Website.Location = New System.Drawing.Point(112, 109)
        Me.tb_Website.Name = "tb_Website"
        Me.tb_Website.Size = New System.Drawing.Size(267, 21)
        Me.tb_Website.TabIndex = 161
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(4, 11)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 15)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Assigned to"
        '
        'cmdLocked
        '
        Me.cmdLocked.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLocked.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdLocked.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
        Me.cmdLocked.Location = New System.Drawing.Point(111, 32)
        Me.cmdLocked.Name = "cmdLocked"
        Me.cmdLocked.Size = New System.Drawing.Size(76, 23)
        Me.cmdLocked.TabIndex = 1
        Me.cmdLocked.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Center
        Me.cmdLocked.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cboUType
        '
        Me.cboUType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cboUType.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cboUType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboUType.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cboUType.Location = New System.Drawing.Point(112, 59)
        Me.cboUType.Name = "cboUType"
        Me.cboUType.Size = New System.Drawing.Size(108, 21)
        Me.cboUType.TabIndex = 2
        Me.cboUType.UseThemes = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(4, 63)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(33, 15)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "Type"
        '
        'cboStatus
        '
        Me.cboStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cboStatus.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cboStatus.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboStatus.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cboStatus.Location = New System.Drawing.Point(112, 84)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(108, 21)
        Me.cboStatus.TabIndex = 3
        Me.cboStatus.UseThemes = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(4, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 15)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Status"
        '
        'UiTabDistGroups
        '
        Me.UiTabDistGroups.Controls.Add(Me.grdGroupsAndSubGroups)
        Me.UiTabDistGroups.Key = "UiTabDistGroups"
        Me.UiTabDistGroups.Location = New System.Drawing.Point(1, 23)
        Me.UiTabDistGroups.Name = "UiTabDistGroups"
        Me.UiTabDistGroups.Size = New System.Drawing.Size(414, 385)
        Me.UiTabDistGroups.TabStop = True
        Me.UiTabDistGroups.Text = "Distribution Groups"
        '
        'grdGroupsAndSubGroups
        '
        grdGroupsAndSubGroups_DesignTimeLayout.LayoutString = resources.GetString("grdGroupsAndSubGroups_DesignTimeLayout.LayoutString")
        Me.grdGroupsAndSubGroups.DesignTimeLayout = grdGroupsAndSubGroups_DesignTimeLayout
        Me.grdGroupsAndSubGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGroupsAndSubGroups.GroupByBoxVisible = False
        Me.grdGroupsAndSubGroups.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.grdGroupsAndSubGroups.Hierarchical = True
        Me.grdGroupsAndSubGroups.Location = New System.Drawing.Point(0, 0)
        Me.grdGroupsAndSubGroups.Name = "grdGroupsAndSubGroups"
        Me.grdGroupsAndSubGroups.Size = New System.Drawing.Size(414, 385)
        Me.grdGroupsAndSubGroups.TabIndex = 2
        '
        'cboEntityType
        '
        Me.cboEntityType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cboEntityType.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cboEntityType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboEntityType.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cboEntityType.Location = New System.Drawing.Point(387, 104)
        Me.cboEntityType.Name = "cboEntityType"
        Me.cboEntityType.Size = New System.Drawing.Size(150, 20)
        Me.cboEntityType.TabIndex = 6
        Me.cboEntityType.UseThemes = False
        '
        'lb_CompanyType
        '
        Me.lb_CompanyType.AutoSize = True
        Me.lb_CompanyType.BackColor = System.Drawing.Color.Transparent
        Me.lb_CompanyType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_CompanyType.Location = New System.Drawing.Point(310, 107)
        Me.lb_CompanyType.Name = "lb_CompanyType"
        Me.lb_CompanyType.Size = New System.Drawing.Size(71, 15)
        Me.lb_CompanyType.TabIndex = 14
        Me.lb_CompanyType.Text = "Client type *"
        '
        'PnlShareholder
        '
        Me.PnlShareholder.BackColor = System.Drawing.Color.Transparent
        Me.PnlShareholder.Location = New System.Drawing.Point(699, 333)
        Me.PnlShareholder.Name = "PnlShareholder"
        Me.PnlShareholder.Size = New System.Drawing.Size(22, 27)
        Me.PnlShareholder.TabIndex = 161
        Me.PnlShareholder.Visible = False
        '
        'MTitle
        '
        Me.MTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.MTitle.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.MTitle.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MTitle.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MTitle_DesignTimeLayout.LayoutString = resources.GetString("MTitle_DesignTimeLayout.LayoutString")
        Me.MTitle.DesignTimeLayout = MTitle_DesignTimeLayout
        Me.MTitle.Location = New System.Drawing.Point(125, 35)
        Me.MTitle.Name = "MTitle"
        Me.MTitle.SelectedIndex = -1
        Me.MTitle.SelectedItem = Nothing
        Me.MTitle.Size = New System.Drawing.Size(81, 20)
        Me.MTitle.TabIndex = 0
        '
        'lblgender
        '
        Me.lblgender.AutoSize = True
        Me.lblgender.BackColor = System.Drawing.Color.Transparent
        Me.lblgender.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgender.Location = New System.Drawing.Point(310, 37)
        Me.lblgender.Name = "lblgender"
        Me.lblgender.Size = New System.Drawing.Size(56, 15)
        Me.lblgender.TabIndex = 12
        Me.lblgender.Text = "Gender *"
        '
        'cboGender
        '
        Me.cboGender.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cboGender.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cboGender.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboGender.ControlAppearance.ControlColor = System.Drawing.SystemColors.Control
        Me.cboGender.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = ""
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Male"
        UiComboBoxItem2.Value = "Male"
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Female"
        UiComboBoxItem3.Value = "Female"
        Me.cboGender.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2, UiComboBoxItem3})
        Me.cboGender.Location = New System.Drawing.Point(387, 35)
        Me.cboGender.Name = "cboGender"
        Me.cboGender.Size = New System.Drawing.Size(93, 20)
        Me.cboGender.TabIndex = 1
        Me.cboGender.UseThemes = False
        '
        'tb_BusinessName
        '
        Me.tb_BusinessName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_BusinessName.Location = New System.Drawing.Point(125, 81)
        Me.tb_BusinessName.Name = "tb_BusinessName"
        Me.tb_BusinessName.Size = New System.Drawing.Size(412, 20)
        Me.tb_BusinessName.TabIndex = 4
        '
        'lbl_BusinessName
        '
        Me.lbl_BusinessName.AutoSize = True
        Me.lbl_BusinessName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_BusinessName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BusinessName.Location = New System.Drawing.Point(19, 84)
        Me.lbl_BusinessName.Name = "lbl_BusinessName"
        Me.lbl_BusinessName.Size = New System.Drawing.Size(92, 15)
        Me.lbl_BusinessName.TabIndex = 17
        Me.lbl_BusinessName.Text = "Business name"
        '
        'UiTabOfficer
        '
        Me.UiTabOfficer.AutoScroll = True
        Me.UiTabOfficer.Controls.Add(Me.cb_ConsentToAct)
        Me.UiTabOfficer.Controls.Add(Me.cbo_CharityOfficerType)
        Me.UiTabOfficer.Controls.Add(Me.lblCharityOfficerType)
        Me.UiTabOfficer.Controls.Add(Me.bt_PreviousName)
        Me.UiTabOfficer.Controls.Add(Me.PnlOfficerNames)
        Me.UiTabOfficer.Controls.Add(Me.PnlOcc)
        Me.UiTabOfficer.Controls.Add(Me.gp_Auth)
        Me.UiTabOfficer.Controls.Add(Me.gp_MoveAddress)
        Me.UiTabOfficer.Controls.Add(Me.cdateLeft)
        Me.UiTabOfficer.Controls.Add(Me.cDateAppointed)
        Me.UiTabOfficer.Controls.Add(Me.cb_UseDefaultAuth)
        Me.UiTabOfficer.Controls.Add(Me.lb_DateLeft)
        Me.UiTabOfficer.Controls.Add(Me.lb_DateAppointed)
        Me.UiTabOfficer.Controls.Add(Me.gp_ServiceAddress)
        Me.UiTabOfficer.Controls.Add(Me.gp_OfficerType)
        Me.UiTabOfficer.Controls.Add(Me.PnlServiceAddress)
        Me.UiTabOfficer.Key = "UIOfficer"
        Me.UiTabOfficer.Location = New System.Drawing.Point(1, 33)
        Me.UiTabOfficer.Name = "UiTabOfficer"
        Me.UiTabOfficer.Size = New System.Drawing.Size(974, 428)
        Me.UiTabOfficer.TabStop = True
        Me.UiTabOfficer.Text = "Officer"
        '
        'cb_ConsentToAct
        '
        Me.cb_ConsentToAct.BackColor = System.Drawing.Color.Transparent
        Me.cb_ConsentToAct.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_ConsentToAct.Location = New System.Drawing.Point(449, 157)
        Me.cb_ConsentToAct.Name = "cb_ConsentToAct"
        Me.cb_ConsentToAct.Size = New System.Drawing.Size(318, 38)
        Me.cb_ConsentToAct.TabIndex = 272
        Me.cb_ConsentToAct.Text = "The company confirms the officer named has consented to act as a director of the " & _
            "company"
        Me.cb_ConsentToAct.Visible = False
        '
        'cbo_CharityOfficerType
        '
        Me.cbo_CharityOfficerType.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Me.cbo_CharityOfficerType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_CharityOfficerType.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.cbo_CharityOfficerType.Location = New System.Drawing.Point(157, 33)
        Me.cbo_CharityOfficerType.Name = "cbo_CharityOfficerType"
        Me.cbo_CharityOfficerType.Size = New System.Drawing.Size(192, 20)
        Me.cbo_CharityOfficerType.TabIndex = 2
        Me.cbo_CharityOfficerType.UseThemes = False
        Me.cbo_CharityOfficerType.Visible = False
        '
        'lblCharityOfficerType
        '
        Me.lblCharityOfficerType.AutoSize = True
        Me.lblCharityOfficerType.BackColor = System.Drawing.Color.Transparent
        Me.lblCharityOfficerType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharityOfficerType.Location = New System.Drawing.Point(18, 36)
        Me.lblCharityOfficerType.Name = "lblCharityOfficerType"
        Me.lblCharityOfficerType.Size = New System.Drawing.Size(67, 15)
        Me.lblCharityOfficerType.TabIndex = 1
        Me.lblCharityOfficerType.Text = "Officer type"
        Me.lblCharityOfficerType.Visible = False
        '
        'bt_PreviousName
        '
        Me.bt_PreviousName.Location = New System.Drawing.Point(444, 277)
        Me.bt_PreviousName.Name = "bt_PreviousName"
        Me.bt_PreviousName.Size = New System.Drawing.Size(131, 23)
        Me.bt_PreviousName.TabIndex = 269
        Me.bt_PreviousName.Text = "Previous Officer Name"
        '
        'PnlOfficerNames
        '
        Me.PnlOfficerNames.BackColor = System.Drawing.Color.Transparent
        Me.PnlOfficerNames.Controls.Add(Me.tb_officerforname)
        Me.PnlOfficerNames.Controls.Add(Me.Label22)
        Me.PnlOfficerNames.Controls.Add(Me.tb_officersurname)
        Me.PnlOfficerNames.Controls.Add(Me.Label25)
        Me.PnlOfficerNames.Location = New System.Drawing.Point(444, 78)
        Me.PnlOfficerNames.Name = "PnlOfficerNames"
        Me.PnlOfficerNames.Size = New System.Drawing.Size(408, 73)
        Me.PnlOfficerNames.TabIndex = 266
        Me.PnlOfficerNames.Visible = False
        '
        'tb_officerforname
        '
        Me.tb_officerforname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_officerforname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_officerforname.Location = New System.Drawing.Point(127, 37)
        Me.tb_officerforname.Name = "tb_officerforname"
        Me.tb_officerforname.Size = New System.Drawing.Size(251, 20)
        Me.tb_officerforname.TabIndex = 19
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 15)
        Me.Label22.TabIndex = 154
        Me.Label22.Text = "Officer forename"
        '
        'tb_officersurname
        '
        Me.tb_officersurname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_officersurname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_officersurname.Location = New System.Drawing.Point(127, 11)
        Me.tb_officersurname.Name = "tb_officersurname"
        Me.tb_officersurname.Size = New System.Drawing.Size(251, 20)
        Me.tb_officersurname.TabIndex = 18
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(3, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 15)
        Me.Label25.TabIndex = 152
        Me.Label25.Text = "Officer surname"
        '
        'PnlOcc
        '
        Me.PnlOcc.BackColor = System.Drawing.Color.Transparent
        Me.PnlOcc.Controls.Add(Me.lb_OfficerOccupation)
        Me.PnlOcc.Controls.Add(Me.tb_OfficerOccupation)
        Me.PnlOcc.Location = New System.Drawing.Point(444, 28)
        Me.PnlOcc.Name = "PnlOcc"
        Me.PnlOcc.Size = New System.Drawing.Size(408, 44)
        Me.PnlOcc.TabIndex = 267
        '
        'lb_OfficerOccupation
        '
        Me.lb_OfficerOccupation.AutoSize = True
        Me.lb_OfficerOccupation.BackColor = System.Drawing.Color.Transparent
        Me.lb_OfficerOccupation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerOccupation.Location = New System.Drawing.Point(3, 10)
        Me.lb_OfficerOccupation.Name = "lb_OfficerOccupation"
        Me.lb_OfficerOccupation.Size = New System.Drawing.Size(69, 15)
        Me.lb_OfficerOccupation.TabIndex = 142
        Me.lb_OfficerOccupation.Text = "Occupation"
        '
        'tb_OfficerOccupation
        '
        Me.tb_OfficerOccupation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tb_OfficerOccupation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OfficerOccupation.Location = New System.Drawing.Point(127, 10)
        Me.tb_OfficerOccupation.Name = "tb_OfficerOccupation"
        Me.tb_OfficerOccupation.Size = New System.Drawing.Size(251, 20)
        Me.tb_OfficerOccupation.TabIndex = 0
        '
        'gp_Auth
        '
        Me.gp_Auth.BackColor = System.Drawing.Color.Transparent
        Me.gp_Auth.Controls.Add(Me.tb_OfficerAuth3)
        Me.gp_Auth.Controls.Add(Me.dd_OfficerAuth3)
        Me.gp_Auth.Controls.Add(Me.tb_OfficerAuth2)
        Me.gp_Auth.Controls.Add(Me.dd_OfficerAuth2)
        Me.gp_Auth.Controls.Add(Me.tb_OfficerAuth1)
        Me.gp_Auth.Controls.Add(Me.lb_OfficerAuth3)
        Me.gp_Auth.Controls.Add(Me.dd_OfficerAuth1)
        Me.gp_Auth.Controls.Add(Me.lb_OfficerAuth2)
        Me.gp_Auth.Controls.Add(Me.lb_OfficerAuth1)
        Me.gp_Auth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gp_Auth.Location = New System.Drawing.Point(815, 185)
        Me.gp_Auth.Name = "gp_Auth"
        Me.gp_Auth.Size = New System.Drawing.Size(37, 10)
        Me.gp_Auth.TabIndex = 160
        Me.gp_Auth.TabStop = False
        Me.gp_Auth.Visible = False
        '
        'tb_OfficerAuth3
        '
        Me.tb_OfficerAuth3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OfficerAuth3.Location = New System.Drawing.Point(346, 76)
        Me.tb_OfficerAuth3.MaxLength = 3
        Me.tb_OfficerAuth3.Multiline = True
        Me.tb_OfficerAuth3.Name = "tb_OfficerAuth3"
        Me.tb_OfficerAuth3.Size = New System.Drawing.Size(37, 20)
        Me.tb_OfficerAuth3.TabIndex = 147
        '
        'dd_OfficerAuth3
        '
        Me.dd_OfficerAuth3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_OfficerAuth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_OfficerAuth3.FormattingEnabled = True
        Me.dd_OfficerAuth3.Items.AddRange(New Object() {"", "1) First 3 letters of town where you were born", "2) Last 3 digits of your telephone number", "3) Last 3 characters of your Nat. Insurance No", "4) Last 3 digits of your passport number", "5) First 3 letters of your Mother's maiden name", "6) First 3 letters of your eye colour", "7) First 3 letters of your Father's forename"})
        Me.dd_OfficerAuth3.Location = New System.Drawing.Point(63, 75)
        Me.dd_OfficerAuth3.Name = "dd_OfficerAuth3"
        Me.dd_OfficerAuth3.Size = New System.Drawing.Size(261, 23)
        Me.dd_OfficerAuth3.TabIndex = 146
        '
        'tb_OfficerAuth2
        '
        Me.tb_OfficerAuth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OfficerAuth2.Location = New System.Drawing.Point(346, 48)
        Me.tb_OfficerAuth2.MaxLength = 3
        Me.tb_OfficerAuth2.Multiline = True
        Me.tb_OfficerAuth2.Name = "tb_OfficerAuth2"
        Me.tb_OfficerAuth2.Size = New System.Drawing.Size(37, 20)
        Me.tb_OfficerAuth2.TabIndex = 145
        '
        'dd_OfficerAuth2
        '
        Me.dd_OfficerAuth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_OfficerAuth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_OfficerAuth2.FormattingEnabled = True
        Me.dd_OfficerAuth2.Items.AddRange(New Object() {"", "1) First 3 letters of town where you were born", "2) Last 3 digits of your telephone number", "3) Last 3 characters of your Nat. Insurance No", "4) Last 3 digits of your passport number", "5) First 3 letters of your Mother's maiden name", "6) First 3 letters of your eye colour", "7) First 3 letters of your Father's forename"})
        Me.dd_OfficerAuth2.Location = New System.Drawing.Point(63, 47)
        Me.dd_OfficerAuth2.Name = "dd_OfficerAuth2"
        Me.dd_OfficerAuth2.Size = New System.Drawing.Size(261, 23)
        Me.dd_OfficerAuth2.TabIndex = 144
        '
        'tb_OfficerAuth1
        '
        Me.tb_OfficerAuth1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OfficerAuth1.Location = New System.Drawing.Point(346, 20)
        Me.tb_OfficerAuth1.MaxLength = 3
        Me.tb_OfficerAuth1.Multiline = True
        Me.tb_OfficerAuth1.Name = "tb_OfficerAuth1"
        Me.tb_OfficerAuth1.Size = New System.Drawing.Size(37, 20)
        Me.tb_OfficerAuth1.TabIndex = 143
        '
        'lb_OfficerAuth3
        '
        Me.lb_OfficerAuth3.AutoSize = True
        Me.lb_OfficerAuth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerAuth3.Location = New System.Drawing.Point(5, 79)
        Me.lb_OfficerAuth3.Name = "lb_OfficerAuth3"
        Me.lb_OfficerAuth3.Size = New System.Drawing.Size(38, 15)
        Me.lb_OfficerAuth3.TabIndex = 142
        Me.lb_OfficerAuth3.Text = "Auth3"
        '
        'dd_OfficerAuth1
        '
        Me.dd_OfficerAuth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_OfficerAuth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_OfficerAuth1.FormattingEnabled = True
        Me.dd_OfficerAuth1.Items.AddRange(New Object() {"", "1) First 3 letters of town where you were born", "2) Last 3 digits of your telephone number", "3) Last 3 characters of your Nat. Insurance No", "4) Last 3 digits of your passport number", "5) First 3 letters of your Mother's maiden name", "6) First 3 letters of your eye colour", "7) First 3 letters of your Father's forename"})
        Me.dd_OfficerAuth1.Location = New System.Drawing.Point(63, 19)
        Me.dd_OfficerAuth1.Name = "dd_OfficerAuth1"
        Me.dd_OfficerAuth1.Size = New System.Drawing.Size(261, 23)
        Me.dd_OfficerAuth1.TabIndex = 140
        '
        'lb_OfficerAuth2
        '
        Me.lb_OfficerAuth2.AutoSize = True
        Me.lb_OfficerAuth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerAuth2.Location = New System.Drawing.Point(5, 51)
        Me.lb_OfficerAuth2.Name = "lb_OfficerAuth2"
        Me.lb_OfficerAuth2.Size = New System.Drawing.Size(38, 15)
        Me.lb_OfficerAuth2.TabIndex = 141
        Me.lb_OfficerAuth2.Text = "Auth2"
        '
        'lb_OfficerAuth1
        '
        Me.lb_OfficerAuth1.AutoSize = True
        Me.lb_OfficerAuth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OfficerAuth1.Location = New System.Drawing.Point(5, 23)
        Me.lb_OfficerAuth1.Name = "lb_OfficerAuth1"
        Me.lb_OfficerAuth1.Size = New System.Drawing.Size(38, 15)
        Me.lb_OfficerAuth1.TabIndex = 139
        Me.lb_OfficerAuth1.Text = "Auth1"
        '
        'gp_MoveAddress
        '
        Me.gp_MoveAddress.BackColor = System.Drawing.Color.White
        Me.gp_MoveAddress.Controls.Add(Me.bt_CopyToResAddress)
        Me.gp_MoveAddress.Location = New System.Drawing.Point(444, 321)
        Me.gp_MoveAddress.Name = "gp_MoveAddress"
        Me.gp_MoveAddress.Size = New System.Drawing.Size(232, 59)
        Me.gp_MoveAddress.TabIndex = 268
        Me.gp_MoveAddress.TabStop = False
        Me.gp_MoveAddress.Text = "Move 'Other' Address to Residential Address"
        Me.gp_MoveAddress.Visible = False
        '
        'bt_CopyToResAddress
        '
        Me.bt_CopyToResAddress.Location = New System.Drawing.Point(94, 20)
        Me.bt_CopyToResAddress.Name = "bt_CopyToResAddress"
        Me.bt_CopyToResAddress.Size = New System.Drawing.Size(97, 23)
        Me.bt_CopyToResAddress.TabIndex = 95
        Me.bt_CopyToResAddress.Text = "Move Address"
        Me.ToolTip1.SetToolTip(Me.bt_CopyToResAddress, "Move to residential address")
        Me.bt_CopyToResAddress.UseVisualStyleBackColor = True
        '
        'cdateLeft
        '
        Me.cdateLeft.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.cdateLeft.DropDownCalendar.FirstMonth = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.cdateLeft.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cdateLeft.IsNullDate = True
        Me.cdateLeft.Location = New System.Drawing.Point(157, 92)
        Me.cdateLeft.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cdateLeft.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.cdateLeft.Name = "cdateLeft"
        Me.cdateLeft.Nullable = True
        Me.cdateLeft.NullButtonText = "Clear"
        Me.cdateLeft.ShowNullButton = True
        Me.cdateLeft.Size = New System.Drawing.Size(117, 20)
        Me.cdateLeft.TabIndex = 6
        Me.cdateLeft.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'cDateAppointed
        '
        Me.cDateAppointed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cDateAppointed.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.cDateAppointed.DropDownCalendar.FirstMonth = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.cDateAppointed.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cDateAppointed.FlatBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.OnlineMandatory.SetIconPadding(Me.cDateAppointed, 5)
        Me.cDateAppointed.IsNullDate = True
        Me.cDateAppointed.Location = New System.Drawing.Point(157, 62)
        Me.cDateAppointed.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.cDateAppointed.MinDate = New Date(1870, 2, 1, 0, 0, 0, 0)
        Me.cDateAppointed.Name = "cDateAppointed"
        Me.cDateAppointed.Nullable = True
        Me.cDateAppointed.NullButtonText = "Clear"
        Me.cDateAppointed.ShowNullButton = True
        Me.cDateAppointed.Size = New System.Drawing.Size(117, 20)
        Me.cDateAppointed.TabIndex = 5
        Me.cDateAppointed.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'cb_UseDefaultAuth
        '
        Me.cb_UseDefaultAuth.AutoSize = True
        Me.cb_UseDefaultAuth.BackColor = System.Drawing.Color.Transparent
        Me.cb_UseDefaultAuth.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_UseDefaultAuth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_UseDefaultAuth.Location = New System.Drawing.Point(446, 8)
        Me.cb_UseDefaultAuth.Name = "cb_UseDefaultAuth"
        Me.cb_UseDefaultAuth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_UseDefaultAuth.Size = New System.Drawing.Size(198, 17)
        Me.cb_UseDefaultAuth.TabIndex = 161
        Me.cb_UseDefaultAuth.Text = "Use information from the main record"
        Me.cb_UseDefaultAuth.UseVisualStyleBackColor = False
        '
        'lb_DateLeft
        '
        Me.lb_DateLeft.AutoSize = True
        Me.lb_DateLeft.BackColor = System.Drawing.Color.Transparent
        Me.lb_DateLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_DateLeft.Location = New System.Drawing.Point(18, 95)
        Me.lb_DateLeft.Name = "lb_DateLeft"
    End Sub

End Class
