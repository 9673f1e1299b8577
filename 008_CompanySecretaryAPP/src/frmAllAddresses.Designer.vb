<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllAddresses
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
        Me.grp1 = New System.Windows.Forms.GroupBox
        Me.lbl_Premise1 = New System.Windows.Forms.Label
        Me.tb_Premise = New System.Windows.Forms.TextBox
        Me.lbl_Street1 = New System.Windows.Forms.Label
        Me.tb_Street = New System.Windows.Forms.TextBox
        Me.lbl_PostTown1 = New System.Windows.Forms.Label
        Me.tb_PostTown = New System.Windows.Forms.TextBox
        Me.lbl_County1 = New System.Windows.Forms.Label
        Me.tb_County = New System.Windows.Forms.TextBox
        Me.lbl_PostCode1 = New System.Windows.Forms.Label
        Me.tb_PostCode = New System.Windows.Forms.TextBox
        Me.lbl_Country1 = New System.Windows.Forms.Label
        Me.MCountryCombo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lbl_ContactName1 = New System.Windows.Forms.Label
        Me.tb_ContactName = New System.Windows.Forms.TextBox
        Me.lbl_Salutation1 = New System.Windows.Forms.Label
        Me.tb_Salutation = New System.Windows.Forms.TextBox
        Me.lbl_Telephone1 = New System.Windows.Forms.Label
        Me.tb_Telephone = New System.Windows.Forms.TextBox
        Me.lbl_Fax1 = New System.Windows.Forms.Label
        Me.tb_Fax = New System.Windows.Forms.TextBox
        Me.lbl_Email1 = New System.Windows.Forms.Label
        Me.tb_Email = New System.Windows.Forms.TextBox
        Me.lbl_Mobile1 = New System.Windows.Forms.Label
        Me.tb_Mobile = New System.Windows.Forms.TextBox
        Me.btnCopyPracticeto1 = New System.Windows.Forms.Button
        Me.grp2 = New System.Windows.Forms.GroupBox
        Me.lbl_Premise2 = New System.Windows.Forms.Label
        Me.tb_Premise2 = New System.Windows.Forms.TextBox
        Me.lbl_Street2 = New System.Windows.Forms.Label
        Me.tb_Street2 = New System.Windows.Forms.TextBox
        Me.lbl_PostTown2 = New System.Windows.Forms.Label
        Me.tb_PostTown2 = New System.Windows.Forms.TextBox
        Me.lbl_County2 = New System.Windows.Forms.Label
        Me.tb_County2 = New System.Windows.Forms.TextBox
        Me.lbl_PostCode2 = New System.Windows.Forms.Label
        Me.tb_PostCode2 = New System.Windows.Forms.TextBox
        Me.lbl_Country2 = New System.Windows.Forms.Label
        Me.MCountryCombo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lbl_ContactName2 = New System.Windows.Forms.Label
        Me.tb_ContactName2 = New System.Windows.Forms.TextBox
        Me.lbl_Salutation2 = New System.Windows.Forms.Label
        Me.tb_Salutation2 = New System.Windows.Forms.TextBox
        Me.lbl_Telephone2 = New System.Windows.Forms.Label
        Me.tb_Telephone2 = New System.Windows.Forms.TextBox
        Me.lbl_Fax2 = New System.Windows.Forms.Label
        Me.tb_Fax2 = New System.Windows.Forms.TextBox
        Me.lbl_Email2 = New System.Windows.Forms.Label
        Me.tb_Email2 = New System.Windows.Forms.TextBox
        Me.lbl_Mobile2 = New System.Windows.Forms.Label
        Me.tb_Mobile2 = New System.Windows.Forms.TextBox
        Me.btnCopyPracticeto2 = New System.Windows.Forms.Button
        Me.grp3 = New System.Windows.Forms.GroupBox
        Me.lbl_Premise3 = New System.Windows.Forms.Label
        Me.tb_Premise3 = New System.Windows.Forms.TextBox
        Me.lbl_Street3 = New System.Windows.Forms.Label
        Me.tb_Street3 = New System.Windows.Forms.TextBox
        Me.lbl_PostTown3 = New System.Windows.Forms.Label
        Me.tb_PostTown3 = New System.Windows.Forms.TextBox
        Me.lbl_County3 = New System.Windows.Forms.Label
        Me.tb_County3 = New System.Windows.Forms.TextBox
        Me.lbl_PostCode3 = New System.Windows.Forms.Label
        Me.tb_PostCode3 = New System.Windows.Forms.TextBox
        Me.lbl_Country3 = New System.Windows.Forms.Label
        Me.MCountryCombo3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lbl_ContactName3 = New System.Windows.Forms.Label
        Me.tb_ContactName3 = New System.Windows.Forms.TextBox
        Me.lbl_Salutation3 = New System.Windows.Forms.Label
        Me.tb_Salutation3 = New System.Windows.Forms.TextBox
        Me.lbl_Telephone3 = New System.Windows.Forms.Label
        Me.tb_Telephone3 = New System.Windows.Forms.TextBox
        Me.lbl_Fax3 = New System.Windows.Forms.Label
        Me.tb_Fax3 = New System.Windows.Forms.TextBox
        Me.lbl_Email3 = New System.Windows.Forms.Label
        Me.tb_Email3 = New System.Windows.Forms.TextBox
        Me.lbl_Mobile3 = New System.Windows.Forms.Label
        Me.tb_Mobile3 = New System.Windows.Forms.TextBox
        Me.btnCopyPracticeto3 = New System.Windows.Forms.Button
        Me.btnCopy1to2 = New System.Windows.Forms.Button
        Me.btnCopy1to3 = New System.Windows.Forms.Button
        Me.btnCopy2to1 = New System.Windows.Forms.Button
        Me.btnCopy2to3 = New System.Windows.Forms.Button
        Me.btnCopy3to1 = New System.Windows.Forms.Button
        Me.btnCopy3to2 = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MCountryCombo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MCountryCombo3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp1.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.grp3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.lbl_Premise1)
        Me.grp1.Controls.Add(Me.tb_Premise)
        Me.grp1.Controls.Add(Me.lbl_Street1)
        Me.grp1.Controls.Add(Me.tb_Street)
        Me.grp1.Controls.Add(Me.lbl_PostTown1)
        Me.grp1.Controls.Add(Me.tb_PostTown)
        Me.grp1.Controls.Add(Me.lbl_County1)
        Me.grp1.Controls.Add(Me.tb_County)
        Me.grp1.Controls.Add(Me.lbl_PostCode1)
        Me.grp1.Controls.Add(Me.tb_PostCode)
        Me.grp1.Controls.Add(Me.lbl_Country1)
        Me.grp1.Controls.Add(Me.MCountryCombo)
        Me.grp1.Controls.Add(Me.lbl_ContactName1)
        Me.grp1.Controls.Add(Me.tb_ContactName)
        Me.grp1.Controls.Add(Me.lbl_Salutation1)
        Me.grp1.Controls.Add(Me.tb_Salutation)
        Me.grp1.Controls.Add(Me.lbl_Telephone1)
        Me.grp1.Controls.Add(Me.tb_Telephone)
        Me.grp1.Controls.Add(Me.lbl_Fax1)
        Me.grp1.Controls.Add(Me.tb_Fax)
        Me.grp1.Controls.Add(Me.lbl_Email1)
        Me.grp1.Controls.Add(Me.tb_Email)
        Me.grp1.Controls.Add(Me.lbl_Mobile1)
        Me.grp1.Controls.Add(Me.tb_Mobile)
        Me.grp1.Location = New System.Drawing.Point(12, 12)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(290, 350)
        Me.grp1.TabIndex = 0
        Me.grp1.Text = "Address 1"
        '
        'lbl_Premise1
        '
        Me.lbl_Premise1.AutoSize = True
        Me.lbl_Premise1.Location = New System.Drawing.Point(8, 25)
        Me.lbl_Premise1.Name = "lbl_Premise1"
        Me.lbl_Premise1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Premise1.TabIndex = 1
        Me.lbl_Premise1.Text = "Premise"
        '
        'tb_Premise
        '
        Me.tb_Premise.Location = New System.Drawing.Point(84, 22)
        Me.tb_Premise.Name = "tb_Premise"
        Me.tb_Premise.Size = New System.Drawing.Size(196, 20)
        Me.tb_Premise.TabIndex = 2
        '
        'lbl_Street1
        '
        Me.lbl_Street1.AutoSize = True
        Me.lbl_Street1.Location = New System.Drawing.Point(8, 51)
        Me.lbl_Street1.Name = "lbl_Street1"
        Me.lbl_Street1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Street1.TabIndex = 3
        Me.lbl_Street1.Text = "Street"
        '
        'tb_Street
        '
        Me.tb_Street.Location = New System.Drawing.Point(84, 48)
        Me.tb_Street.Name = "tb_Street"
        Me.tb_Street.Size = New System.Drawing.Size(196, 20)
        Me.tb_Street.TabIndex = 4
        '
        'lbl_PostTown1
        '
        Me.lbl_PostTown1.AutoSize = True
        Me.lbl_PostTown1.Location = New System.Drawing.Point(8, 77)
        Me.lbl_PostTown1.Name = "lbl_PostTown1"
        Me.lbl_PostTown1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_PostTown1.TabIndex = 5
        Me.lbl_PostTown1.Text = "Town"
        '
        'tb_PostTown
        '
        Me.tb_PostTown.Location = New System.Drawing.Point(84, 74)
        Me.tb_PostTown.Name = "tb_PostTown"
        Me.tb_PostTown.Size = New System.Drawing.Size(196, 20)
        Me.tb_PostTown.TabIndex = 6
        '
        'lbl_County1
        '
        Me.lbl_County1.AutoSize = True
        Me.lbl_County1.Location = New System.Drawing.Point(8, 103)
        Me.lbl_County1.Name = "lbl_County1"
        Me.lbl_County1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_County1.TabIndex = 7
        Me.lbl_County1.Text = "County"
        '
        'tb_County
        '
        Me.tb_County.Location = New System.Drawing.Point(84, 100)
        Me.tb_County.Name = "tb_County"
        Me.tb_County.Size = New System.Drawing.Size(196, 20)
        Me.tb_County.TabIndex = 8
        '
        'lbl_PostCode1
        '
        Me.lbl_PostCode1.AutoSize = True
        Me.lbl_PostCode1.Location = New System.Drawing.Point(8, 129)
        Me.lbl_PostCode1.Name = "lbl_PostCode1"
        Me.lbl_PostCode1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_PostCode1.TabIndex = 9
        Me.lbl_PostCode1.Text = "Postcode"
        '
        'tb_PostCode
        '
        Me.tb_PostCode.Location = New System.Drawing.Point(84, 126)
        Me.tb_PostCode.Name = "tb_PostCode"
        Me.tb_PostCode.Size = New System.Drawing.Size(196, 20)
        Me.tb_PostCode.TabIndex = 10
        '
        'lbl_Country1
        '
        Me.lbl_Country1.AutoSize = True
        Me.lbl_Country1.Location = New System.Drawing.Point(8, 155)
        Me.lbl_Country1.Name = "lbl_Country1"
        Me.lbl_Country1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Country1.TabIndex = 11
        Me.lbl_Country1.Text = "Country"
        '
        'MCountryCombo
        '
        Me.MCountryCombo.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo.Location = New System.Drawing.Point(84, 152)
        Me.MCountryCombo.Name = "MCountryCombo"
        Me.MCountryCombo.Size = New System.Drawing.Size(196, 20)
        Me.MCountryCombo.TabIndex = 12
        '
        'lbl_ContactName1
        '
        Me.lbl_ContactName1.AutoSize = True
        Me.lbl_ContactName1.Location = New System.Drawing.Point(8, 181)
        Me.lbl_ContactName1.Name = "lbl_ContactName1"
        Me.lbl_ContactName1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_ContactName1.TabIndex = 13
        Me.lbl_ContactName1.Text = "Contact"
        '
        'tb_ContactName
        '
        Me.tb_ContactName.Location = New System.Drawing.Point(84, 178)
        Me.tb_ContactName.Name = "tb_ContactName"
        Me.tb_ContactName.Size = New System.Drawing.Size(196, 20)
        Me.tb_ContactName.TabIndex = 14
        '
        'lbl_Salutation1
        '
        Me.lbl_Salutation1.AutoSize = True
        Me.lbl_Salutation1.Location = New System.Drawing.Point(8, 207)
        Me.lbl_Salutation1.Name = "lbl_Salutation1"
        Me.lbl_Salutation1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Salutation1.TabIndex = 15
        Me.lbl_Salutation1.Text = "Salutation"
        '
        'tb_Salutation
        '
        Me.tb_Salutation.Location = New System.Drawing.Point(84, 204)
        Me.tb_Salutation.Name = "tb_Salutation"
        Me.tb_Salutation.Size = New System.Drawing.Size(196, 20)
        Me.tb_Salutation.TabIndex = 16
        '
        'lbl_Telephone1
        '
        Me.lbl_Telephone1.AutoSize = True
        Me.lbl_Telephone1.Location = New System.Drawing.Point(8, 233)
        Me.lbl_Telephone1.Name = "lbl_Telephone1"
        Me.lbl_Telephone1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Telephone1.TabIndex = 17
        Me.lbl_Telephone1.Text = "Telephone"
        '
        'tb_Telephone
        '
        Me.tb_Telephone.Location = New System.Drawing.Point(84, 230)
        Me.tb_Telephone.Name = "tb_Telephone"
        Me.tb_Telephone.Size = New System.Drawing.Size(196, 20)
        Me.tb_Telephone.TabIndex = 18
        '
        'lbl_Fax1
        '
        Me.lbl_Fax1.AutoSize = True
        Me.lbl_Fax1.Location = New System.Drawing.Point(8, 259)
        Me.lbl_Fax1.Name = "lbl_Fax1"
        Me.lbl_Fax1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Fax1.TabIndex = 19
        Me.lbl_Fax1.Text = "Fax"
        '
        'tb_Fax
        '
        Me.tb_Fax.Location = New System.Drawing.Point(84, 256)
        Me.tb_Fax.Name = "tb_Fax"
        Me.tb_Fax.Size = New System.Drawing.Size(196, 20)
        Me.tb_Fax.TabIndex = 20
        '
        'lbl_Email1
        '
        Me.lbl_Email1.AutoSize = True
        Me.lbl_Email1.Location = New System.Drawing.Point(8, 285)
        Me.lbl_Email1.Name = "lbl_Email1"
        Me.lbl_Email1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Email1.TabIndex = 21
        Me.lbl_Email1.Text = "Email"
        '
        'tb_Email
        '
        Me.tb_Email.Location = New System.Drawing.Point(84, 282)
        Me.tb_Email.Name = "tb_Email"
        Me.tb_Email.Size = New System.Drawing.Size(196, 20)
        Me.tb_Email.TabIndex = 22
        '
        'lbl_Mobile1
        '
        Me.lbl_Mobile1.AutoSize = True
        Me.lbl_Mobile1.Location = New System.Drawing.Point(8, 311)
        Me.lbl_Mobile1.Name = "lbl_Mobile1"
        Me.lbl_Mobile1.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Mobile1.TabIndex = 23
        Me.lbl_Mobile1.Text = "Mobile"
        '
        'tb_Mobile
        '
        Me.tb_Mobile.Location = New System.Drawing.Point(84, 308)
        Me.tb_Mobile.Name = "tb_Mobile"
        Me.tb_Mobile.Size = New System.Drawing.Size(196, 20)
        Me.tb_Mobile.TabIndex = 24
        '
        'btnCopyPracticeto1
        '
        Me.btnCopyPracticeto1.Location = New System.Drawing.Point(12, 368)
        Me.btnCopyPracticeto1.Name = "btnCopyPracticeto1"
        Me.btnCopyPracticeto1.Size = New System.Drawing.Size(94, 23)
        Me.btnCopyPracticeto1.TabIndex = 25
        Me.btnCopyPracticeto1.Text = "From &Practice"
        Me.btnCopyPracticeto1.UseVisualStyleBackColor = True
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.lbl_Premise2)
        Me.grp2.Controls.Add(Me.tb_Premise2)
        Me.grp2.Controls.Add(Me.lbl_Street2)
        Me.grp2.Controls.Add(Me.tb_Street2)
        Me.grp2.Controls.Add(Me.lbl_PostTown2)
        Me.grp2.Controls.Add(Me.tb_PostTown2)
        Me.grp2.Controls.Add(Me.lbl_County2)
        Me.grp2.Controls.Add(Me.tb_County2)
        Me.grp2.Controls.Add(Me.lbl_PostCode2)
        Me.grp2.Controls.Add(Me.tb_PostCode2)
        Me.grp2.Controls.Add(Me.lbl_Country2)
        Me.grp2.Controls.Add(Me.MCountryCombo2)
        Me.grp2.Controls.Add(Me.lbl_ContactName2)
        Me.grp2.Controls.Add(Me.tb_ContactName2)
        Me.grp2.Controls.Add(Me.lbl_Salutation2)
        Me.grp2.Controls.Add(Me.tb_Salutation2)
        Me.grp2.Controls.Add(Me.lbl_Telephone2)
        Me.grp2.Controls.Add(Me.tb_Telephone2)
        Me.grp2.Controls.Add(Me.lbl_Fax2)
        Me.grp2.Controls.Add(Me.tb_Fax2)
        Me.grp2.Controls.Add(Me.lbl_Email2)
        Me.grp2.Controls.Add(Me.tb_Email2)
        Me.grp2.Controls.Add(Me.lbl_Mobile2)
        Me.grp2.Controls.Add(Me.tb_Mobile2)
        Me.grp2.Location = New System.Drawing.Point(310, 12)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(290, 350)
        Me.grp2.TabIndex = 26
        Me.grp2.Text = "Address 2"
        '
        'lbl_Premise2
        '
        Me.lbl_Premise2.AutoSize = True
        Me.lbl_Premise2.Location = New System.Drawing.Point(8, 25)
        Me.lbl_Premise2.Name = "lbl_Premise2"
        Me.lbl_Premise2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Premise2.TabIndex = 27
        Me.lbl_Premise2.Text = "Premise"
        '
        'tb_Premise2
        '
        Me.tb_Premise2.Location = New System.Drawing.Point(84, 22)
        Me.tb_Premise2.Name = "tb_Premise2"
        Me.tb_Premise2.Size = New System.Drawing.Size(196, 20)
        Me.tb_Premise2.TabIndex = 28
        '
        'lbl_Street2
        '
        Me.lbl_Street2.AutoSize = True
        Me.lbl_Street2.Location = New System.Drawing.Point(8, 51)
        Me.lbl_Street2.Name = "lbl_Street2"
        Me.lbl_Street2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Street2.TabIndex = 29
        Me.lbl_Street2.Text = "Street"
        '
        'tb_Street2
        '
        Me.tb_Street2.Location = New System.Drawing.Point(84, 48)
        Me.tb_Street2.Name = "tb_Street2"
        Me.tb_Street2.Size = New System.Drawing.Size(196, 20)
        Me.tb_Street2.TabIndex = 30
        '
        'lbl_PostTown2
        '
        Me.lbl_PostTown2.AutoSize = True
        Me.lbl_PostTown2.Location = New System.Drawing.Point(8, 77)
        Me.lbl_PostTown2.Name = "lbl_PostTown2"
        Me.lbl_PostTown2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_PostTown2.TabIndex = 31
        Me.lbl_PostTown2.Text = "Town"
        '
        'tb_PostTown2
        '
        Me.tb_PostTown2.Location = New System.Drawing.Point(84, 74)
        Me.tb_PostTown2.Name = "tb_PostTown2"
        Me.tb_PostTown2.Size = New System.Drawing.Size(196, 20)
        Me.tb_PostTown2.TabIndex = 32
        '
        'lbl_County2
        '
        Me.lbl_County2.AutoSize = True
        Me.lbl_County2.Location = New System.Drawing.Point(8, 103)
        Me.lbl_County2.Name = "lbl_County2"
        Me.lbl_County2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_County2.TabIndex = 33
        Me.lbl_County2.Text = "County"
        '
        'tb_County2
        '
        Me.tb_County2.Location = New System.Drawing.Point(84, 100)
        Me.tb_County2.Name = "tb_County2"
        Me.tb_County2.Size = New System.Drawing.Size(196, 20)
        Me.tb_County2.TabIndex = 34
        '
        'lbl_PostCode2
        '
        Me.lbl_PostCode2.AutoSize = True
        Me.lbl_PostCode2.Location = New System.Drawing.Point(8, 129)
        Me.lbl_PostCode2.Name = "lbl_PostCode2"
        Me.lbl_PostCode2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_PostCode2.TabIndex = 35
        Me.lbl_PostCode2.Text = "Postcode"
        '
        'tb_PostCode2
        '
        Me.tb_PostCode2.Location = New System.Drawing.Point(84, 126)
        Me.tb_PostCode2.Name = "tb_PostCode2"
        Me.tb_PostCode2.Size = New System.Drawing.Size(196, 20)
        Me.tb_PostCode2.TabIndex = 36
        '
        'lbl_Country2
        '
        Me.lbl_Country2.AutoSize = True
        Me.lbl_Country2.Location = New System.Drawing.Point(8, 155)
        Me.lbl_Country2.Name = "lbl_Country2"
        Me.lbl_Country2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Country2.TabIndex = 37
        Me.lbl_Country2.Text = "Country"
        '
        'MCountryCombo2
        '
        Me.MCountryCombo2.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo2.Location = New System.Drawing.Point(84, 152)
        Me.MCountryCombo2.Name = "MCountryCombo2"
        Me.MCountryCombo2.Size = New System.Drawing.Size(196, 20)
        Me.MCountryCombo2.TabIndex = 38
        '
        'lbl_ContactName2
        '
        Me.lbl_ContactName2.AutoSize = True
        Me.lbl_ContactName2.Location = New System.Drawing.Point(8, 181)
        Me.lbl_ContactName2.Name = "lbl_ContactName2"
        Me.lbl_ContactName2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_ContactName2.TabIndex = 39
        Me.lbl_ContactName2.Text = "Contact"
        '
        'tb_ContactName2
        '
        Me.tb_ContactName2.Location = New System.Drawing.Point(84, 178)
        Me.tb_ContactName2.Name = "tb_ContactName2"
        Me.tb_ContactName2.Size = New System.Drawing.Size(196, 20)
        Me.tb_ContactName2.TabIndex = 40
        '
        'lbl_Salutation2
        '
        Me.lbl_Salutation2.AutoSize = True
        Me.lbl_Salutation2.Location = New System.Drawing.Point(8, 207)
        Me.lbl_Salutation2.Name = "lbl_Salutation2"
        Me.lbl_Salutation2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Salutation2.TabIndex = 41
        Me.lbl_Salutation2.Text = "Salutation"
        '
        'tb_Salutation2
        '
        Me.tb_Salutation2.Location = New System.Drawing.Point(84, 204)
        Me.tb_Salutation2.Name = "tb_Salutation2"
        Me.tb_Salutation2.Size = New System.Drawing.Size(196, 20)
        Me.tb_Salutation2.TabIndex = 42
        '
        'lbl_Telephone2
        '
        Me.lbl_Telephone2.AutoSize = True
        Me.lbl_Telephone2.Location = New System.Drawing.Point(8, 233)
        Me.lbl_Telephone2.Name = "lbl_Telephone2"
        Me.lbl_Telephone2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Telephone2.TabIndex = 43
        Me.lbl_Telephone2.Text = "Telephone"
        '
        'tb_Telephone2
        '
        Me.tb_Telephone2.Location = New System.Drawing.Point(84, 230)
        Me.tb_Telephone2.Name = "tb_Telephone2"
        Me.tb_Telephone2.Size = New System.Drawing.Size(196, 20)
        Me.tb_Telephone2.TabIndex = 44
        '
        'lbl_Fax2
        '
        Me.lbl_Fax2.AutoSize = True
        Me.lbl_Fax2.Location = New System.Drawing.Point(8, 259)
        Me.lbl_Fax2.Name = "lbl_Fax2"
        Me.lbl_Fax2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Fax2.TabIndex = 45
        Me.lbl_Fax2.Text = "Fax"
        '
        'tb_Fax2
        '
        Me.tb_Fax2.Location = New System.Drawing.Point(84, 256)
        Me.tb_Fax2.Name = "tb_Fax2"
        Me.tb_Fax2.Size = New System.Drawing.Size(196, 20)
        Me.tb_Fax2.TabIndex = 46
        '
        'lbl_Email2
        '
        Me.lbl_Email2.AutoSize = True
        Me.lbl_Email2.Location = New System.Drawing.Point(8, 285)
        Me.lbl_Email2.Name = "lbl_Email2"
        Me.lbl_Email2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Email2.TabIndex = 47
        Me.lbl_Email2.Text = "Email"
        '
        'tb_Email2
        '
        Me.tb_Email2.Location = New System.Drawing.Point(84, 282)
        Me.tb_Email2.Name = "tb_Email2"
        Me.tb_Email2.Size = New System.Drawing.Size(196, 20)
        Me.tb_Email2.TabIndex = 48
        '
        'lbl_Mobile2
        '
        Me.lbl_Mobile2.AutoSize = True
        Me.lbl_Mobile2.Location = New System.Drawing.Point(8, 311)
        Me.lbl_Mobile2.Name = "lbl_Mobile2"
        Me.lbl_Mobile2.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Mobile2.TabIndex = 49
        Me.lbl_Mobile2.Text = "Mobile"
        '
        'tb_Mobile2
        '
        Me.tb_Mobile2.Location = New System.Drawing.Point(84, 308)
        Me.tb_Mobile2.Name = "tb_Mobile2"
        Me.tb_Mobile2.Size = New System.Drawing.Size(196, 20)
        Me.tb_Mobile2.TabIndex = 50
        '
        'btnCopyPracticeto2
        '
        Me.btnCopyPracticeto2.Location = New System.Drawing.Point(310, 368)
        Me.btnCopyPracticeto2.Name = "btnCopyPracticeto2"
        Me.btnCopyPracticeto2.Size = New System.Drawing.Size(94, 23)
        Me.btnCopyPracticeto2.TabIndex = 51
        Me.btnCopyPracticeto2.Text = "From &Practice"
        Me.btnCopyPracticeto2.UseVisualStyleBackColor = True
        '
        'grp3
        '
        Me.grp3.Controls.Add(Me.lbl_Premise3)
        Me.grp3.Controls.Add(Me.tb_Premise3)
        Me.grp3.Controls.Add(Me.lbl_Street3)
        Me.grp3.Controls.Add(Me.tb_Street3)
        Me.grp3.Controls.Add(Me.lbl_PostTown3)
        Me.grp3.Controls.Add(Me.tb_PostTown3)
        Me.grp3.Controls.Add(Me.lbl_County3)
        Me.grp3.Controls.Add(Me.tb_County3)
        Me.grp3.Controls.Add(Me.lbl_PostCode3)
        Me.grp3.Controls.Add(Me.tb_PostCode3)
        Me.grp3.Controls.Add(Me.lbl_Country3)
        Me.grp3.Controls.Add(Me.MCountryCombo3)
        Me.grp3.Controls.Add(Me.lbl_ContactName3)
        Me.grp3.Controls.Add(Me.tb_ContactName3)
        Me.grp3.Controls.Add(Me.lbl_Salutation3)
        Me.grp3.Controls.Add(Me.tb_Salutation3)
        Me.grp3.Controls.Add(Me.lbl_Telephone3)
        Me.grp3.Controls.Add(Me.tb_Telephone3)
        Me.grp3.Controls.Add(Me.lbl_Fax3)
        Me.grp3.Controls.Add(Me.tb_Fax3)
        Me.grp3.Controls.Add(Me.lbl_Email3)
        Me.grp3.Controls.Add(Me.tb_Email3)
        Me.grp3.Controls.Add(Me.lbl_Mobile3)
        Me.grp3.Controls.Add(Me.tb_Mobile3)
        Me.grp3.Location = New System.Drawing.Point(608, 12)
        Me.grp3.Name = "grp3"
        Me.grp3.Size = New System.Drawing.Size(290, 350)
        Me.grp3.TabIndex = 52
        Me.grp3.Text = "Address 3"
        '
        'lbl_Premise3
        '
        Me.lbl_Premise3.AutoSize = True
        Me.lbl_Premise3.Location = New System.Drawing.Point(8, 25)
        Me.lbl_Premise3.Name = "lbl_Premise3"
        Me.lbl_Premise3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Premise3.TabIndex = 53
        Me.lbl_Premise3.Text = "Premise"
        '
        'tb_Premise3
        '
        Me.tb_Premise3.Location = New System.Drawing.Point(84, 22)
        Me.tb_Premise3.Name = "tb_Premise3"
        Me.tb_Premise3.Size = New System.Drawing.Size(196, 20)
        Me.tb_Premise3.TabIndex = 54
        '
        'lbl_Street3
        '
        Me.lbl_Street3.AutoSize = True
        Me.lbl_Street3.Location = New System.Drawing.Point(8, 51)
        Me.lbl_Street3.Name = "lbl_Street3"
        Me.lbl_Street3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Street3.TabIndex = 55
        Me.lbl_Street3.Text = "Street"
        '
        'tb_Street3
        '
        Me.tb_Street3.Location = New System.Drawing.Point(84, 48)
        Me.tb_Street3.Name = "tb_Street3"
        Me.tb_Street3.Size = New System.Drawing.Size(196, 20)
        Me.tb_Street3.TabIndex = 56
        '
        'lbl_PostTown3
        '
        Me.lbl_PostTown3.AutoSize = True
        Me.lbl_PostTown3.Location = New System.Drawing.Point(8, 77)
        Me.lbl_PostTown3.Name = "lbl_PostTown3"
        Me.lbl_PostTown3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_PostTown3.TabIndex = 57
        Me.lbl_PostTown3.Text = "Town"
        '
        'tb_PostTown3
        '
        Me.tb_PostTown3.Location = New System.Drawing.Point(84, 74)
        Me.tb_PostTown3.Name = "tb_PostTown3"
        Me.tb_PostTown3.Size = New System.Drawing.Size(196, 20)
        Me.tb_PostTown3.TabIndex = 58
        '
        'lbl_County3
        '
        Me.lbl_County3.AutoSize = True
        Me.lbl_County3.Location = New System.Drawing.Point(8, 103)
        Me.lbl_County3.Name = "lbl_County3"
        Me.lbl_County3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_County3.TabIndex = 59
        Me.lbl_County3.Text = "County"
        '
        'tb_County3
        '
        Me.tb_County3.Location = New System.Drawing.Point(84, 100)
        Me.tb_County3.Name = "tb_County3"
        Me.tb_County3.Size = New System.Drawing.Size(196, 20)
        Me.tb_County3.TabIndex = 60
        '
        'lbl_PostCode3
        '
        Me.lbl_PostCode3.AutoSize = True
        Me.lbl_PostCode3.Location = New System.Drawing.Point(8, 129)
        Me.lbl_PostCode3.Name = "lbl_PostCode3"
        Me.lbl_PostCode3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_PostCode3.TabIndex = 61
        Me.lbl_PostCode3.Text = "Postcode"
        '
        'tb_PostCode3
        '
        Me.tb_PostCode3.Location = New System.Drawing.Point(84, 126)
        Me.tb_PostCode3.Name = "tb_PostCode3"
        Me.tb_PostCode3.Size = New System.Drawing.Size(196, 20)
        Me.tb_PostCode3.TabIndex = 62
        '
        'lbl_Country3
        '
        Me.lbl_Country3.AutoSize = True
        Me.lbl_Country3.Location = New System.Drawing.Point(8, 155)
        Me.lbl_Country3.Name = "lbl_Country3"
        Me.lbl_Country3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Country3.TabIndex = 63
        Me.lbl_Country3.Text = "Country"
        '
        'MCountryCombo3
        '
        Me.MCountryCombo3.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MCountryCombo3.Location = New System.Drawing.Point(84, 152)
        Me.MCountryCombo3.Name = "MCountryCombo3"
        Me.MCountryCombo3.Size = New System.Drawing.Size(196, 20)
        Me.MCountryCombo3.TabIndex = 64
        '
        'lbl_ContactName3
        '
        Me.lbl_ContactName3.AutoSize = True
        Me.lbl_ContactName3.Location = New System.Drawing.Point(8, 181)
        Me.lbl_ContactName3.Name = "lbl_ContactName3"
        Me.lbl_ContactName3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_ContactName3.TabIndex = 65
        Me.lbl_ContactName3.Text = "Contact"
        '
        'tb_ContactName3
        '
        Me.tb_ContactName3.Location = New System.Drawing.Point(84, 178)
        Me.tb_ContactName3.Name = "tb_ContactName3"
        Me.tb_ContactName3.Size = New System.Drawing.Size(196, 20)
        Me.tb_ContactName3.TabIndex = 66
        '
        'lbl_Salutation3
        '
        Me.lbl_Salutation3.AutoSize = True
        Me.lbl_Salutation3.Location = New System.Drawing.Point(8, 207)
        Me.lbl_Salutation3.Name = "lbl_Salutation3"
        Me.lbl_Salutation3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Salutation3.TabIndex = 67
        Me.lbl_Salutation3.Text = "Salutation"
        '
        'tb_Salutation3
        '
        Me.tb_Salutation3.Location = New System.Drawing.Point(84, 204)
        Me.tb_Salutation3.Name = "tb_Salutation3"
        Me.tb_Salutation3.Size = New System.Drawing.Size(196, 20)
        Me.tb_Salutation3.TabIndex = 68
        '
        'lbl_Telephone3
        '
        Me.lbl_Telephone3.AutoSize = True
        Me.lbl_Telephone3.Location = New System.Drawing.Point(8, 233)
        Me.lbl_Telephone3.Name = "lbl_Telephone3"
        Me.lbl_Telephone3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Telephone3.TabIndex = 69
        Me.lbl_Telephone3.Text = "Telephone"
        '
        'tb_Telephone3
        '
        Me.tb_Telephone3.Location = New System.Drawing.Point(84, 230)
        Me.tb_Telephone3.Name = "tb_Telephone3"
        Me.tb_Telephone3.Size = New System.Drawing.Size(196, 20)
        Me.tb_Telephone3.TabIndex = 70
        '
        'lbl_Fax3
        '
        Me.lbl_Fax3.AutoSize = True
        Me.lbl_Fax3.Location = New System.Drawing.Point(8, 259)
        Me.lbl_Fax3.Name = "lbl_Fax3"
        Me.lbl_Fax3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Fax3.TabIndex = 71
        Me.lbl_Fax3.Text = "Fax"
        '
        'tb_Fax3
        '
        Me.tb_Fax3.Location = New System.Drawing.Point(84, 256)
        Me.tb_Fax3.Name = "tb_Fax3"
        Me.tb_Fax3.Size = New System.Drawing.Size(196, 20)
        Me.tb_Fax3.TabIndex = 72
        '
        'lbl_Email3
        '
        Me.lbl_Email3.AutoSize = True
        Me.lbl_Email3.Location = New System.Drawing.Point(8, 285)
        Me.lbl_Email3.Name = "lbl_Email3"
        Me.lbl_Email3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Email3.TabIndex = 73
        Me.lbl_Email3.Text = "Email"
        '
        'tb_Email3
        '
        Me.tb_Email3.Location = New System.Drawing.Point(84, 282)
        Me.tb_Email3.Name = "tb_Email3"
        Me.tb_Email3.Size = New System.Drawing.Size(196, 20)
        Me.tb_Email3.TabIndex = 74
        '
        'lbl_Mobile3
        '
        Me.lbl_Mobile3.AutoSize = True
        Me.lbl_Mobile3.Location = New System.Drawing.Point(8, 311)
        Me.lbl_Mobile3.Name = "lbl_Mobile3"
        Me.lbl_Mobile3.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Mobile3.TabIndex = 75
        Me.lbl_Mobile3.Text = "Mobile"
        '
        'tb_Mobile3
        '
        Me.tb_Mobile3.Location = New System.Drawing.Point(84, 308)
        Me.tb_Mobile3.Name = "tb_Mobile3"
        Me.tb_Mobile3.Size = New System.Drawing.Size(196, 20)
        Me.tb_Mobile3.TabIndex = 76
        '
        'btnCopyPracticeto3
        '
        Me.btnCopyPracticeto3.Location = New System.Drawing.Point(608, 368)
        Me.btnCopyPracticeto3.Name = "btnCopyPracticeto3"
        Me.btnCopyPracticeto3.Size = New System.Drawing.Size(94, 23)
        Me.btnCopyPracticeto3.TabIndex = 77
        Me.btnCopyPracticeto3.Text = "From &Practice"
        Me.btnCopyPracticeto3.UseVisualStyleBackColor = True
        '
        'btnCopy1to2
        '
        Me.btnCopy1to2.Location = New System.Drawing.Point(110, 368)
        Me.btnCopy1to2.Name = "btnCopy1to2"
        Me.btnCopy1to2.Size = New System.Drawing.Size(92, 23)
        Me.btnCopy1to2.TabIndex = 78
        Me.btnCopy1to2.Text = "Copy to 2"
        Me.btnCopy1to2.UseVisualStyleBackColor = True
        '
        'btnCopy1to3
        '
        Me.btnCopy1to3.Location = New System.Drawing.Point(206, 368)
        Me.btnCopy1to3.Name = "btnCopy1to3"
        Me.btnCopy1to3.Size = New System.Drawing.Size(92, 23)
        Me.btnCopy1to3.TabIndex = 79
        Me.btnCopy1to3.Text = "Copy to 3"
        Me.btnCopy1to3.UseVisualStyleBackColor = True
        '
        'btnCopy2to1
        '
        Me.btnCopy2to1.Location = New System.Drawing.Point(408, 368)
        Me.btnCopy2to1.Name = "btnCopy2to1"
        Me.btnCopy2to1.Size = New System.Drawing.Size(92, 23)
        Me.btnCopy2to1.TabIndex = 80
        Me.btnCopy2to1.Text = "Copy to 1"
        Me.btnCopy2to1.UseVisualStyleBackColor = True
        '
        'btnCopy2to3
        '
        Me.btnCopy2to3.Location = New System.Drawing.Point(504, 368)
        Me.btnCopy2to3.Name = "btnCopy2to3"
        Me.btnCopy2to3.Size = New System.Drawing.Size(92, 23)
        Me.btnCopy2to3.TabIndex = 81
        Me.btnCopy2to3.Text = "Copy to 3"
        Me.btnCopy2to3.UseVisualStyleBackColor = True
        '
        'btnCopy3to1
        '
        Me.btnCopy3to1.Location = New System.Drawing.Point(706, 368)
        Me.btnCopy3to1.Name = "btnCopy3to1"
        Me.btnCopy3to1.Size = New System.Drawing.Size(92, 23)
        Me.btnCopy3to1.TabIndex = 82
        Me.btnCopy3to1.Text = "Copy to 1"
        Me.btnCopy3to1.UseVisualStyleBackColor = True
        '
        'btnCopy3to2
        '
        Me.btnCopy3to2.Location = New System.Drawing.Point(802, 368)
        Me.btnCopy3to2.Name = "btnCopy3to2"
        Me.btnCopy3to2.Size = New System.Drawing.Size(92, 23)
        Me.btnCopy3to2.TabIndex = 83
        Me.btnCopy3to2.Text = "Copy to 2"
        Me.btnCopy3to2.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(716, 404)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(86, 25)
        Me.OK_Button.TabIndex = 84
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(810, 404)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 25)
        Me.Cancel_Button.TabIndex = 85
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmAllAddresses
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(906, 441)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.btnCopy3to2)
        Me.Controls.Add(Me.btnCopy3to1)
        Me.Controls.Add(Me.btnCopy2to3)
        Me.Controls.Add(Me.btnCopy2to1)
        Me.Controls.Add(Me.btnCopy1to3)
        Me.Controls.Add(Me.btnCopy1to2)
        Me.Controls.Add(Me.btnCopyPracticeto3)
        Me.Controls.Add(Me.grp3)
        Me.Controls.Add(Me.btnCopyPracticeto2)
        Me.Controls.Add(Me.grp2)
        Me.Controls.Add(Me.btnCopyPracticeto1)
        Me.Controls.Add(Me.grp1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmAllAddresses"
        Me.Text = "All Addresses"
        CType(Me.MCountryCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MCountryCombo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MCountryCombo3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.grp3.ResumeLayout(False)
        Me.grp3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Premise1 As System.Windows.Forms.Label
    Friend WithEvents tb_Premise As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Street1 As System.Windows.Forms.Label
    Friend WithEvents tb_Street As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PostTown1 As System.Windows.Forms.Label
    Friend WithEvents tb_PostTown As System.Windows.Forms.TextBox
    Friend WithEvents lbl_County1 As System.Windows.Forms.Label
    Friend WithEvents tb_County As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PostCode1 As System.Windows.Forms.Label
    Friend WithEvents tb_PostCode As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Country1 As System.Windows.Forms.Label
    Friend WithEvents MCountryCombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents lbl_ContactName1 As System.Windows.Forms.Label
    Friend WithEvents tb_ContactName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Salutation1 As System.Windows.Forms.Label
    Friend WithEvents tb_Salutation As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Telephone1 As System.Windows.Forms.Label
    Friend WithEvents tb_Telephone As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Fax1 As System.Windows.Forms.Label
    Friend WithEvents tb_Fax As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Email1 As System.Windows.Forms.Label
    Friend WithEvents tb_Email As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Mobile1 As System.Windows.Forms.Label
    Friend WithEvents tb_Mobile As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyPracticeto1 As System.Windows.Forms.Button
    Friend WithEvents grp2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Premise2 As System.Windows.Forms.Label
    Friend WithEvents tb_Premise2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Street2 As System.Windows.Forms.Label
    Friend WithEvents tb_Street2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PostTown2 As System.Windows.Forms.Label
    Friend WithEvents tb_PostTown2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_County2 As System.Windows.Forms.Label
    Friend WithEvents tb_County2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PostCode2 As System.Windows.Forms.Label
    Friend WithEvents tb_PostCode2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Country2 As System.Windows.Forms.Label
    Friend WithEvents MCountryCombo2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents lbl_ContactName2 As System.Windows.Forms.Label
    Friend WithEvents tb_ContactName2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Salutation2 As System.Windows.Forms.Label
    Friend WithEvents tb_Salutation2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Telephone2 As System.Windows.Forms.Label
    Friend WithEvents tb_Telephone2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Fax2 As System.Windows.Forms.Label
    Friend WithEvents tb_Fax2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Email2 As System.Windows.Forms.Label
    Friend WithEvents tb_Email2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Mobile2 As System.Windows.Forms.Label
    Friend WithEvents tb_Mobile2 As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyPracticeto2 As System.Windows.Forms.Button
    Friend WithEvents grp3 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Premise3 As System.Windows.Forms.Label
    Friend WithEvents tb_Premise3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Street3 As System.Windows.Forms.Label
    Friend WithEvents tb_Street3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PostTown3 As System.Windows.Forms.Label
    Friend WithEvents tb_PostTown3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_County3 As System.Windows.Forms.Label
    Friend WithEvents tb_County3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PostCode3 As System.Windows.Forms.Label
    Friend WithEvents tb_PostCode3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Country3 As System.Windows.Forms.Label
    Friend WithEvents MCountryCombo3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents lbl_ContactName3 As System.Windows.Forms.Label
    Friend WithEvents tb_ContactName3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Salutation3 As System.Windows.Forms.Label
    Friend WithEvents tb_Salutation3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Telephone3 As System.Windows.Forms.Label
    Friend WithEvents tb_Telephone3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Fax3 As System.Windows.Forms.Label
    Friend WithEvents tb_Fax3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Email3 As System.Windows.Forms.Label
    Friend WithEvents tb_Email3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Mobile3 As System.Windows.Forms.Label
    Friend WithEvents tb_Mobile3 As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyPracticeto3 As System.Windows.Forms.Button
    Friend WithEvents btnCopy1to2 As System.Windows.Forms.Button
    Friend WithEvents btnCopy1to3 As System.Windows.Forms.Button
    Friend WithEvents btnCopy2to1 As System.Windows.Forms.Button
    Friend WithEvents btnCopy2to3 As System.Windows.Forms.Button
    Friend WithEvents btnCopy3to1 As System.Windows.Forms.Button
    Friend WithEvents btnCopy3to2 As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
