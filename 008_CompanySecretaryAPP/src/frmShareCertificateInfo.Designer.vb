<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShareCertificateInfo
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
        Me.lbl_ShareType = New System.Windows.Forms.Label
        Me.cboShareType = New System.Windows.Forms.ComboBox
        Me.lbl_AllottedFrom = New System.Windows.Forms.Label
        Me.dtp_AllottedFrom = New System.Windows.Forms.DateTimePicker
        Me.lbl_AllottedTo = New System.Windows.Forms.Label
        Me.dtp_AllottedTo = New System.Windows.Forms.DateTimePicker
        Me.lbl_CertificateDate = New System.Windows.Forms.Label
        Me.tb_CertificateDate = New System.Windows.Forms.TextBox
        Me.lbl_CertificateNo = New System.Windows.Forms.Label
        Me.tb_CertificateNo = New System.Windows.Forms.TextBox
        Me.grp_SignedBy = New System.Windows.Forms.GroupBox
        Me.rbn_TwoDirectors = New System.Windows.Forms.RadioButton
        Me.rbn_DirectorAndSecretary = New System.Windows.Forms.RadioButton
        Me.rbn_Secretary = New System.Windows.Forms.RadioButton
        Me.rbn_Director = New System.Windows.Forms.RadioButton
        Me.rbn_DirectorPlusWitness = New System.Windows.Forms.RadioButton
        Me.grp_Paid = New System.Windows.Forms.GroupBox
        Me.rbn_FullyPaid = New System.Windows.Forms.RadioButton
        Me.rbn_AmountPaid = New System.Windows.Forms.RadioButton
        Me.tb_AmountPaid = New System.Windows.Forms.TextBox
        Me.grp_AddressStyle = New System.Windows.Forms.GroupBox
        Me.rbn_SpaceSeparate = New System.Windows.Forms.RadioButton
        Me.rbn_CommaSeparate = New System.Windows.Forms.RadioButton
        Me.chk_CommonSealOfCompany = New System.Windows.Forms.CheckBox
        Me.btn_Template = New System.Windows.Forms.Button
        Me.lbl_TemplatePath = New System.Windows.Forms.Label
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.grp_SignedBy.SuspendLayout()
        Me.grp_Paid.SuspendLayout()
        Me.grp_AddressStyle.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_ShareType
        '
        Me.lbl_ShareType.AutoSize = True
        Me.lbl_ShareType.Location = New System.Drawing.Point(12, 15)
        Me.lbl_ShareType.Name = "lbl_ShareType"
        Me.lbl_ShareType.Size = New System.Drawing.Size(100, 13)
        Me.lbl_ShareType.TabIndex = 0
        Me.lbl_ShareType.Text = "Share class"
        '
        'cboShareType
        '
        Me.cboShareType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShareType.Location = New System.Drawing.Point(130, 12)
        Me.cboShareType.Name = "cboShareType"
        Me.cboShareType.Size = New System.Drawing.Size(292, 21)
        Me.cboShareType.TabIndex = 1
        '
        'lbl_AllottedFrom
        '
        Me.lbl_AllottedFrom.AutoSize = True
        Me.lbl_AllottedFrom.Location = New System.Drawing.Point(12, 43)
        Me.lbl_AllottedFrom.Name = "lbl_AllottedFrom"
        Me.lbl_AllottedFrom.Size = New System.Drawing.Size(100, 13)
        Me.lbl_AllottedFrom.TabIndex = 2
        Me.lbl_AllottedFrom.Text = "Allotted from"
        '
        'dtp_AllottedFrom
        '
        Me.dtp_AllottedFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_AllottedFrom.Location = New System.Drawing.Point(130, 40)
        Me.dtp_AllottedFrom.Name = "dtp_AllottedFrom"
        Me.dtp_AllottedFrom.Size = New System.Drawing.Size(110, 20)
        Me.dtp_AllottedFrom.TabIndex = 3
        '
        'lbl_AllottedTo
        '
        Me.lbl_AllottedTo.AutoSize = True
        Me.lbl_AllottedTo.Location = New System.Drawing.Point(250, 43)
        Me.lbl_AllottedTo.Name = "lbl_AllottedTo"
        Me.lbl_AllottedTo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_AllottedTo.TabIndex = 4
        Me.lbl_AllottedTo.Text = "to"
        '
        'dtp_AllottedTo
        '
        Me.dtp_AllottedTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_AllottedTo.Location = New System.Drawing.Point(280, 40)
        Me.dtp_AllottedTo.Name = "dtp_AllottedTo"
        Me.dtp_AllottedTo.Size = New System.Drawing.Size(110, 20)
        Me.dtp_AllottedTo.TabIndex = 5
        '
        'lbl_CertificateDate
        '
        Me.lbl_CertificateDate.AutoSize = True
        Me.lbl_CertificateDate.Location = New System.Drawing.Point(12, 71)
        Me.lbl_CertificateDate.Name = "lbl_CertificateDate"
        Me.lbl_CertificateDate.Size = New System.Drawing.Size(100, 13)
        Me.lbl_CertificateDate.TabIndex = 6
        Me.lbl_CertificateDate.Text = "Certificate date"
        '
        'tb_CertificateDate
        '
        Me.tb_CertificateDate.Location = New System.Drawing.Point(130, 68)
        Me.tb_CertificateDate.Name = "tb_CertificateDate"
        Me.tb_CertificateDate.Size = New System.Drawing.Size(110, 20)
        Me.tb_CertificateDate.TabIndex = 7
        '
        'lbl_CertificateNo
        '
        Me.lbl_CertificateNo.AutoSize = True
        Me.lbl_CertificateNo.Location = New System.Drawing.Point(12, 97)
        Me.lbl_CertificateNo.Name = "lbl_CertificateNo"
        Me.lbl_CertificateNo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_CertificateNo.TabIndex = 8
        Me.lbl_CertificateNo.Text = "First certificate no"
        '
        'tb_CertificateNo
        '
        Me.tb_CertificateNo.Location = New System.Drawing.Point(130, 94)
        Me.tb_CertificateNo.Name = "tb_CertificateNo"
        Me.tb_CertificateNo.Size = New System.Drawing.Size(110, 20)
        Me.tb_CertificateNo.TabIndex = 9
        '
        'grp_SignedBy
        '
        Me.grp_SignedBy.Controls.Add(Me.rbn_TwoDirectors)
        Me.grp_SignedBy.Controls.Add(Me.rbn_DirectorAndSecretary)
        Me.grp_SignedBy.Controls.Add(Me.rbn_Secretary)
        Me.grp_SignedBy.Controls.Add(Me.rbn_Director)
        Me.grp_SignedBy.Controls.Add(Me.rbn_DirectorPlusWitness)
        Me.grp_SignedBy.Location = New System.Drawing.Point(12, 122)
        Me.grp_SignedBy.Name = "grp_SignedBy"
        Me.grp_SignedBy.Size = New System.Drawing.Size(200, 140)
        Me.grp_SignedBy.TabIndex = 10
        Me.grp_SignedBy.Text = "Signed by"
        '
        'rbn_TwoDirectors
        '
        Me.rbn_TwoDirectors.Location = New System.Drawing.Point(10, 18)
        Me.rbn_TwoDirectors.Name = "rbn_TwoDirectors"
        Me.rbn_TwoDirectors.Size = New System.Drawing.Size(180, 17)
        Me.rbn_TwoDirectors.TabIndex = 11
        Me.rbn_TwoDirectors.Text = "Two directors"
        Me.rbn_TwoDirectors.UseVisualStyleBackColor = True
        '
        'rbn_DirectorAndSecretary
        '
        Me.rbn_DirectorAndSecretary.Location = New System.Drawing.Point(10, 41)
        Me.rbn_DirectorAndSecretary.Name = "rbn_DirectorAndSecretary"
        Me.rbn_DirectorAndSecretary.Size = New System.Drawing.Size(180, 17)
        Me.rbn_DirectorAndSecretary.TabIndex = 12
        Me.rbn_DirectorAndSecretary.Text = "Director and secretary"
        Me.rbn_DirectorAndSecretary.UseVisualStyleBackColor = True
        '
        'rbn_Secretary
        '
        Me.rbn_Secretary.Location = New System.Drawing.Point(10, 64)
        Me.rbn_Secretary.Name = "rbn_Secretary"
        Me.rbn_Secretary.Size = New System.Drawing.Size(180, 17)
        Me.rbn_Secretary.TabIndex = 13
        Me.rbn_Secretary.Text = "Secretary"
        Me.rbn_Secretary.UseVisualStyleBackColor = True
        '
        'rbn_Director
        '
        Me.rbn_Director.Location = New System.Drawing.Point(10, 87)
        Me.rbn_Director.Name = "rbn_Director"
        Me.rbn_Director.Size = New System.Drawing.Size(180, 17)
        Me.rbn_Director.TabIndex = 14
        Me.rbn_Director.Text = "Director"
        Me.rbn_Director.UseVisualStyleBackColor = True
        '
        'rbn_DirectorPlusWitness
        '
        Me.rbn_DirectorPlusWitness.Location = New System.Drawing.Point(10, 110)
        Me.rbn_DirectorPlusWitness.Name = "rbn_DirectorPlusWitness"
        Me.rbn_DirectorPlusWitness.Size = New System.Drawing.Size(180, 17)
        Me.rbn_DirectorPlusWitness.TabIndex = 15
        Me.rbn_DirectorPlusWitness.Text = "Director and witness"
        Me.rbn_DirectorPlusWitness.UseVisualStyleBackColor = True
        '
        'grp_Paid
        '
        Me.grp_Paid.Controls.Add(Me.rbn_FullyPaid)
        Me.grp_Paid.Controls.Add(Me.rbn_AmountPaid)
        Me.grp_Paid.Controls.Add(Me.tb_AmountPaid)
        Me.grp_Paid.Location = New System.Drawing.Point(222, 122)
        Me.grp_Paid.Name = "grp_Paid"
        Me.grp_Paid.Size = New System.Drawing.Size(200, 74)
        Me.grp_Paid.TabIndex = 16
        Me.grp_Paid.Text = "Paid"
        '
        'rbn_FullyPaid
        '
        Me.rbn_FullyPaid.Location = New System.Drawing.Point(10, 18)
        Me.rbn_FullyPaid.Name = "rbn_FullyPaid"
        Me.rbn_FullyPaid.Size = New System.Drawing.Size(180, 17)
        Me.rbn_FullyPaid.TabIndex = 17
        Me.rbn_FullyPaid.Text = "Fully paid"
        Me.rbn_FullyPaid.UseVisualStyleBackColor = True
        '
        'rbn_AmountPaid
        '
        Me.rbn_AmountPaid.Location = New System.Drawing.Point(10, 43)
        Me.rbn_AmountPaid.Name = "rbn_AmountPaid"
        Me.rbn_AmountPaid.Size = New System.Drawing.Size(90, 17)
        Me.rbn_AmountPaid.TabIndex = 18
        Me.rbn_AmountPaid.Text = "Amount paid"
        Me.rbn_AmountPaid.UseVisualStyleBackColor = True
        '
        'tb_AmountPaid
        '
        Me.tb_AmountPaid.Enabled = False
        Me.tb_AmountPaid.Location = New System.Drawing.Point(104, 41)
        Me.tb_AmountPaid.Name = "tb_AmountPaid"
        Me.tb_AmountPaid.Size = New System.Drawing.Size(86, 20)
        Me.tb_AmountPaid.TabIndex = 19
        '
        'grp_AddressStyle
        '
        Me.grp_AddressStyle.Controls.Add(Me.rbn_SpaceSeparate)
        Me.grp_AddressStyle.Controls.Add(Me.rbn_CommaSeparate)
        Me.grp_AddressStyle.Location = New System.Drawing.Point(222, 200)
        Me.grp_AddressStyle.Name = "grp_AddressStyle"
        Me.grp_AddressStyle.Size = New System.Drawing.Size(200, 62)
        Me.grp_AddressStyle.TabIndex = 20
        Me.grp_AddressStyle.Text = "Address"
        '
        'rbn_SpaceSeparate
        '
        Me.rbn_SpaceSeparate.Location = New System.Drawing.Point(10, 18)
        Me.rbn_SpaceSeparate.Name = "rbn_SpaceSeparate"
        Me.rbn_SpaceSeparate.Size = New System.Drawing.Size(180, 17)
        Me.rbn_SpaceSeparate.TabIndex = 21
        Me.rbn_SpaceSeparate.Text = "Lines separated by spaces"
        Me.rbn_SpaceSeparate.UseVisualStyleBackColor = True
        '
        'rbn_CommaSeparate
        '
        Me.rbn_CommaSeparate.Location = New System.Drawing.Point(10, 38)
        Me.rbn_CommaSeparate.Name = "rbn_CommaSeparate"
        Me.rbn_CommaSeparate.Size = New System.Drawing.Size(180, 17)
        Me.rbn_CommaSeparate.TabIndex = 22
        Me.rbn_CommaSeparate.Text = "Lines separated by commas"
        Me.rbn_CommaSeparate.UseVisualStyleBackColor = True
        '
        'chk_CommonSealOfCompany
        '
        Me.chk_CommonSealOfCompany.AutoSize = True
        Me.chk_CommonSealOfCompany.Location = New System.Drawing.Point(12, 270)
        Me.chk_CommonSealOfCompany.Name = "chk_CommonSealOfCompany"
        Me.chk_CommonSealOfCompany.Size = New System.Drawing.Size(200, 17)
        Me.chk_CommonSealOfCompany.TabIndex = 23
        Me.chk_CommonSealOfCompany.Text = "Common seal of the company"
        Me.chk_CommonSealOfCompany.UseVisualStyleBackColor = True
        '
        'btn_Template
        '
        Me.btn_Template.Location = New System.Drawing.Point(12, 296)
        Me.btn_Template.Name = "btn_Template"
        Me.btn_Template.Size = New System.Drawing.Size(100, 25)
        Me.btn_Template.TabIndex = 24
        Me.btn_Template.Text = "&Template..."
        Me.btn_Template.UseVisualStyleBackColor = True
        '
        'lbl_TemplatePath
        '
        Me.lbl_TemplatePath.Location = New System.Drawing.Point(120, 302)
        Me.lbl_TemplatePath.Name = "lbl_TemplatePath"
        Me.lbl_TemplatePath.Size = New System.Drawing.Size(302, 13)
        Me.lbl_TemplatePath.TabIndex = 25
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(242, 334)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(86, 25)
        Me.OK_Button.TabIndex = 26
        Me.OK_Button.Text = "&Produce"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(336, 334)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 25)
        Me.Cancel_Button.TabIndex = 27
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmShareCertificateInfo
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(434, 371)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.lbl_TemplatePath)
        Me.Controls.Add(Me.btn_Template)
        Me.Controls.Add(Me.chk_CommonSealOfCompany)
        Me.Controls.Add(Me.grp_AddressStyle)
        Me.Controls.Add(Me.grp_Paid)
        Me.Controls.Add(Me.grp_SignedBy)
        Me.Controls.Add(Me.tb_CertificateNo)
        Me.Controls.Add(Me.lbl_CertificateNo)
        Me.Controls.Add(Me.tb_CertificateDate)
        Me.Controls.Add(Me.lbl_CertificateDate)
        Me.Controls.Add(Me.dtp_AllottedTo)
        Me.Controls.Add(Me.lbl_AllottedTo)
        Me.Controls.Add(Me.dtp_AllottedFrom)
        Me.Controls.Add(Me.lbl_AllottedFrom)
        Me.Controls.Add(Me.cboShareType)
        Me.Controls.Add(Me.lbl_ShareType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmShareCertificateInfo"
        Me.Text = "Produce Share Certificates"
        Me.grp_SignedBy.ResumeLayout(False)
        Me.grp_SignedBy.PerformLayout()
        Me.grp_Paid.ResumeLayout(False)
        Me.grp_Paid.PerformLayout()
        Me.grp_AddressStyle.ResumeLayout(False)
        Me.grp_AddressStyle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ShareType As System.Windows.Forms.Label
    Friend WithEvents cboShareType As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_AllottedFrom As System.Windows.Forms.Label
    Friend WithEvents dtp_AllottedFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_AllottedTo As System.Windows.Forms.Label
    Friend WithEvents dtp_AllottedTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_CertificateDate As System.Windows.Forms.Label
    Friend WithEvents tb_CertificateDate As System.Windows.Forms.TextBox
    Friend WithEvents lbl_CertificateNo As System.Windows.Forms.Label
    Friend WithEvents tb_CertificateNo As System.Windows.Forms.TextBox
    Friend WithEvents grp_SignedBy As System.Windows.Forms.GroupBox
    Friend WithEvents rbn_TwoDirectors As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_DirectorAndSecretary As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_Secretary As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_Director As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_DirectorPlusWitness As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Paid As System.Windows.Forms.GroupBox
    Friend WithEvents rbn_FullyPaid As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_AmountPaid As System.Windows.Forms.RadioButton
    Friend WithEvents tb_AmountPaid As System.Windows.Forms.TextBox
    Friend WithEvents grp_AddressStyle As System.Windows.Forms.GroupBox
    Friend WithEvents rbn_SpaceSeparate As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_CommaSeparate As System.Windows.Forms.RadioButton
    Friend WithEvents chk_CommonSealOfCompany As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Template As System.Windows.Forms.Button
    Friend WithEvents lbl_TemplatePath As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
