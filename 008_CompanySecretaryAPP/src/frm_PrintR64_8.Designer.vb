<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PrintR64_8
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tb_ContactName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tb_BusinessName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tb_AgentName = New System.Windows.Forms.TextBox()
        Me.tb_RegOfficePostCode = New System.Windows.Forms.TextBox()
        Me.tb_RegOfficeAddress4 = New System.Windows.Forms.TextBox()
        Me.tb_RegOfficeAddress3 = New System.Windows.Forms.TextBox()
        Me.tb_RegOfficeAddress2 = New System.Windows.Forms.TextBox()
        Me.tb_RegOfficeAddress1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tb_RegOfficeTel = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tb_AgentPostcode = New System.Windows.Forms.TextBox()
        Me.tb_AgentAddress4 = New System.Windows.Forms.TextBox()
        Me.tb_AgentAddress3 = New System.Windows.Forms.TextBox()
        Me.tb_AgentAddress2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tb_AgentTel = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tb_AgentAddress1 = New System.Windows.Forms.TextBox()
        Me.tb_ClientID = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnl_TaxCredits = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tb_NINO2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chk_TaxCredits = New System.Windows.Forms.CheckBox()
        Me.tb_JointNINo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tb_JointName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnl_VAT = New System.Windows.Forms.Panel()
        Me.chk_VAT = New System.Windows.Forms.CheckBox()
        Me.tb_VATNo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chk_VATNotRegistered = New System.Windows.Forms.CheckBox()
        Me.pnl_PAYE = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tb_PAYECode = New System.Windows.Forms.TextBox()
        Me.chk_PAYE = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tb_PAYERef = New System.Windows.Forms.TextBox()
        Me.pnl_CorporationTax = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tb_CTCode = New System.Windows.Forms.TextBox()
        Me.chk_CorporationTax = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tb_CompanyRegNo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tb_CompanyUTR = New System.Windows.Forms.TextBox()
        Me.pnl_SelfAssessment = New System.Windows.Forms.Panel()
        Me.chk_TaxAffairs = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tb_SACode = New System.Windows.Forms.TextBox()
        Me.tb_NINo = New System.Windows.Forms.TextBox()
        Me.lbl_NINo = New System.Windows.Forms.Label()
        Me.tb_UTR = New System.Windows.Forms.TextBox()
        Me.lbl_UTR = New System.Windows.Forms.Label()
        Me.chk_SelfEmployed = New System.Windows.Forms.CheckBox()
        Me.chk_UTRNotissued = New System.Windows.Forms.CheckBox()
        Me.chk_SelfAssessment = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_AddressType = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlClient = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlAgent = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.pnl_TaxCredits.SuspendLayout()
        Me.pnl_VAT.SuspendLayout()
        Me.pnl_PAYE.SuspendLayout()
        Me.pnl_CorporationTax.SuspendLayout()
        Me.pnl_SelfAssessment.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlClient.SuspendLayout()
        Me.pnlAgent.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(665, 556)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 3)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 25)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Continue"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(101, 3)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 25)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'tb_ContactName
        '
        Me.tb_ContactName.BackColor = System.Drawing.SystemColors.Info
        Me.tb_ContactName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ContactName.Location = New System.Drawing.Point(60, 82)
        Me.tb_ContactName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_ContactName.MaxLength = 200
        Me.tb_ContactName.Name = "tb_ContactName"
        Me.tb_ContactName.ReadOnly = True
        Me.tb_ContactName.Size = New System.Drawing.Size(322, 21)
        Me.tb_ContactName.TabIndex = 65
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(31, 86)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 14)
        Me.Label1.TabIndex = 66
        '
        'tb_BusinessName
        '
        Me.tb_BusinessName.BackColor = System.Drawing.SystemColors.Info
        Me.tb_BusinessName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_BusinessName.Location = New System.Drawing.Point(61, 38)
        Me.tb_BusinessName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_BusinessName.MaxLength = 160
        Me.tb_BusinessName.Name = "tb_BusinessName"
        Me.tb_BusinessName.ReadOnly = True
        Me.tb_BusinessName.Size = New System.Drawing.Size(322, 21)
        Me.tb_BusinessName.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Name"
        '
        'tb_AgentName
        '
        Me.tb_AgentName.BackColor = System.Drawing.SystemColors.Info
        Me.tb_AgentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AgentName.Location = New System.Drawing.Point(71, 38)
        Me.tb_AgentName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_AgentName.MaxLength = 150
        Me.tb_AgentName.Name = "tb_AgentName"
        Me.tb_AgentName.ReadOnly = True
        Me.tb_AgentName.Size = New System.Drawing.Size(322, 21)
        Me.tb_AgentName.TabIndex = 69
        '
        'tb_RegOfficePostCode
        '
        Me.tb_RegOfficePostCode.BackColor = System.Drawing.SystemColors.Info
        Me.tb_RegOfficePostCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOfficePostCode.Location = New System.Drawing.Point(60, 187)
        Me.tb_RegOfficePostCode.MaxLength = 10
        Me.tb_RegOfficePostCode.Name = "tb_RegOfficePostCode"
        Me.tb_RegOfficePostCode.ReadOnly = True
        Me.tb_RegOfficePostCode.Size = New System.Drawing.Size(95, 21)
        Me.tb_RegOfficePostCode.TabIndex = 78
        '
        'tb_RegOfficeAddress4
        '
        Me.tb_RegOfficeAddress4.BackColor = System.Drawing.SystemColors.Info
        Me.tb_RegOfficeAddress4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOfficeAddress4.Location = New System.Drawing.Point(60, 166)
        Me.tb_RegOfficeAddress4.MaxLength = 150
        Me.tb_RegOfficeAddress4.Name = "tb_RegOfficeAddress4"
        Me.tb_RegOfficeAddress4.ReadOnly = True
        Me.tb_RegOfficeAddress4.Size = New System.Drawing.Size(322, 21)
        Me.tb_RegOfficeAddress4.TabIndex = 77
        '
        'tb_RegOfficeAddress3
        '
        Me.tb_RegOfficeAddress3.BackColor = System.Drawing.SystemColors.Info
        Me.tb_RegOfficeAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOfficeAddress3.Location = New System.Drawing.Point(60, 145)
        Me.tb_RegOfficeAddress3.MaxLength = 150
        Me.tb_RegOfficeAddress3.Name = "tb_RegOfficeAddress3"
        Me.tb_RegOfficeAddress3.ReadOnly = True
        Me.tb_RegOfficeAddress3.Size = New System.Drawing.Size(322, 21)
        Me.tb_RegOfficeAddress3.TabIndex = 76
        '
        'tb_RegOfficeAddress2
        '
        Me.tb_RegOfficeAddress2.BackColor = System.Drawing.SystemColors.Info
        Me.tb_RegOfficeAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOfficeAddress2.Location = New System.Drawing.Point(60, 124)
        Me.tb_RegOfficeAddress2.MaxLength = 150
        Me.tb_RegOfficeAddress2.Name = "tb_RegOfficeAddress2"
        Me.tb_RegOfficeAddress2.ReadOnly = True
        Me.tb_RegOfficeAddress2.Size = New System.Drawing.Size(322, 21)
        Me.tb_RegOfficeAddress2.TabIndex = 75
        '
        'tb_RegOfficeAddress1
        '
        Me.tb_RegOfficeAddress1.BackColor = System.Drawing.SystemColors.Info
        Me.tb_RegOfficeAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOfficeAddress1.Location = New System.Drawing.Point(60, 103)
        Me.tb_RegOfficeAddress1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_RegOfficeAddress1.MaxLength = 150
        Me.tb_RegOfficeAddress1.Name = "tb_RegOfficeAddress1"
        Me.tb_RegOfficeAddress1.ReadOnly = True
        Me.tb_RegOfficeAddress1.Size = New System.Drawing.Size(322, 21)
        Me.tb_RegOfficeAddress1.TabIndex = 71
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1, 106)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Address"
        '
        'tb_RegOfficeTel
        '
        Me.tb_RegOfficeTel.BackColor = System.Drawing.SystemColors.Info
        Me.tb_RegOfficeTel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RegOfficeTel.Location = New System.Drawing.Point(60, 208)
        Me.tb_RegOfficeTel.MaxLength = 20
        Me.tb_RegOfficeTel.Name = "tb_RegOfficeTel"
        Me.tb_RegOfficeTel.ReadOnly = True
        Me.tb_RegOfficeTel.Size = New System.Drawing.Size(145, 21)
        Me.tb_RegOfficeTel.TabIndex = 74
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(29, 217)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 73
        Me.Label17.Text = "Tel"
        '
        'tb_AgentPostcode
        '
        Me.tb_AgentPostcode.BackColor = System.Drawing.SystemColors.Info
        Me.tb_AgentPostcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AgentPostcode.Location = New System.Drawing.Point(71, 188)
        Me.tb_AgentPostcode.MaxLength = 10
        Me.tb_AgentPostcode.Name = "tb_AgentPostcode"
        Me.tb_AgentPostcode.ReadOnly = True
        Me.tb_AgentPostcode.Size = New System.Drawing.Size(100, 21)
        Me.tb_AgentPostcode.TabIndex = 86
        '
        'tb_AgentAddress4
        '
        Me.tb_AgentAddress4.BackColor = System.Drawing.SystemColors.Info
        Me.tb_AgentAddress4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AgentAddress4.Location = New System.Drawing.Point(71, 167)
        Me.tb_AgentAddress4.MaxLength = 150
        Me.tb_AgentAddress4.Name = "tb_AgentAddress4"
        Me.tb_AgentAddress4.ReadOnly = True
        Me.tb_AgentAddress4.Size = New System.Drawing.Size(322, 21)
        Me.tb_AgentAddress4.TabIndex = 85
        '
        'tb_AgentAddress3
        '
        Me.tb_AgentAddress3.BackColor = System.Drawing.SystemColors.Info
        Me.tb_AgentAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AgentAddress3.Location = New System.Drawing.Point(71, 146)
        Me.tb_AgentAddress3.MaxLength = 150
        Me.tb_AgentAddress3.Name = "tb_AgentAddress3"
        Me.tb_AgentAddress3.ReadOnly = True
        Me.tb_AgentAddress3.Size = New System.Drawing.Size(322, 21)
        Me.tb_AgentAddress3.TabIndex = 84
        '
        'tb_AgentAddress2
        '
        Me.tb_AgentAddress2.BackColor = System.Drawing.SystemColors.Info
        Me.tb_AgentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AgentAddress2.Location = New System.Drawing.Point(71, 125)
        Me.tb_AgentAddress2.MaxLength = 150
        Me.tb_AgentAddress2.Name = "tb_AgentAddress2"
        Me.tb_AgentAddress2.ReadOnly = True
        Me.tb_AgentAddress2.Size = New System.Drawing.Size(322, 21)
        Me.tb_AgentAddress2.TabIndex = 83
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(37, 217)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "Tel"
        '
        'tb_AgentTel
        '
        Me.tb_AgentTel.BackColor = System.Drawing.SystemColors.Info
        Me.tb_AgentTel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AgentTel.Location = New System.Drawing.Point(71, 209)
        Me.tb_AgentTel.MaxLength = 20
        Me.tb_AgentTel.Name = "tb_AgentTel"
        Me.tb_AgentTel.ReadOnly = True
        Me.tb_AgentTel.Size = New System.Drawing.Size(144, 21)
        Me.tb_AgentTel.TabIndex = 81
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 106)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 80
        Me.Label15.Text = "Address"
        '
        'tb_AgentAddress1
        '
        Me.tb_AgentAddress1.BackColor = System.Drawing.SystemColors.Info
        Me.tb_AgentAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_AgentAddress1.Location = New System.Drawing.Point(71, 103)
        Me.tb_AgentAddress1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_AgentAddress1.MaxLength = 150
        Me.tb_AgentAddress1.Multiline = True
        Me.tb_AgentAddress1.Name = "tb_AgentAddress1"
        Me.tb_AgentAddress1.ReadOnly = True
        Me.tb_AgentAddress1.Size = New System.Drawing.Size(322, 22)
        Me.tb_AgentAddress1.TabIndex = 79
        '
        'tb_ClientID
        '
        Me.tb_ClientID.BackColor = System.Drawing.SystemColors.Info
        Me.tb_ClientID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ClientID.Location = New System.Drawing.Point(61, 17)
        Me.tb_ClientID.Name = "tb_ClientID"
        Me.tb_ClientID.ReadOnly = True
        Me.tb_ClientID.Size = New System.Drawing.Size(100, 21)
        Me.tb_ClientID.TabIndex = 88
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 13)
        Me.Label14.TabIndex = 89
        Me.Label14.Text = "Client ID"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(196, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 95
        Me.Label20.Text = "Agent"
        '
        'pnlOptions
        '
        Me.pnlOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOptions.Controls.Add(Me.Label21)
        Me.pnlOptions.Controls.Add(Me.pnl_TaxCredits)
        Me.pnlOptions.Controls.Add(Me.pnl_VAT)
        Me.pnlOptions.Controls.Add(Me.pnl_PAYE)
        Me.pnlOptions.Controls.Add(Me.pnl_CorporationTax)
        Me.pnlOptions.Controls.Add(Me.pnl_SelfAssessment)
        Me.pnlOptions.Location = New System.Drawing.Point(18, 253)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(835, 297)
        Me.pnlOptions.TabIndex = 96
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(9, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 96
        Me.Label21.Text = "Options"
        '
        'pnl_TaxCredits
        '
        Me.pnl_TaxCredits.BackColor = System.Drawing.Color.Transparent
        Me.pnl_TaxCredits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_TaxCredits.Controls.Add(Me.Label4)
        Me.pnl_TaxCredits.Controls.Add(Me.Label6)
        Me.pnl_TaxCredits.Controls.Add(Me.tb_NINO2)
        Me.pnl_TaxCredits.Controls.Add(Me.Label10)
        Me.pnl_TaxCredits.Controls.Add(Me.chk_TaxCredits)
        Me.pnl_TaxCredits.Controls.Add(Me.tb_JointNINo)
        Me.pnl_TaxCredits.Controls.Add(Me.Label9)
        Me.pnl_TaxCredits.Controls.Add(Me.tb_JointName)
        Me.pnl_TaxCredits.Controls.Add(Me.Label8)
        Me.pnl_TaxCredits.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_TaxCredits.Location = New System.Drawing.Point(646, 128)
        Me.pnl_TaxCredits.Name = "pnl_TaxCredits"
        Me.pnl_TaxCredits.Size = New System.Drawing.Size(79, 31)
        Me.pnl_TaxCredits.TabIndex = 95
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "NINo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(139, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "(only if not entered already)"
        '
        'tb_NINO2
        '
        Me.tb_NINO2.BackColor = System.Drawing.SystemColors.Info
        Me.tb_NINO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_NINO2.Enabled = False
        Me.tb_NINO2.Location = New System.Drawing.Point(142, 48)
        Me.tb_NINO2.Name = "tb_NINO2"
        Me.tb_NINO2.Size = New System.Drawing.Size(163, 21)
        Me.tb_NINO2.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 151)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Joint Claimant NINo"
        '
        'chk_TaxCredits
        '
        Me.chk_TaxCredits.AutoSize = True
        Me.chk_TaxCredits.BackColor = System.Drawing.Color.Transparent
        Me.chk_TaxCredits.Location = New System.Drawing.Point(14, 9)
        Me.chk_TaxCredits.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chk_TaxCredits.Name = "chk_TaxCredits"
        Me.chk_TaxCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_TaxCredits.Size = New System.Drawing.Size(102, 17)
        Me.chk_TaxCredits.TabIndex = 18
        Me.chk_TaxCredits.Text = "Tax Credits ?"
        Me.chk_TaxCredits.UseVisualStyleBackColor = False
        '
        'tb_JointNINo
        '
        Me.tb_JointNINo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_JointNINo.Location = New System.Drawing.Point(142, 149)
        Me.tb_JointNINo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_JointNINo.Name = "tb_JointNINo"
        Me.tb_JointNINo.Size = New System.Drawing.Size(163, 21)
        Me.tb_JointNINo.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 123)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Joint Claimant Name"
        '
        'tb_JointName
        '
        Me.tb_JointName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_JointName.Location = New System.Drawing.Point(142, 121)
        Me.tb_JointName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_JointName.Name = "tb_JointName"
        Me.tb_JointName.Size = New System.Drawing.Size(163, 21)
        Me.tb_JointName.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 84)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(280, 31)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "If this is a joint tax credit claim,  enter the other claimant's details"
        '
        'pnl_VAT
        '
        Me.pnl_VAT.BackColor = System.Drawing.Color.Transparent
        Me.pnl_VAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_VAT.Controls.Add(Me.chk_VAT)
        Me.pnl_VAT.Controls.Add(Me.tb_VATNo)
        Me.pnl_VAT.Controls.Add(Me.Label11)
        Me.pnl_VAT.Controls.Add(Me.chk_VATNotRegistered)
        Me.pnl_VAT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_VAT.Location = New System.Drawing.Point(708, 38)
        Me.pnl_VAT.Name = "pnl_VAT"
        Me.pnl_VAT.Size = New System.Drawing.Size(55, 46)
        Me.pnl_VAT.TabIndex = 94
        '
        'chk_VAT
        '
        Me.chk_VAT.AutoSize = True
        Me.chk_VAT.BackColor = System.Drawing.Color.Transparent
        Me.chk_VAT.Location = New System.Drawing.Point(14, 10)
        Me.chk_VAT.Name = "chk_VAT"
        Me.chk_VAT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_VAT.Size = New System.Drawing.Size(49, 17)
        Me.chk_VAT.TabIndex = 24
        Me.chk_VAT.Text = "VAT"
        Me.chk_VAT.UseVisualStyleBackColor = False
        '
        'tb_VATNo
        '
        Me.tb_VATNo.BackColor = System.Drawing.SystemColors.Info
        Me.tb_VATNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_VATNo.Location = New System.Drawing.Point(185, 22)
        Me.tb_VATNo.Name = "tb_VATNo"
        Me.tb_VATNo.ReadOnly = True
        Me.tb_VATNo.Size = New System.Drawing.Size(100, 21)
        Me.tb_VATNo.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(128, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "VAT No"
        '
        'chk_VATNotRegistered
        '
        Me.chk_VATNotRegistered.AutoSize = True
        Me.chk_VATNotRegistered.BackColor = System.Drawing.Color.Transparent
        Me.chk_VATNotRegistered.Location = New System.Drawing.Point(14, 52)
        Me.chk_VATNotRegistered.Name = "chk_VATNotRegistered"
        Me.chk_VATNotRegistered.Size = New System.Drawing.Size(199, 17)
        Me.chk_VATNotRegistered.TabIndex = 53
        Me.chk_VATNotRegistered.Text = "If not registered yet, tick here"
        Me.chk_VATNotRegistered.UseVisualStyleBackColor = False
        '
        'pnl_PAYE
        '
        Me.pnl_PAYE.BackColor = System.Drawing.Color.Transparent
        Me.pnl_PAYE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_PAYE.Controls.Add(Me.Label22)
        Me.pnl_PAYE.Controls.Add(Me.tb_PAYECode)
        Me.pnl_PAYE.Controls.Add(Me.chk_PAYE)
        Me.pnl_PAYE.Controls.Add(Me.Label13)
        Me.pnl_PAYE.Controls.Add(Me.tb_PAYERef)
        Me.pnl_PAYE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_PAYE.Location = New System.Drawing.Point(119, 31)
        Me.pnl_PAYE.Name = "pnl_PAYE"
        Me.pnl_PAYE.Size = New System.Drawing.Size(86, 73)
        Me.pnl_PAYE.TabIndex = 93
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(98, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 13)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "Agent Code"
        '
        'tb_PAYECode
        '
        Me.tb_PAYECode.BackColor = System.Drawing.SystemColors.Info
        Me.tb_PAYECode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PAYECode.Location = New System.Drawing.Point(185, 38)
        Me.tb_PAYECode.Name = "tb_PAYECode"
        Me.tb_PAYECode.ReadOnly = True
        Me.tb_PAYECode.Size = New System.Drawing.Size(100, 21)
        Me.tb_PAYECode.TabIndex = 31
        '
        'chk_PAYE
        '
        Me.chk_PAYE.AutoSize = True
        Me.chk_PAYE.BackColor = System.Drawing.Color.Transparent
        Me.chk_PAYE.Location = New System.Drawing.Point(14, 10)
        Me.chk_PAYE.Name = "chk_PAYE"
        Me.chk_PAYE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_PAYE.Size = New System.Drawing.Size(55, 17)
        Me.chk_PAYE.TabIndex = 27
        Me.chk_PAYE.Text = "PAYE"
        Me.chk_PAYE.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(117, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "PAYE Ref"
        '
        'tb_PAYERef
        '
        Me.tb_PAYERef.BackColor = System.Drawing.SystemColors.Info
        Me.tb_PAYERef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PAYERef.Location = New System.Drawing.Point(185, 10)
        Me.tb_PAYERef.Name = "tb_PAYERef"
        Me.tb_PAYERef.ReadOnly = True
        Me.tb_PAYERef.Size = New System.Drawing.Size(100, 21)
        Me.tb_PAYERef.TabIndex = 29
        '
        'pnl_CorporationTax
        '
        Me.pnl_CorporationTax.BackColor = System.Drawing.Color.Transparent
        Me.pnl_CorporationTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_CorporationTax.Controls.Add(Me.Label24)
        Me.pnl_CorporationTax.Controls.Add(Me.tb_CTCode)
        Me.pnl_CorporationTax.Controls.Add(Me.chk_CorporationTax)
        Me.pnl_CorporationTax.Controls.Add(Me.Label18)
        Me.pnl_CorporationTax.Controls.Add(Me.tb_CompanyRegNo)
        Me.pnl_CorporationTax.Controls.Add(Me.Label19)
        Me.pnl_CorporationTax.Controls.Add(Me.tb_CompanyUTR)
        Me.pnl_CorporationTax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_CorporationTax.Location = New System.Drawing.Point(536, 5)
        Me.pnl_CorporationTax.Name = "pnl_CorporationTax"
        Me.pnl_CorporationTax.Size = New System.Drawing.Size(68, 33)
        Me.pnl_CorporationTax.TabIndex = 92
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(80, 85)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 98
        Me.Label24.Text = "Agent Code"
        '
        'tb_CTCode
        '
        Me.tb_CTCode.BackColor = System.Drawing.SystemColors.Info
        Me.tb_CTCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CTCode.Location = New System.Drawing.Point(174, 81)
        Me.tb_CTCode.Name = "tb_CTCode"
        Me.tb_CTCode.ReadOnly = True
        Me.tb_CTCode.Size = New System.Drawing.Size(100, 21)
        Me.tb_CTCode.TabIndex = 97
        '
        'chk_CorporationTax
        '
        Me.chk_CorporationTax.AutoSize = True
        Me.chk_CorporationTax.Location = New System.Drawing.Point(14, 7)
        Me.chk_CorporationTax.Name = "chk_CorporationTax"
        Me.chk_CorporationTax.Size = New System.Drawing.Size(115, 17)
        Me.chk_CorporationTax.TabIndex = 53
        Me.chk_CorporationTax.Text = "CorporationTax"
        Me.chk_CorporationTax.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(31, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(124, 13)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Registration Number"
        '
        'tb_CompanyRegNo
        '
        Me.tb_CompanyRegNo.BackColor = System.Drawing.SystemColors.Info
        Me.tb_CompanyRegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CompanyRegNo.Location = New System.Drawing.Point(174, 30)
        Me.tb_CompanyRegNo.Name = "tb_CompanyRegNo"
        Me.tb_CompanyRegNo.ReadOnly = True
        Me.tb_CompanyRegNo.Size = New System.Drawing.Size(100, 21)
        Me.tb_CompanyRegNo.TabIndex = 49
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(22, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(133, 13)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Unique Tax Reference"
        '
        'tb_CompanyUTR
        '
        Me.tb_CompanyUTR.BackColor = System.Drawing.SystemColors.Info
        Me.tb_CompanyUTR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_CompanyUTR.Location = New System.Drawing.Point(174, 55)
        Me.tb_CompanyUTR.Name = "tb_CompanyUTR"
        Me.tb_CompanyUTR.ReadOnly = True
        Me.tb_CompanyUTR.Size = New System.Drawing.Size(100, 21)
        Me.tb_CompanyUTR.TabIndex = 51
        '
        'pnl_SelfAssessment
        '
        Me.pnl_SelfAssessment.BackColor = System.Drawing.Color.Transparent
        Me.pnl_SelfAssessment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_SelfAssessment.Controls.Add(Me.chk_TaxAffairs)
        Me.pnl_SelfAssessment.Controls.Add(Me.Label23)
        Me.pnl_SelfAssessment.Controls.Add(Me.tb_SACode)
        Me.pnl_SelfAssessment.Controls.Add(Me.tb_NINo)
        Me.pnl_SelfAssessment.Controls.Add(Me.lbl_NINo)
        Me.pnl_SelfAssessment.Controls.Add(Me.tb_UTR)
        Me.pnl_SelfAssessment.Controls.Add(Me.lbl_UTR)
        Me.pnl_SelfAssessment.Controls.Add(Me.chk_SelfEmployed)
        Me.pnl_SelfAssessment.Controls.Add(Me.chk_UTRNotissued)
        Me.pnl_SelfAssessment.Controls.Add(Me.chk_SelfAssessment)
        Me.pnl_SelfAssessment.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_SelfAssessment.Location = New System.Drawing.Point(415, 190)
        Me.pnl_SelfAssessment.Name = "pnl_SelfAssessment"
        Me.pnl_SelfAssessment.Size = New System.Drawing.Size(75, 40)
        Me.pnl_SelfAssessment.TabIndex = 91
        '
        'chk_TaxAffairs
        '
        Me.chk_TaxAffairs.AutoSize = True
        Me.chk_TaxAffairs.Location = New System.Drawing.Point(14, 6)
        Me.chk_TaxAffairs.Name = "chk_TaxAffairs"
        Me.chk_TaxAffairs.Size = New System.Drawing.Size(89, 17)
        Me.chk_TaxAffairs.TabIndex = 58
        Me.chk_TaxAffairs.Text = "Tax Return"
        Me.chk_TaxAffairs.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(169, 159)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(74, 13)
        Me.Label23.TabIndex = 57
        Me.Label23.Text = "Agent Code"
        '
        'tb_SACode
        '
        Me.tb_SACode.BackColor = System.Drawing.SystemColors.Info
        Me.tb_SACode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SACode.Location = New System.Drawing.Point(256, 153)
        Me.tb_SACode.Name = "tb_SACode"
        Me.tb_SACode.ReadOnly = True
        Me.tb_SACode.Size = New System.Drawing.Size(100, 21)
        Me.tb_SACode.TabIndex = 56
        '
        'tb_NINo
        '
        Me.tb_NINo.BackColor = System.Drawing.SystemColors.Info
        Me.tb_NINo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_NINo.Location = New System.Drawing.Point(83, 29)
        Me.tb_NINo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_NINo.Name = "tb_NINo"
        Me.tb_NINo.ReadOnly = True
        Me.tb_NINo.Size = New System.Drawing.Size(102, 21)
        Me.tb_NINo.TabIndex = 15
        '
        'lbl_NINo
        '
        Me.lbl_NINo.AutoSize = True
        Me.lbl_NINo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_NINo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NINo.Location = New System.Drawing.Point(32, 34)
        Me.lbl_NINo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_NINo.Name = "lbl_NINo"
        Me.lbl_NINo.Size = New System.Drawing.Size(35, 13)
        Me.lbl_NINo.TabIndex = 12
        Me.lbl_NINo.Text = "NINo"
        '
        'tb_UTR
        '
        Me.tb_UTR.BackColor = System.Drawing.SystemColors.Info
        Me.tb_UTR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_UTR.Location = New System.Drawing.Point(83, 56)
        Me.tb_UTR.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_UTR.Name = "tb_UTR"
        Me.tb_UTR.ReadOnly = True
        Me.tb_UTR.Size = New System.Drawing.Size(102, 21)
        Me.tb_UTR.TabIndex = 15
        '
        'lbl_UTR
        '
        Me.lbl_UTR.AutoSize = True
        Me.lbl_UTR.BackColor = System.Drawing.Color.Transparent
        Me.lbl_UTR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_UTR.Location = New System.Drawing.Point(32, 59)
        Me.lbl_UTR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_UTR.Name = "lbl_UTR"
        Me.lbl_UTR.Size = New System.Drawing.Size(30, 13)
        Me.lbl_UTR.TabIndex = 13
        Me.lbl_UTR.Text = "UTR"
        '
        'chk_SelfEmployed
        '
        Me.chk_SelfEmployed.AutoSize = True
        Me.chk_SelfEmployed.BackColor = System.Drawing.Color.Transparent
        Me.chk_SelfEmployed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_SelfEmployed.Location = New System.Drawing.Point(201, 30)
        Me.chk_SelfEmployed.Name = "chk_SelfEmployed"
        Me.chk_SelfEmployed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_SelfEmployed.Size = New System.Drawing.Size(162, 17)
        Me.chk_SelfEmployed.TabIndex = 31
        Me.chk_SelfEmployed.Text = "Are you self-employed?"
        Me.chk_SelfEmployed.UseVisualStyleBackColor = False
        '
        'chk_UTRNotissued
        '
        Me.chk_UTRNotissued.BackColor = System.Drawing.Color.Transparent
        Me.chk_UTRNotissued.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UTRNotissued.Location = New System.Drawing.Point(201, 49)
        Me.chk_UTRNotissued.Name = "chk_UTRNotissued"
        Me.chk_UTRNotissued.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_UTRNotissued.Size = New System.Drawing.Size(126, 36)
        Me.chk_UTRNotissued.TabIndex = 32
        Me.chk_UTRNotissued.Text = "Has UTR not been issued yet?"
        Me.chk_UTRNotissued.UseVisualStyleBackColor = False
        '
        'chk_SelfAssessment
        '
        Me.chk_SelfAssessment.BackColor = System.Drawing.Color.Transparent
        Me.chk_SelfAssessment.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_SelfAssessment.Location = New System.Drawing.Point(34, 83)
        Me.chk_SelfAssessment.Name = "chk_SelfAssessment"
        Me.chk_SelfAssessment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_SelfAssessment.Size = New System.Drawing.Size(287, 72)
        Me.chk_SelfAssessment.TabIndex = 33
        Me.chk_SelfAssessment.Text = "If you are a self-assessment tax payer, we will send your Statement of Account t" & _
    "o you, but if you would like us to send it to your agent, tick here"
        Me.chk_SelfAssessment.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 41)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Name"
        '
        'lbl_AddressType
        '
        Me.lbl_AddressType.AutoSize = True
        Me.lbl_AddressType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AddressType.Location = New System.Drawing.Point(63, 64)
        Me.lbl_AddressType.Name = "lbl_AddressType"
        Me.lbl_AddressType.Size = New System.Drawing.Size(81, 13)
        Me.lbl_AddressType.TabIndex = 98
        Me.lbl_AddressType.Text = "address type"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "Contact"
        '
        'pnlClient
        '
        Me.pnlClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlClient.Controls.Add(Me.Label7)
        Me.pnlClient.Controls.Add(Me.Label12)
        Me.pnlClient.Controls.Add(Me.Label14)
        Me.pnlClient.Controls.Add(Me.lbl_AddressType)
        Me.pnlClient.Controls.Add(Me.tb_ClientID)
        Me.pnlClient.Controls.Add(Me.tb_BusinessName)
        Me.pnlClient.Controls.Add(Me.Label2)
        Me.pnlClient.Controls.Add(Me.tb_ContactName)
        Me.pnlClient.Controls.Add(Me.tb_RegOfficeAddress1)
        Me.pnlClient.Controls.Add(Me.tb_RegOfficeAddress2)
        Me.pnlClient.Controls.Add(Me.tb_RegOfficeAddress3)
        Me.pnlClient.Controls.Add(Me.Label5)
        Me.pnlClient.Controls.Add(Me.tb_RegOfficeTel)
        Me.pnlClient.Controls.Add(Me.tb_RegOfficePostCode)
        Me.pnlClient.Controls.Add(Me.Label17)
        Me.pnlClient.Controls.Add(Me.tb_RegOfficeAddress4)
        Me.pnlClient.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlClient.Location = New System.Drawing.Point(18, 8)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(407, 239)
        Me.pnlClient.TabIndex = 100
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(185, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "Client"
        '
        'pnlAgent
        '
        Me.pnlAgent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAgent.Controls.Add(Me.tb_AgentAddress1)
        Me.pnlAgent.Controls.Add(Me.Label15)
        Me.pnlAgent.Controls.Add(Me.Label3)
        Me.pnlAgent.Controls.Add(Me.Label20)
        Me.pnlAgent.Controls.Add(Me.tb_AgentTel)
        Me.pnlAgent.Controls.Add(Me.Label16)
        Me.pnlAgent.Controls.Add(Me.tb_AgentAddress2)
        Me.pnlAgent.Controls.Add(Me.tb_AgentName)
        Me.pnlAgent.Controls.Add(Me.tb_AgentPostcode)
        Me.pnlAgent.Controls.Add(Me.tb_AgentAddress3)
        Me.pnlAgent.Controls.Add(Me.tb_AgentAddress4)
        Me.pnlAgent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlAgent.Location = New System.Drawing.Point(434, 8)
        Me.pnlAgent.Name = "pnlAgent"
        Me.pnlAgent.Size = New System.Drawing.Size(419, 239)
        Me.pnlAgent.TabIndex = 101
        '
        'frm_PrintR64_8
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(876, 593)
        Me.Controls.Add(Me.pnlAgent)
        Me.Controls.Add(Me.pnlClient)
        Me.Controls.Add(Me.pnlOptions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PrintR64_8"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "64-8 Form Details"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        Me.pnl_TaxCredits.ResumeLayout(False)
        Me.pnl_TaxCredits.PerformLayout()
        Me.pnl_VAT.ResumeLayout(False)
        Me.pnl_VAT.PerformLayout()
        Me.pnl_PAYE.ResumeLayout(False)
        Me.pnl_PAYE.PerformLayout()
        Me.pnl_CorporationTax.ResumeLayout(False)
        Me.pnl_CorporationTax.PerformLayout()
        Me.pnl_SelfAssessment.ResumeLayout(False)
        Me.pnl_SelfAssessment.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlClient.ResumeLayout(False)
        Me.pnlClient.PerformLayout()
        Me.pnlAgent.ResumeLayout(False)
        Me.pnlAgent.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tb_ContactName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_BusinessName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tb_AgentName As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegOfficePostCode As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegOfficeAddress4 As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegOfficeAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegOfficeAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents tb_RegOfficeAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tb_RegOfficeTel As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tb_AgentPostcode As System.Windows.Forms.TextBox
    Friend WithEvents tb_AgentAddress4 As System.Windows.Forms.TextBox
    Friend WithEvents tb_AgentAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents tb_AgentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tb_AgentTel As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tb_AgentAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents tb_ClientID As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pnl_TaxCredits As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tb_NINO2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chk_TaxCredits As System.Windows.Forms.CheckBox
    Friend WithEvents tb_JointNINo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tb_JointName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnl_VAT As System.Windows.Forms.Panel
    Friend WithEvents chk_VAT As System.Windows.Forms.CheckBox
    Friend WithEvents tb_VATNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chk_VATNotRegistered As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_PAYE As System.Windows.Forms.Panel
    Friend WithEvents chk_PAYE As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tb_PAYERef As System.Windows.Forms.TextBox
    Friend WithEvents pnl_CorporationTax As System.Windows.Forms.Panel
    Friend WithEvents chk_CorporationTax As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tb_CompanyRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tb_CompanyUTR As System.Windows.Forms.TextBox
    Friend WithEvents pnl_SelfAssessment As System.Windows.Forms.Panel
    Friend WithEvents tb_NINo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_NINo As System.Windows.Forms.Label
    Friend WithEvents tb_UTR As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UTR As System.Windows.Forms.Label
    Friend WithEvents chk_SelfEmployed As System.Windows.Forms.CheckBox
    Friend WithEvents chk_UTRNotissued As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SelfAssessment As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_AddressType As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tb_PAYECode As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tb_SACode As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tb_CTCode As System.Windows.Forms.TextBox
    Friend WithEvents chk_TaxAffairs As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Friend WithEvents pnlAgent As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
