Partial Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonMaintain))
        Dim grd_JobsAndServices_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grd_Comms_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.pnlIndChanges.Controls.Add(Me.tb_Name_DateFiled)
        Me.pnlIndChanges.Controls.Add(Me.cb_LLPMemberStat_DataChanged)
        Me.pnlIndChanges.Controls.Add(Me.cb_CountryOfRes_DataChanged)
        Me.pnlIndChanges.Controls.Add(Me.cb_ResAddress_DataChanged)
        Me.pnlIndChanges.Controls.Add(Me.cb_Nationality_DataChanged)
        Me.pnlIndChanges.Controls.Add(Me.cb_Name_DataChanged)
        Me.pnlIndChanges.Controls.Add(Me.cb_Name_Filed)
        Me.pnlIndChanges.Controls.Add(Me.cb_ResAddress_Filed)
        Me.pnlIndChanges.Controls.Add(Me.cb_Nationality_Filed)
        Me.pnlIndChanges.Controls.Add(Me.cb_LLPMemberStat_Filed)
        Me.pnlIndChanges.Controls.Add(Me.Label3)
        Me.pnlIndChanges.Controls.Add(Me.Label6)
        Me.pnlIndChanges.Controls.Add(Me.cb_CountryOfRes_Filed)
        Me.pnlIndChanges.Controls.Add(Me.Label2)
        Me.pnlIndChanges.Location = New System.Drawing.Point(50, 29)
        Me.pnlIndChanges.Name = "pnlIndChanges"
        Me.pnlIndChanges.Size = New System.Drawing.Size(399, 207)
        Me.pnlIndChanges.TabIndex = 0
        '
        'tb_LLPMemberStat_DateFiled
        '
        Me.tb_LLPMemberStat_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LLPMemberStat_DateFiled.Location = New System.Drawing.Point(234, 172)
        Me.tb_LLPMemberStat_DateFiled.Name = "tb_LLPMemberStat_DateFiled"
        Me.tb_LLPMemberStat_DateFiled.ReadOnly = True
        Me.tb_LLPMemberStat_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_LLPMemberStat_DateFiled.TabIndex = 14
        Me.tb_LLPMemberStat_DateFiled.Visible = False
        '
        'PnlCorpChanges
        '
        Me.PnlCorpChanges.BackColor = System.Drawing.Color.Transparent
        Me.PnlCorpChanges.Controls.Add(Me.tb_GovLaw_DateFiled)
        Me.PnlCorpChanges.Controls.Add(Me.tb_LegalForm_DateFiled)
        Me.PnlCorpChanges.Controls.Add(Me.tb_PlaceOfReg_DateFiled)
        Me.PnlCorpChanges.Controls.Add(Me.tb_RegOffice_DateFiled)
        Me.PnlCorpChanges.Controls.Add(Me.tb_RegNo_DateFiled)
        Me.PnlCorpChanges.Controls.Add(Me.tb_CorpName_DateFiled)
        Me.PnlCorpChanges.Controls.Add(Me.cb_GovLaw_DataChanged)
        Me.PnlCorpChanges.Controls.Add(Me.cb_LegalForm_DataChanged)
        Me.PnlCorpChanges.Controls.Add(Me.cb_PlaceOfReg_DataChanged)
        Me.PnlCorpChanges.Controls.Add(Me.cb_RegOffice_DataChanged)
        Me.PnlCorpChanges.Controls.Add(Me.cb_RegNo_DataChanged)
        Me.PnlCorpChanges.Controls.Add(Me.cb_CorpName_DataChanged)
        Me.PnlCorpChanges.Controls.Add(Me.cb_CorpName_Filed)
        Me.PnlCorpChanges.Controls.Add(Me.cb_PlaceOfReg_Filed)
        Me.PnlCorpChanges.Controls.Add(Me.cb_RegNo_Filed)
        Me.PnlCorpChanges.Controls.Add(Me.cb_RegOffice_Filed)
        Me.PnlCorpChanges.Controls.Add(Me.cb_GovLaw_Filed)
        Me.PnlCorpChanges.Controls.Add(Me.cb_LegalForm_Filed)
        Me.PnlCorpChanges.Controls.Add(Me.Label18)
        Me.PnlCorpChanges.Controls.Add(Me.Label19)
        Me.PnlCorpChanges.Controls.Add(Me.Label20)
        Me.PnlCorpChanges.Location = New System.Drawing.Point(0, 0)
        Me.PnlCorpChanges.Name = "PnlCorpChanges"
        Me.PnlCorpChanges.Size = New System.Drawing.Size(424, 259)
        Me.PnlCorpChanges.TabIndex = 0
        '
        'tb_GovLaw_DateFiled
        '
        Me.tb_GovLaw_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_GovLaw_DateFiled.Location = New System.Drawing.Point(237, 180)
        Me.tb_GovLaw_DateFiled.Name = "tb_GovLaw_DateFiled"
        Me.tb_GovLaw_DateFiled.ReadOnly = True
        Me.tb_GovLaw_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_GovLaw_DateFiled.TabIndex = 17
        '
        'tb_LegalForm_DateFiled
        '
        Me.tb_LegalForm_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LegalForm_DateFiled.Location = New System.Drawing.Point(237, 152)
        Me.tb_LegalForm_DateFiled.Name = "tb_LegalForm_DateFiled"
        Me.tb_LegalForm_DateFiled.ReadOnly = True
        Me.tb_LegalForm_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_LegalForm_DateFiled.TabIndex = 16
        '
        'tb_PlaceOfReg_DateFiled
        '
        Me.tb_PlaceOfReg_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PlaceOfReg_DateFiled.Location = New System.Drawing.Point(237, 124)
        Me.tb_PlaceOfReg_DateFiled.Name = "tb_PlaceOfReg_DateFiled"
        Me.tb_PlaceOfReg_DateFiled.ReadOnly = True
        Me.tb_PlaceOfReg_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_PlaceOfReg_DateFiled.TabIndex = 15
        '
        'tb_RegOffice_DateFiled
        '
        Me.tb_RegOffice_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOffice_DateFiled.Location = New System.Drawing.Point(237, 96)
        Me.tb_RegOffice_DateFiled.Name = "tb_RegOffice_DateFiled"
        Me.tb_RegOffice_DateFiled.ReadOnly = True
        Me.tb_RegOffice_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_RegOffice_DateFiled.TabIndex = 14
        '
        'tb_RegNo_DateFiled
        '
        Me.tb_RegNo_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegNo_DateFiled.Location = New System.Drawing.Point(237, 68)
        Me.tb_RegNo_DateFiled.Name = "tb_RegNo_DateFiled"
        Me.tb_RegNo_DateFiled.ReadOnly = True
        Me.tb_RegNo_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_RegNo_DateFiled.TabIndex = 13
        '
        'tb_CorpName_DateFiled
        '
        Me.tb_CorpName_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CorpName_DateFiled.Location = New System.Drawing.Point(237, 40)
        Me.tb_CorpName_DateFiled.Name = "tb_CorpName_DateFiled"
        Me.tb_CorpName_DateFiled.ReadOnly = True
        Me.tb_CorpName_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_CorpName_DateFiled.TabIndex = 12
        '
        'cb_GovLaw_DataChanged
        '
        Me.cb_GovLaw_DataChanged.AutoSize = True
        Me.cb_GovLaw_DataChanged.Location = New System.Drawing.Point(13, 182)
        Me.cb_GovLaw_DataChanged.Name = "cb_GovLaw_DataChanged"
        Me.cb_GovLaw_DataChanged.Size = New System.Drawing.Size(145, 17)
        Me.cb_GovLaw_DataChanged.TabIndex = 5
        Me.cb_GovLaw_DataChanged.Text = "Governing law (non EEA)"
        Me.cb_GovLaw_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_LegalForm_DataChanged
        '
        Me.cb_LegalForm_DataChanged.AutoSize = True
        Me.cb_LegalForm_DataChanged.Location = New System.Drawing.Point(13, 154)
        Me.cb_LegalForm_DataChanged.Name = "cb_LegalForm_DataChanged"
        Me.cb_LegalForm_DataChanged.Size = New System.Drawing.Size(126, 17)
        Me.cb_LegalForm_DataChanged.TabIndex = 4
        Me.cb_LegalForm_DataChanged.Text = "Legal form (non EEA)"
        Me.cb_LegalForm_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_PlaceOfReg_DataChanged
        '
        Me.cb_PlaceOfReg_DataChanged.AutoSize = True
        Me.cb_PlaceOfReg_DataChanged.Location = New System.Drawing.Point(13, 126)
        Me.cb_PlaceOfReg_DataChanged.Name = "cb_PlaceOfReg_DataChanged"
        Me.cb_PlaceOfReg_DataChanged.Size = New System.Drawing.Size(119, 17)
        Me.cb_PlaceOfReg_DataChanged.TabIndex = 3
        Me.cb_PlaceOfReg_DataChanged.Text = "Place of registration"
        Me.cb_PlaceOfReg_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_RegOffice_DataChanged
        '
        Me.cb_RegOffice_DataChanged.AutoSize = True
        Me.cb_RegOffice_DataChanged.Location = New System.Drawing.Point(13, 98)
        Me.cb_RegOffice_DataChanged.Name = "cb_RegOffice_DataChanged"
        Me.cb_RegOffice_DataChanged.Size = New System.Drawing.Size(106, 17)
        Me.cb_RegOffice_DataChanged.TabIndex = 2
        Me.cb_RegOffice_DataChanged.Text = ServiceSameAsReg
        Me.cb_RegOffice_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_RegNo_DataChanged
        '
        Me.cb_RegNo_DataChanged.AutoSize = True
        Me.cb_RegNo_DataChanged.Location = New System.Drawing.Point(13, 70)
        Me.cb_RegNo_DataChanged.Name = "cb_RegNo_DataChanged"
        Me.cb_RegNo_DataChanged.Size = New System.Drawing.Size(120, 17)
        Me.cb_RegNo_DataChanged.TabIndex = 1
        Me.cb_RegNo_DataChanged.Text = "Registration number"
        Me.cb_RegNo_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_CorpName_DataChanged
        '
        Me.cb_CorpName_DataChanged.AutoSize = True
        Me.cb_CorpName_DataChanged.Location = New System.Drawing.Point(13, 42)
        Me.cb_CorpName_DataChanged.Name = "cb_CorpName_DataChanged"
        Me.cb_CorpName_DataChanged.Size = New System.Drawing.Size(99, 17)
        Me.cb_CorpName_DataChanged.TabIndex = 0
        Me.cb_CorpName_DataChanged.Text = "Company name"
        Me.cb_CorpName_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_CorpName_Filed
        '
        Me.cb_CorpName_Filed.AutoSize = True
        Me.cb_CorpName_Filed.Enabled = False
        Me.cb_CorpName_Filed.Location = New System.Drawing.Point(199, 43)
        Me.cb_CorpName_Filed.Name = "cb_CorpName_Filed"
        Me.cb_CorpName_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_CorpName_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_CorpName_Filed.TabIndex = 6
        Me.cb_CorpName_Filed.UseVisualStyleBackColor = True
        '
        'cb_PlaceOfReg_Filed
        '
        Me.cb_PlaceOfReg_Filed.AutoSize = True
        Me.cb_PlaceOfReg_Filed.Enabled = False
        Me.cb_PlaceOfReg_Filed.Location = New System.Drawing.Point(199, 127)
        Me.cb_PlaceOfReg_Filed.Name = "cb_PlaceOfReg_Filed"
        Me.cb_PlaceOfReg_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_PlaceOfReg_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_PlaceOfReg_Filed.TabIndex = 9
        Me.cb_PlaceOfReg_Filed.UseVisualStyleBackColor = True
        '
        'cb_RegNo_Filed
        '
        Me.cb_RegNo_Filed.AutoSize = True
        Me.cb_RegNo_Filed.Enabled = False
        Me.cb_RegNo_Filed.Location = New System.Drawing.Point(199, 71)
        Me.cb_RegNo_Filed.Name = "cb_RegNo_Filed"
        Me.cb_RegNo_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_RegNo_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegNo_Filed.TabIndex = 7
        Me.cb_RegNo_Filed.UseVisualStyleBackColor = True
        '
        'cb_RegOffice_Filed
        '
        Me.cb_RegOffice_Filed.AutoSize = True
        Me.cb_RegOffice_Filed.Enabled = False
        Me.cb_RegOffice_Filed.Location = New System.Drawing.Point(199, 99)
        Me.cb_RegOffice_Filed.Name = "cb_RegOffice_Filed"
        Me.cb_RegOffice_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_RegOffice_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOffice_Filed.TabIndex = 8
        Me.cb_RegOffice_Filed.UseVisualStyleBackColor = True
        '
        'cb_GovLaw_Filed
        '
        Me.cb_GovLaw_Filed.AutoSize = True
        Me.cb_GovLaw_Filed.Enabled = False
        Me.cb_GovLaw_Filed.Location = New System.Drawing.Point(199, 183)
        Me.cb_GovLaw_Filed.Name = "cb_GovLaw_Filed"
        Me.cb_GovLaw_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_GovLaw_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_GovLaw_Filed.TabIndex = 11
        Me.cb_GovLaw_Filed.UseVisualStyleBackColor = True
        '
        'cb_LegalForm_Filed
        '
        Me.cb_LegalForm_Filed.AutoSize = True
        Me.cb_LegalForm_Filed.Enabled = False
        Me.cb_LegalForm_Filed.Location = New System.Drawing.Point(199, 155)
        Me.cb_LegalForm_Filed.Name = "cb_LegalForm_Filed"
        Me.cb_LegalForm_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_LegalForm_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_LegalForm_Filed.TabIndex = 10
        Me.cb_LegalForm_Filed.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 15)
        Me.Label18.TabIndex = 280
        Me.Label18.Text = "Unfiled Changes"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(271, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 15)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Date Last Filed"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(184, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 15)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = " Filed"
        '
        'tb_CountryOfRes_DateFiled
        '
        Me.tb_CountryOfRes_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CountryOfRes_DateFiled.Location = New System.Drawing.Point(234, 139)
        Me.tb_CountryOfRes_DateFiled.Name = "tb_CountryOfRes_DateFiled"
        Me.tb_CountryOfRes_DateFiled.ReadOnly = True
        Me.tb_CountryOfRes_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_CountryOfRes_DateFiled.TabIndex = 13
        '
        'tb_ResAddress_DateFiled
        '
        Me.tb_ResAddress_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ResAddress_DateFiled.Location = New System.Drawing.Point(234, 106)
        Me.tb_ResAddress_DateFiled.Name = "tb_ResAddress_DateFiled"
        Me.tb_ResAddress_DateFiled.ReadOnly = True
        Me.tb_ResAddress_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_ResAddress_DateFiled.TabIndex = 12
        '
        'tb_Nationality_DateFiled
        '
        Me.tb_Nationality_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Nationality_DateFiled.Location = New System.Drawing.Point(234, 73)
        Me.tb_Nationality_DateFiled.Name = "tb_Nationality_DateFiled"
        Me.tb_Nationality_DateFiled.ReadOnly = True
        Me.tb_Nationality_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_Nationality_DateFiled.TabIndex = 11
        '
        'tb_Name_DateFiled
        '
        Me.tb_Name_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Name_DateFiled.Location = New System.Drawing.Point(234, 40)
        Me.tb_Name_DateFiled.Name = "tb_Name_DateFiled"
        Me.tb_Name_DateFiled.ReadOnly = True
        Me.tb_Name_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_Name_DateFiled.TabIndex = 10
        '
        'cb_LLPMemberStat_DataChanged
        '
        Me.cb_LLPMemberStat_DataChanged.AutoSize = True
        Me.cb_LLPMemberStat_DataChanged.Location = New System.Drawing.Point(25, 174)
        Me.cb_LLPMemberStat_DataChanged.Name = "cb_LLPMemberStat_DataChanged"
        Me.cb_LLPMemberStat_DataChanged.Size = New System.Drawing.Size(119, 17)
        Me.cb_LLPMemberStat_DataChanged.TabIndex = 4
        Me.cb_LLPMemberStat_DataChanged.Text = "LLP Member Status"
        Me.cb_LLPMemberStat_DataChanged.UseVisualStyleBackColor = True
        Me.cb_LLPMemberStat_DataChanged.Visible = False
        '
        'cb_CountryOfRes_DataChanged
        '
        Me.cb_CountryOfRes_DataChanged.AutoSize = True
        Me.cb_CountryOfRes_DataChanged.Location = New System.Drawing.Point(25, 141)
        Me.cb_CountryOfRes_DataChanged.Name = "cb_CountryOfRes_DataChanged"
        Me.cb_CountryOfRes_DataChanged.Size = New System.Drawing.Size(128, 17)
        Me.cb_CountryOfRes_DataChanged.TabIndex = 3
        Me.cb_CountryOfRes_DataChanged.Text = "Country of Residence"
        Me.cb_CountryOfRes_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_ResAddress_DataChanged
        '
        Me.cb_ResAddress_DataChanged.AutoSize = True
        Me.cb_ResAddress_DataChanged.Location = New System.Drawing.Point(25, 108)
        Me.cb_ResAddress_DataChanged.Name = "cb_ResAddress_DataChanged"
        Me.cb_ResAddress_DataChanged.Size = New System.Drawing.Size(119, 17)
        Me.cb_ResAddress_DataChanged.TabIndex = 2
        Me.cb_ResAddress_DataChanged.Text = "Residential Address"
        Me.cb_ResAddress_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_Nationality_DataChanged
        '
        Me.cb_Nationality_DataChanged.AutoSize = True
        Me.cb_Nationality_DataChanged.Location = New System.Drawing.Point(25, 75)
        Me.cb_Nationality_DataChanged.Name = "cb_Nationality_DataChanged"
        Me.cb_Nationality_DataChanged.Size = New System.Drawing.Size(75, 17)
        Me.cb_Nationality_DataChanged.TabIndex = 1
        Me.cb_Nationality_DataChanged.Text = "Nationality"
        Me.cb_Nationality_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_Name_DataChanged
        '
        Me.cb_Name_DataChanged.AutoSize = True
        Me.cb_Name_DataChanged.Location = New System.Drawing.Point(25, 42)
        Me.cb_Name_DataChanged.Name = "cb_Name_DataChanged"
        Me.cb_Name_DataChanged.Size = New System.Drawing.Size(54, 17)
        Me.cb_Name_DataChanged.TabIndex = 0
        Me.cb_Name_DataChanged.Text = "Name"
        Me.cb_Name_DataChanged.UseVisualStyleBackColor = True
        '
        'cb_Name_Filed
        '
        Me.cb_Name_Filed.AutoSize = True
        Me.cb_Name_Filed.Enabled = False
        Me.cb_Name_Filed.Location = New System.Drawing.Point(194, 43)
        Me.cb_Name_Filed.Name = "cb_Name_Filed"
        Me.cb_Name_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Name_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_Name_Filed.TabIndex = 5
        Me.cb_Name_Filed.UseVisualStyleBackColor = True
        '
        'cb_ResAddress_Filed
        '
        Me.cb_ResAddress_Filed.AutoSize = True
        Me.cb_ResAddress_Filed.Enabled = False
        Me.cb_ResAddress_Filed.Location = New System.Drawing.Point(194, 109)
        Me.cb_ResAddress_Filed.Name = "cb_ResAddress_Filed"
        Me.cb_ResAddress_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_ResAddress_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_ResAddress_Filed.TabIndex = 7
        Me.cb_ResAddress_Filed.UseVisualStyleBackColor = True
        '
        'cb_Nationality_Filed
        '
        Me.cb_Nationality_Filed.AutoSize = True
        Me.cb_Nationality_Filed.Enabled = False
        Me.cb_Nationality_Filed.Location = New System.Drawing.Point(194, 76)
        Me.cb_Nationality_Filed.Name = "cb_Nationality_Filed"
        Me.cb_Nationality_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Nationality_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_Nationality_Filed.TabIndex = 6
        Me.cb_Nationality_Filed.UseVisualStyleBackColor = True
        '
        'cb_LLPMemberStat_Filed
        '
        Me.cb_LLPMemberStat_Filed.AutoSize = True
        Me.cb_LLPMemberStat_Filed.Enabled = False
        Me.cb_LLPMemberStat_Filed.Location = New System.Drawing.Point(194, 175)
        Me.cb_LLPMemberStat_Filed.Name = "cb_LLPMemberStat_Filed"
        Me.cb_LLPMemberStat_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_LLPMemberStat_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_LLPMemberStat_Filed.TabIndex = 9
        Me.cb_LLPMemberStat_Filed.UseVisualStyleBackColor = True
        Me.cb_LLPMemberStat_Filed.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(175, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = " Filed"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(258, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Date Last Filed"
        '
        'cb_CountryOfRes_Filed
        '
        Me.cb_CountryOfRes_Filed.AutoSize = True
        Me.cb_CountryOfRes_Filed.Enabled = False
        Me.cb_CountryOfRes_Filed.Location = New System.Drawing.Point(194, 142)
        Me.cb_CountryOfRes_Filed.Name = "cb_CountryOfRes_Filed"
        Me.cb_CountryOfRes_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_CountryOfRes_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_CountryOfRes_Filed.TabIndex = 8
        Me.cb_CountryOfRes_Filed.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 15)
        Me.Label2.TabIndex = 263
        Me.Label2.Text = "Unfiled Changes"
        '
        'tp_CHPSC
        '
        Me.tp_CHPSC.Controls.Add(Me.pnlPSCChanges)
        Me.tp_CHPSC.Controls.Add(Me.PnlCorpChangesPSC)
        Me.tp_CHPSC.Controls.Add(Me.pnlIndChangesPSC)
        Me.tp_CHPSC.Key = "tp_CHPSC"
        Me.tp_CHPSC.Location = New System.Drawing.Point(1, 21)
        Me.tp_CHPSC.Name = "tp_CHPSC"
        Me.tp_CHPSC.Size = New System.Drawing.Size(970, 404)
        Me.tp_CHPSC.TabStop = True
        Me.tp_CHPSC.Text = "PSC"
        '
        'pnlPSCChanges
        '
        Me.pnlPSCChanges.BackColor = System.Drawing.Color.Transparent
        Me.pnlPSCChanges.Controls.Add(Me.tb_PSCEvent_datefiled)
        Me.pnlPSCChanges.Controls.Add(Me.cb_PSCEvent_Filed)
        Me.pnlPSCChanges.Controls.Add(Me.cb_PSCEvent_DataChanged)
        Me.pnlPSCChanges.Controls.Add(Me.tb_Resigned_DateFiledPSC)
        Me.pnlPSCChanges.Controls.Add(Me.tb_Appointed_DateFiledPSC)
        Me.pnlPSCChanges.Controls.Add(Me.tb_Nature_DateFiled)
        Me.pnlPSCChanges.Controls.Add(Me.tb_ServiceAddress_DateFiledPSC)
        Me.pnlPSCChanges.Controls.Add(Me.Label62)
        Me.pnlPSCChanges.Controls.Add(Me.Label70)
        Me.pnlPSCChanges.Controls.Add(Me.cb_Nature_DataChanged)
        Me.pnlPSCChanges.Controls.Add(Me.Label71)
        Me.pnlPSCChanges.Controls.Add(Me.cb_ServiceAddress_DataChangedPSC)
        Me.pnlPSCChanges.Controls.Add(Me.cb_ServiceAddress_FiledPSC)
        Me.pnlPSCChanges.Controls.Add(Me.cb_Nature_Filed)
        Me.pnlPSCChanges.Controls.Add(Me.cb_Appointed_DataChangedPSC)
        Me.pnlPSCChanges.Controls.Add(Me.cb_Resigned_DataChangedPSC)
        Me.pnlPSCChanges.Controls.Add(Me.cb_Resigned_FiledPSC)
        Me.pnlPSCChanges.Controls.Add(Me.cb_Appointed_FiledPSC)
        Me.pnlPSCChanges.Location = New System.Drawing.Point(525, 29)
        Me.pnlPSCChanges.Name = "pnlPSCChanges"
        Me.pnlPSCChanges.Size = New System.Drawing.Size(391, 259)
        Me.pnlPSCChanges.TabIndex = 4
        '
        'tb_PSCEvent_datefiled
        '
        Me.tb_PSCEvent_datefiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PSCEvent_datefiled.Location = New System.Drawing.Point(210, 177)
        Me.tb_PSCEvent_datefiled.Name = "tb_PSCEvent_datefiled"
        Me.tb_PSCEvent_datefiled.ReadOnly = True
        Me.tb_PSCEvent_datefiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_PSCEvent_datefiled.TabIndex = 310
        '
        'cb_PSCEvent_Filed
        '
        Me.cb_PSCEvent_Filed.AutoSize = True
        Me.cb_PSCEvent_Filed.Enabled = False
        Me.cb_PSCEvent_Filed.Location = New System.Drawing.Point(174, 183)
        Me.cb_PSCEvent_Filed.Name = "cb_PSCEvent_Filed"
        Me.cb_PSCEvent_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_PSCEvent_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_PSCEvent_Filed.TabIndex = 309
        Me.cb_PSCEvent_Filed.UseVisualStyleBackColor = True
        '
        'cb_PSCEvent_DataChanged
        '
        Me.cb_PSCEvent_DataChanged.AutoSize = True
        Me.cb_PSCEvent_DataChanged.BackColor = System.Drawing.Color.Transparent
        Me.cb_PSCEvent_DataChanged.Location = New System.Drawing.Point(22, 180)
        Me.cb_PSCEvent_DataChanged.Name = "cb_PSCEvent_DataChanged"
        Me.cb_PSCEvent_DataChanged.Size = New System.Drawing.Size(78, 17)
        Me.cb_PSCEvent_DataChanged.TabIndex = 308
        Me.cb_PSCEvent_DataChanged.Text = "PSC Event"
        Me.cb_PSCEvent_DataChanged.UseVisualStyleBackColor = False
        '
        'tb_Resigned_DateFiledPSC
        '
        Me.tb_Resigned_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Resigned_DateFiledPSC.Location = New System.Drawing.Point(210, 73)
        Me.tb_Resigned_DateFiledPSC.Name = "tb_Resigned_DateFiledPSC"
        Me.tb_Resigned_DateFiledPSC.ReadOnly = True
        Me.tb_Resigned_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_Resigned_DateFiledPSC.TabIndex = 11
        '
        'tb_Appointed_DateFiledPSC
        '
        Me.tb_Appointed_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Appointed_DateFiledPSC.Location = New System.Drawing.Point(210, 40)
        Me.tb_Appointed_DateFiledPSC.Name = "tb_Appointed_DateFiledPSC"
        Me.tb_Appointed_DateFiledPSC.ReadOnly = True
        Me.tb_Appointed_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_Appointed_DateFiledPSC.TabIndex = 10
        '
        'tb_Nature_DateFiled
        '
        Me.tb_Nature_DateFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Nature_DateFiled.Location = New System.Drawing.Point(210, 139)
        Me.tb_Nature_DateFiled.Name = "tb_Nature_DateFiled"
        Me.tb_Nature_DateFiled.ReadOnly = True
        Me.tb_Nature_DateFiled.Size = New System.Drawing.Size(162, 20)
        Me.tb_Nature_DateFiled.TabIndex = 13
        '
        'tb_ServiceAddress_DateFiledPSC
        '
        Me.tb_ServiceAddress_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ServiceAddress_DateFiledPSC.Location = New System.Drawing.Point(210, 106)
        Me.tb_ServiceAddress_DateFiledPSC.Name = "tb_ServiceAddress_DateFiledPSC"
        Me.tb_ServiceAddress_DateFiledPSC.ReadOnly = True
        Me.tb_ServiceAddress_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_ServiceAddress_DateFiledPSC.TabIndex = 12
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(12, 13)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(113, 15)
        Me.Label62.TabIndex = 307
        Me.Label62.Text = "Unfiled Changes"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(157, 13)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(43, 15)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = " Filed"
        '
        'cb_Nature_DataChanged
        '
        Me.cb_Nature_DataChanged.AutoSize = True
        Me.cb_Nature_DataChanged.BackColor = System.Drawing.Color.Transparent
        Me.cb_Nature_DataChanged.Location = New System.Drawing.Point(22, 141)
        Me.cb_Nature_DataChanged.Name = "cb_Nature_DataChanged"
        Me.cb_Nature_DataChanged.Size = New System.Drawing.Size(105, 17)
        Me.cb_Nature_DataChanged.TabIndex = 3
        Me.cb_Nature_DataChanged.Text = "Nature of control"
        Me.cb_Nature_DataChanged.UseVisualStyleBackColor = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(239, 13)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(104, 15)
        Me.Label71.TabIndex = 1
        Me.Label71.Text = "Date Last Filed"
        '
        'cb_ServiceAddress_DataChangedPSC
        '
        Me.cb_ServiceAddress_DataChangedPSC.AutoSize = True
        Me.cb_ServiceAddress_DataChangedPSC.BackColor = System.Drawing.Color.Transparent
        Me.cb_ServiceAddress_DataChangedPSC.Location = New System.Drawing.Point(22, 108)
        Me.cb_ServiceAddress_DataChangedPSC.Name = "cb_ServiceAddress_DataChangedPSC"
        Me.cb_ServiceAddress_DataChangedPSC.Size = New System.Drawing.Size(102, 17)
        Me.cb_ServiceAddress_DataChangedPSC.TabIndex = 2
        Me.cb_ServiceAddress_DataChangedPSC.Text = "Service address"
        Me.cb_ServiceAddress_DataChangedPSC.UseVisualStyleBackColor = False
        '
        'cb_ServiceAddress_FiledPSC
        '
        Me.cb_ServiceAddress_FiledPSC.AutoSize = True
        Me.cb_ServiceAddress_FiledPSC.Enabled = False
        Me.cb_ServiceAddress_FiledPSC.Location = New System.Drawing.Point(174, 109)
        Me.cb_ServiceAddress_FiledPSC.Name = "cb_ServiceAddress_FiledPSC"
        Me.cb_ServiceAddress_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_ServiceAddress_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_ServiceAddress_FiledPSC.TabIndex = 7
        Me.cb_ServiceAddress_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_Nature_Filed
        '
        Me.cb_Nature_Filed.AutoSize = True
        Me.cb_Nature_Filed.Enabled = False
        Me.cb_Nature_Filed.Location = New System.Drawing.Point(174, 142)
        Me.cb_Nature_Filed.Name = "cb_Nature_Filed"
        Me.cb_Nature_Filed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Nature_Filed.Size = New System.Drawing.Size(15, 14)
        Me.cb_Nature_Filed.TabIndex = 8
        Me.cb_Nature_Filed.UseVisualStyleBackColor = True
        '
        'cb_Appointed_DataChangedPSC
        '
        Me.cb_Appointed_DataChangedPSC.AutoSize = True
        Me.cb_Appointed_DataChangedPSC.BackColor = System.Drawing.Color.Transparent
        Me.cb_Appointed_DataChangedPSC.Location = New System.Drawing.Point(22, 42)
        Me.cb_Appointed_DataChangedPSC.Name = "cb_Appointed_DataChangedPSC"
        Me.cb_Appointed_DataChangedPSC.Size = New System.Drawing.Size(79, 17)
        Me.cb_Appointed_DataChangedPSC.TabIndex = 0
        Me.cb_Appointed_DataChangedPSC.Text = "Notification"
        Me.cb_Appointed_DataChangedPSC.UseVisualStyleBackColor = False
        '
        'cb_Resigned_DataChangedPSC
        '
        Me.cb_Resigned_DataChangedPSC.AutoSize = True
        Me.cb_Resigned_DataChangedPSC.BackColor = System.Drawing.Color.Transparent
        Me.cb_Resigned_DataChangedPSC.Location = New System.Drawing.Point(22, 75)
        Me.cb_Resigned_DataChangedPSC.Name = "cb_Resigned_DataChangedPSC"
        Me.cb_Resigned_DataChangedPSC.Size = New System.Drawing.Size(72, 17)
        Me.cb_Resigned_DataChangedPSC.TabIndex = 1
        Me.cb_Resigned_DataChangedPSC.Text = "Cessation"
        Me.cb_Resigned_DataChangedPSC.UseVisualStyleBackColor = False
        '
        'cb_Resigned_FiledPSC
        '
        Me.cb_Resigned_FiledPSC.AutoSize = True
        Me.cb_Resigned_FiledPSC.Enabled = False
        Me.cb_Resigned_FiledPSC.Location = New System.Drawing.Point(174, 76)
        Me.cb_Resigned_FiledPSC.Name = "cb_Resigned_FiledPSC"
        Me.cb_Resigned_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Resigned_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_Resigned_FiledPSC.TabIndex = 6
        Me.cb_Resigned_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_Appointed_FiledPSC
        '
        Me.cb_Appointed_FiledPSC.AutoSize = True
        Me.cb_Appointed_FiledPSC.Enabled = False
        Me.cb_Appointed_FiledPSC.Location = New System.Drawing.Point(174, 43)
        Me.cb_Appointed_FiledPSC.Name = "cb_Appointed_FiledPSC"
        Me.cb_Appointed_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Appointed_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_Appointed_FiledPSC.TabIndex = 5
        Me.cb_Appointed_FiledPSC.UseVisualStyleBackColor = True
        '
        'PnlCorpChangesPSC
        '
        Me.PnlCorpChangesPSC.BackColor = System.Drawing.Color.Transparent
        Me.PnlCorpChangesPSC.Controls.Add(Me.tb_GovLaw_DateFiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.tb_LegalForm_DateFiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.tb_PlaceOfReg_DateFiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.tb_RegOffice_DateFiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.tb_RegNo_DateFiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.tb_CorpName_DateFiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_GovLaw_DataChangedPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_LegalForm_DataChangedPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_PlaceOfReg_DataChangedPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_RegOffice_DataChangedPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_RegNo_DataChangedPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_CorpName_DataChangedPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_CorpName_FiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_PlaceOfReg_FiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_RegNo_FiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_RegOffice_FiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_GovLaw_FiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.cb_LegalForm_FiledPSC)
        Me.PnlCorpChangesPSC.Controls.Add(Me.Label72)
        Me.PnlCorpChangesPSC.Controls.Add(Me.Label73)
        Me.PnlCorpChangesPSC.Controls.Add(Me.Label74)
        Me.PnlCorpChangesPSC.Location = New System.Drawing.Point(50, 29)
        Me.PnlCorpChangesPSC.Name = "PnlCorpChangesPSC"
        Me.PnlCorpChangesPSC.Size = New System.Drawing.Size(424, 259)
        Me.PnlCorpChangesPSC.TabIndex = 2
        '
        'tb_GovLaw_DateFiledPSC
        '
        Me.tb_GovLaw_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_GovLaw_DateFiledPSC.Location = New System.Drawing.Point(237, 180)
        Me.tb_GovLaw_DateFiledPSC.Name = "tb_GovLaw_DateFiledPSC"
        Me.tb_GovLaw_DateFiledPSC.ReadOnly = True
        Me.tb_GovLaw_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_GovLaw_DateFiledPSC.TabIndex = 17
        '
        'tb_LegalForm_DateFiledPSC
        '
        Me.tb_LegalForm_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LegalForm_DateFiledPSC.Location = New System.Drawing.Point(237, 152)
        Me.tb_LegalForm_DateFiledPSC.Name = "tb_LegalForm_DateFiledPSC"
        Me.tb_LegalForm_DateFiledPSC.ReadOnly = True
        Me.tb_LegalForm_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_LegalForm_DateFiledPSC.TabIndex = 16
        '
        'tb_PlaceOfReg_DateFiledPSC
        '
        Me.tb_PlaceOfReg_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PlaceOfReg_DateFiledPSC.Location = New System.Drawing.Point(237, 124)
        Me.tb_PlaceOfReg_DateFiledPSC.Name = "tb_PlaceOfReg_DateFiledPSC"
        Me.tb_PlaceOfReg_DateFiledPSC.ReadOnly = True
        Me.tb_PlaceOfReg_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_PlaceOfReg_DateFiledPSC.TabIndex = 15
        '
        'tb_RegOffice_DateFiledPSC
        '
        Me.tb_RegOffice_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOffice_DateFiledPSC.Location = New System.Drawing.Point(237, 96)
        Me.tb_RegOffice_DateFiledPSC.Name = "tb_RegOffice_DateFiledPSC"
        Me.tb_RegOffice_DateFiledPSC.ReadOnly = True
        Me.tb_RegOffice_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_RegOffice_DateFiledPSC.TabIndex = 14
        '
        'tb_RegNo_DateFiledPSC
        '
        Me.tb_RegNo_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegNo_DateFiledPSC.Location = New System.Drawing.Point(237, 68)
        Me.tb_RegNo_DateFiledPSC.Name = "tb_RegNo_DateFiledPSC"
        Me.tb_RegNo_DateFiledPSC.ReadOnly = True
        Me.tb_RegNo_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_RegNo_DateFiledPSC.TabIndex = 13
        '
        'tb_CorpName_DateFiledPSC
        '
        Me.tb_CorpName_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CorpName_DateFiledPSC.Location = New System.Drawing.Point(237, 40)
        Me.tb_CorpName_DateFiledPSC.Name = "tb_CorpName_DateFiledPSC"
        Me.tb_CorpName_DateFiledPSC.ReadOnly = True
        Me.tb_CorpName_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_CorpName_DateFiledPSC.TabIndex = 12
        '
        'cb_GovLaw_DataChangedPSC
        '
        Me.cb_GovLaw_DataChangedPSC.AutoSize = True
        Me.cb_GovLaw_DataChangedPSC.Location = New System.Drawing.Point(13, 182)
        Me.cb_GovLaw_DataChangedPSC.Name = "cb_GovLaw_DataChangedPSC"
        Me.cb_GovLaw_DataChangedPSC.Size = New System.Drawing.Size(145, 17)
        Me.cb_GovLaw_DataChangedPSC.TabIndex = 5
        Me.cb_GovLaw_DataChangedPSC.Text = "Governing law (non EEA)"
        Me.cb_GovLaw_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_LegalForm_DataChangedPSC
        '
        Me.cb_LegalForm_DataChangedPSC.AutoSize = True
        Me.cb_LegalForm_DataChangedPSC.Location = New System.Drawing.Point(13, 154)
        Me.cb_LegalForm_DataChangedPSC.Name = "cb_LegalForm_DataChangedPSC"
        Me.cb_LegalForm_DataChangedPSC.Size = New System.Drawing.Size(126, 17)
        Me.cb_LegalForm_DataChangedPSC.TabIndex = 4
        Me.cb_LegalForm_DataChangedPSC.Text = "Legal form (non EEA)"
        Me.cb_LegalForm_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_PlaceOfReg_DataChangedPSC
        '
        Me.cb_PlaceOfReg_DataChangedPSC.AutoSize = True
        Me.cb_PlaceOfReg_DataChangedPSC.Location = New System.Drawing.Point(13, 126)
        Me.cb_PlaceOfReg_DataChangedPSC.Name = "cb_PlaceOfReg_DataChangedPSC"
        Me.cb_PlaceOfReg_DataChangedPSC.Size = New System.Drawing.Size(119, 17)
        Me.cb_PlaceOfReg_DataChangedPSC.TabIndex = 3
        Me.cb_PlaceOfReg_DataChangedPSC.Text = "Place of registration"
        Me.cb_PlaceOfReg_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_RegOffice_DataChangedPSC
        '
        Me.cb_RegOffice_DataChangedPSC.AutoSize = True
        Me.cb_RegOffice_DataChangedPSC.Location = New System.Drawing.Point(13, 98)
        Me.cb_RegOffice_DataChangedPSC.Name = "cb_RegOffice_DataChangedPSC"
        Me.cb_RegOffice_DataChangedPSC.Size = New System.Drawing.Size(106, 17)
        Me.cb_RegOffice_DataChangedPSC.TabIndex = 2
        Me.cb_RegOffice_DataChangedPSC.Text = ServiceSameAsReg
        Me.cb_RegOffice_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_RegNo_DataChangedPSC
        '
        Me.cb_RegNo_DataChangedPSC.AutoSize = True
        Me.cb_RegNo_DataChangedPSC.Location = New System.Drawing.Point(13, 70)
        Me.cb_RegNo_DataChangedPSC.Name = "cb_RegNo_DataChangedPSC"
        Me.cb_RegNo_DataChangedPSC.Size = New System.Drawing.Size(120, 17)
        Me.cb_RegNo_DataChangedPSC.TabIndex = 1
        Me.cb_RegNo_DataChangedPSC.Text = "Registration number"
        Me.cb_RegNo_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_CorpName_DataChangedPSC
        '
        Me.cb_CorpName_DataChangedPSC.AutoSize = True
        Me.cb_CorpName_DataChangedPSC.Location = New System.Drawing.Point(13, 42)
        Me.cb_CorpName_DataChangedPSC.Name = "cb_CorpName_DataChangedPSC"
        Me.cb_CorpName_DataChangedPSC.Size = New System.Drawing.Size(99, 17)
        Me.cb_CorpName_DataChangedPSC.TabIndex = 0
        Me.cb_CorpName_DataChangedPSC.Text = "Company name"
        Me.cb_CorpName_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_CorpName_FiledPSC
        '
        Me.cb_CorpName_FiledPSC.AutoSize = True
        Me.cb_CorpName_FiledPSC.Enabled = False
        Me.cb_CorpName_FiledPSC.Location = New System.Drawing.Point(199, 43)
        Me.cb_CorpName_FiledPSC.Name = "cb_CorpName_FiledPSC"
        Me.cb_CorpName_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_CorpName_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_CorpName_FiledPSC.TabIndex = 6
        Me.cb_CorpName_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_PlaceOfReg_FiledPSC
        '
        Me.cb_PlaceOfReg_FiledPSC.AutoSize = True
        Me.cb_PlaceOfReg_FiledPSC.Enabled = False
        Me.cb_PlaceOfReg_FiledPSC.Location = New System.Drawing.Point(199, 127)
        Me.cb_PlaceOfReg_FiledPSC.Name = "cb_PlaceOfReg_FiledPSC"
        Me.cb_PlaceOfReg_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_PlaceOfReg_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_PlaceOfReg_FiledPSC.TabIndex = 9
        Me.cb_PlaceOfReg_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_RegNo_FiledPSC
        '
        Me.cb_RegNo_FiledPSC.AutoSize = True
        Me.cb_RegNo_FiledPSC.Enabled = False
        Me.cb_RegNo_FiledPSC.Location = New System.Drawing.Point(199, 71)
        Me.cb_RegNo_FiledPSC.Name = "cb_RegNo_FiledPSC"
        Me.cb_RegNo_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_RegNo_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegNo_FiledPSC.TabIndex = 7
        Me.cb_RegNo_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_RegOffice_FiledPSC
        '
        Me.cb_RegOffice_FiledPSC.AutoSize = True
        Me.cb_RegOffice_FiledPSC.Enabled = False
        Me.cb_RegOffice_FiledPSC.Location = New System.Drawing.Point(199, 99)
        Me.cb_RegOffice_FiledPSC.Name = "cb_RegOffice_FiledPSC"
        Me.cb_RegOffice_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_RegOffice_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_RegOffice_FiledPSC.TabIndex = 8
        Me.cb_RegOffice_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_GovLaw_FiledPSC
        '
        Me.cb_GovLaw_FiledPSC.AutoSize = True
        Me.cb_GovLaw_FiledPSC.Enabled = False
        Me.cb_GovLaw_FiledPSC.Location = New System.Drawing.Point(199, 183)
        Me.cb_GovLaw_FiledPSC.Name = "cb_GovLaw_FiledPSC"
        Me.cb_GovLaw_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_GovLaw_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_GovLaw_FiledPSC.TabIndex = 11
        Me.cb_GovLaw_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_LegalForm_FiledPSC
        '
        Me.cb_LegalForm_FiledPSC.AutoSize = True
        Me.cb_LegalForm_FiledPSC.Enabled = False
        Me.cb_LegalForm_FiledPSC.Location = New System.Drawing.Point(199, 155)
        Me.cb_LegalForm_FiledPSC.Name = "cb_LegalForm_FiledPSC"
        Me.cb_LegalForm_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_LegalForm_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_LegalForm_FiledPSC.TabIndex = 10
        Me.cb_LegalForm_FiledPSC.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(7, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(113, 15)
        Me.Label72.TabIndex = 280
        Me.Label72.Text = "Unfiled Changes"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(271, 12)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(104, 15)
        Me.Label73.TabIndex = 13
        Me.Label73.Text = "Date Last Filed"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(184, 12)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(43, 15)
        Me.Label74.TabIndex = 12
        Me.Label74.Text = " Filed"
        '
        'pnlIndChangesPSC
        '
        Me.pnlIndChangesPSC.BackColor = System.Drawing.Color.Transparent
        Me.pnlIndChangesPSC.Controls.Add(Me.tb_CountryOfRes_DateFiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.tb_ResAddress_DateFiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.tb_Nationality_DateFiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.tb_Name_DateFiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_CountryOfRes_DataChangedPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_ResAddress_DataChangedPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_Nationality_DataChangedPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_Name_DataChangedPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_Name_FiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_ResAddress_FiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_Nationality_FiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.Label31)
        Me.pnlIndChangesPSC.Controls.Add(Me.Label39)
        Me.pnlIndChangesPSC.Controls.Add(Me.cb_CountryOfRes_FiledPSC)
        Me.pnlIndChangesPSC.Controls.Add(Me.Label61)
        Me.pnlIndChangesPSC.Location = New System.Drawing.Point(50, 29)
        Me.pnlIndChangesPSC.Name = "pnlIndChangesPSC"
        Me.pnlIndChangesPSC.Size = New System.Drawing.Size(399, 207)
        Me.pnlIndChangesPSC.TabIndex = 3
        '
        'tb_CountryOfRes_DateFiledPSC
        '
        Me.tb_CountryOfRes_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CountryOfRes_DateFiledPSC.Location = New System.Drawing.Point(234, 139)
        Me.tb_CountryOfRes_DateFiledPSC.Name = "tb_CountryOfRes_DateFiledPSC"
        Me.tb_CountryOfRes_DateFiledPSC.ReadOnly = True
        Me.tb_CountryOfRes_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_CountryOfRes_DateFiledPSC.TabIndex = 13
        '
        'tb_ResAddress_DateFiledPSC
        '
        Me.tb_ResAddress_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ResAddress_DateFiledPSC.Location = New System.Drawing.Point(234, 106)
        Me.tb_ResAddress_DateFiledPSC.Name = "tb_ResAddress_DateFiledPSC"
        Me.tb_ResAddress_DateFiledPSC.ReadOnly = True
        Me.tb_ResAddress_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_ResAddress_DateFiledPSC.TabIndex = 12
        '
        'tb_Nationality_DateFiledPSC
        '
        Me.tb_Nationality_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Nationality_DateFiledPSC.Location = New System.Drawing.Point(234, 73)
        Me.tb_Nationality_DateFiledPSC.Name = "tb_Nationality_DateFiledPSC"
        Me.tb_Nationality_DateFiledPSC.ReadOnly = True
        Me.tb_Nationality_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_Nationality_DateFiledPSC.TabIndex = 11
        '
        'tb_Name_DateFiledPSC
        '
        Me.tb_Name_DateFiledPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Name_DateFiledPSC.Location = New System.Drawing.Point(234, 40)
        Me.tb_Name_DateFiledPSC.Name = "tb_Name_DateFiledPSC"
        Me.tb_Name_DateFiledPSC.ReadOnly = True
        Me.tb_Name_DateFiledPSC.Size = New System.Drawing.Size(162, 20)
        Me.tb_Name_DateFiledPSC.TabIndex = 10
        '
        'cb_CountryOfRes_DataChangedPSC
        '
        Me.cb_CountryOfRes_DataChangedPSC.AutoSize = True
        Me.cb_CountryOfRes_DataChangedPSC.Location = New System.Drawing.Point(25, 141)
        Me.cb_CountryOfRes_DataChangedPSC.Name = "cb_CountryOfRes_DataChangedPSC"
        Me.cb_CountryOfRes_DataChangedPSC.Size = New System.Drawing.Size(128, 17)
        Me.cb_CountryOfRes_DataChangedPSC.TabIndex = 3
        Me.cb_CountryOfRes_DataChangedPSC.Text = "Country of Residence"
        Me.cb_CountryOfRes_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_ResAddress_DataChangedPSC
        '
        Me.cb_ResAddress_DataChangedPSC.AutoSize = True
        Me.cb_ResAddress_DataChangedPSC.Location = New System.Drawing.Point(25, 108)
        Me.cb_ResAddress_DataChangedPSC.Name = "cb_ResAddress_DataChangedPSC"
        Me.cb_ResAddress_DataChangedPSC.Size = New System.Drawing.Size(119, 17)
        Me.cb_ResAddress_DataChangedPSC.TabIndex = 2
        Me.cb_ResAddress_DataChangedPSC.Text = "Residential Address"
        Me.cb_ResAddress_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_Nationality_DataChangedPSC
        '
        Me.cb_Nationality_DataChangedPSC.AutoSize = True
        Me.cb_Nationality_DataChangedPSC.Location = New System.Drawing.Point(25, 75)
        Me.cb_Nationality_DataChangedPSC.Name = "cb_Nationality_DataChangedPSC"
        Me.cb_Nationality_DataChangedPSC.Size = New System.Drawing.Size(75, 17)
        Me.cb_Nationality_DataChangedPSC.TabIndex = 1
        Me.cb_Nationality_DataChangedPSC.Text = "Nationality"
        Me.cb_Nationality_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_Name_DataChangedPSC
        '
        Me.cb_Name_DataChangedPSC.AutoSize = True
        Me.cb_Name_DataChangedPSC.Location = New System.Drawing.Point(25, 42)
        Me.cb_Name_DataChangedPSC.Name = "cb_Name_DataChangedPSC"
        Me.cb_Name_DataChangedPSC.Size = New System.Drawing.Size(54, 17)
        Me.cb_Name_DataChangedPSC.TabIndex = 0
        Me.cb_Name_DataChangedPSC.Text = "Name"
        Me.cb_Name_DataChangedPSC.UseVisualStyleBackColor = True
        '
        'cb_Name_FiledPSC
        '
        Me.cb_Name_FiledPSC.AutoSize = True
        Me.cb_Name_FiledPSC.Enabled = False
        Me.cb_Name_FiledPSC.Location = New System.Drawing.Point(194, 43)
        Me.cb_Name_FiledPSC.Name = "cb_Name_FiledPSC"
        Me.cb_Name_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Name_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_Name_FiledPSC.TabIndex = 5
        Me.cb_Name_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_ResAddress_FiledPSC
        '
        Me.cb_ResAddress_FiledPSC.AutoSize = True
        Me.cb_ResAddress_FiledPSC.Enabled = False
        Me.cb_ResAddress_FiledPSC.Location = New System.Drawing.Point(194, 109)
        Me.cb_ResAddress_FiledPSC.Name = "cb_ResAddress_FiledPSC"
        Me.cb_ResAddress_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_ResAddress_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_ResAddress_FiledPSC.TabIndex = 7
        Me.cb_ResAddress_FiledPSC.UseVisualStyleBackColor = True
        '
        'cb_Nationality_FiledPSC
        '
        Me.cb_Nationality_FiledPSC.AutoSize = True
        Me.cb_Nationality_FiledPSC.Enabled = False
        Me.cb_Nationality_FiledPSC.Location = New System.Drawing.Point(194, 76)
        Me.cb_Nationality_FiledPSC.Name = "cb_Nationality_FiledPSC"
        Me.cb_Nationality_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_Nationality_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_Nationality_FiledPSC.TabIndex = 6
        Me.cb_Nationality_FiledPSC.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(175, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(43, 15)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = " Filed"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(258, 13)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(104, 15)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Date Last Filed"
        '
        'cb_CountryOfRes_FiledPSC
        '
        Me.cb_CountryOfRes_FiledPSC.AutoSize = True
        Me.cb_CountryOfRes_FiledPSC.Enabled = False
        Me.cb_CountryOfRes_FiledPSC.Location = New System.Drawing.Point(194, 142)
        Me.cb_CountryOfRes_FiledPSC.Name = "cb_CountryOfRes_FiledPSC"
        Me.cb_CountryOfRes_FiledPSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_CountryOfRes_FiledPSC.Size = New System.Drawing.Size(15, 14)
        Me.cb_CountryOfRes_FiledPSC.TabIndex = 8
        Me.cb_CountryOfRes_FiledPSC.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(15, 13)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(113, 15)
        Me.Label61.TabIndex = 263
        Me.Label61.Text = "Unfiled Changes"
        '
        'UiServices
        '
        Me.UiServices.Controls.Add(Me.grd_JobsAndServices)
        Me.UiServices.Controls.Add(Me.lblServicesWarn)
        Me.UiServices.Key = "UiServices"
        Me.UiServices.Location = New System.Drawing.Point(1, 33)
        Me.UiServices.Name = "UiServices"
        Me.UiServices.Size = New System.Drawing.Size(984, 438)
        Me.UiServices.TabStop = True
        Me.UiServices.Text = "Jobs"
        '
        'grd_JobsAndServices
        '
        Me.grd_JobsAndServices.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_JobsAndServices.ColumnAutoResize = True
        grd_JobsAndServices_DesignTimeLayout.LayoutString = resources.GetString("grd_JobsAndServices_DesignTimeLayout.LayoutString")
        Me.grd_JobsAndServices.DesignTimeLayout = grd_JobsAndServices_DesignTimeLayout
        Me.grd_JobsAndServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_JobsAndServices.GroupByBoxVisible = False
        Me.grd_JobsAndServices.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grd_JobsAndServices.Hierarchical = True
        Me.grd_JobsAndServices.ImageList = Me.ImageList1
        Me.grd_JobsAndServices.KeepRowSettings = True
        Me.grd_JobsAndServices.Location = New System.Drawing.Point(0, 42)
        Me.grd_JobsAndServices.Name = "grd_JobsAndServices"
        Me.grd_JobsAndServices.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grd_JobsAndServices.Size = New System.Drawing.Size(984, 396)
        Me.grd_JobsAndServices.TabIndex = 6
        '
        'lblServicesWarn
        '
        Me.lblServicesWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblServicesWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblServicesWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblServicesWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblServicesWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblServicesWarn.Name = "lblServicesWarn"
        Me.lblServicesWarn.Size = New System.Drawing.Size(984, 42)
        Me.lblServicesWarn.TabIndex = 5
        Me.lblServicesWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblServicesWarn.Visible = False
        '
        'UiComms
        '
        Me.UiComms.Controls.Add(Me.grd_Comms)
        Me.UiComms.Controls.Add(Me.lblCommunicationsWarn)
        Me.UiComms.Key = "UiComms"
        Me.UiComms.Location = New System.Drawing.Point(1, 33)
        Me.UiComms.Name = "UiComms"
        Me.UiComms.Size = New System.Drawing.Size(606, 434)
        Me.UiComms.TabStop = True
        Me.UiComms.TabVisible = False
        Me.UiComms.Text = "Communications"
        '
        'grd_Comms
        '
        Me.grd_Comms.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.grd_Comms.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_Comms.ColumnAutoResize = True
        grd_Comms_DesignTimeLayout.LayoutString = resources.GetString("grd_Comms_DesignTimeLayout.LayoutString")
        Me.grd_Comms.DesignTimeLayout = grd_Comms_DesignTimeLayout
        Me.grd_Comms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Comms.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grd_Comms.ImageList = Me.ImageList1
        Me.grd_Comms.Location = New System.Drawing.Point(0, 42)
        Me.grd_Comms.Name = "grd_Comms"
        Me.grd_Comms.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grd_Comms.Size = New System.Drawing.Size(606, 392)
        Me.grd_Comms.TabIndex = 7
        '
        'lblCommunicationsWarn
        '
        Me.lblCommunicationsWarn.BackColor = System.Drawing.Color.MistyRose
        Me.lblCommunicationsWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCommunicationsWarn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCommunicationsWarn.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCommunicationsWarn.Location = New System.Drawing.Point(0, 0)
        Me.lblCommunicationsWarn.Name = "lblCommunicationsWarn"
        Me.lblCommunicationsWarn.Size = New System.Drawing.Size(606, 42)
        Me.lblCommunicationsWarn.TabIndex = 6
    End Sub

End Class
