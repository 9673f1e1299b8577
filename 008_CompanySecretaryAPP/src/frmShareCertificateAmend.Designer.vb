<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShareCertificateAmend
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
        Me.lbl_CompanyName = New System.Windows.Forms.Label
        Me.tb_CompanyName = New System.Windows.Forms.TextBox
        Me.lbl_MemberName = New System.Windows.Forms.Label
        Me.tb_MemberName = New System.Windows.Forms.TextBox
        Me.lbl_CertificateNo = New System.Windows.Forms.Label
        Me.tb_CertificateNo = New System.Windows.Forms.TextBox
        Me.lbl_CertificateDate = New System.Windows.Forms.Label
        Me.dp_CertificateDate = New System.Windows.Forms.DateTimePicker
        Me.lbl_ShareType = New System.Windows.Forms.Label
        Me.tb_ShareType = New System.Windows.Forms.TextBox
        Me.lbl_NumShares = New System.Windows.Forms.Label
        Me.tb_NumShares = New System.Windows.Forms.TextBox
        Me.ckb_Cancelled = New System.Windows.Forms.CheckBox
        Me.lbl_Notes = New System.Windows.Forms.Label
        Me.rtb_Notes = New System.Windows.Forms.RichTextBox
        Me.btn_ViewDoc = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_CompanyName
        '
        Me.lbl_CompanyName.AutoSize = True
        Me.lbl_CompanyName.Location = New System.Drawing.Point(12, 15)
        Me.lbl_CompanyName.Name = "lbl_CompanyName"
        Me.lbl_CompanyName.Size = New System.Drawing.Size(100, 13)
        Me.lbl_CompanyName.TabIndex = 0
        Me.lbl_CompanyName.Text = "Company"
        '
        'tb_CompanyName
        '
        Me.tb_CompanyName.ReadOnly = True
        Me.tb_CompanyName.Location = New System.Drawing.Point(120, 12)
        Me.tb_CompanyName.Name = "tb_CompanyName"
        Me.tb_CompanyName.Size = New System.Drawing.Size(302, 20)
        Me.tb_CompanyName.TabIndex = 1
        '
        'lbl_MemberName
        '
        Me.lbl_MemberName.AutoSize = True
        Me.lbl_MemberName.Location = New System.Drawing.Point(12, 41)
        Me.lbl_MemberName.Name = "lbl_MemberName"
        Me.lbl_MemberName.Size = New System.Drawing.Size(100, 13)
        Me.lbl_MemberName.TabIndex = 2
        Me.lbl_MemberName.Text = "Member"
        '
        'tb_MemberName
        '
        Me.tb_MemberName.ReadOnly = True
        Me.tb_MemberName.Location = New System.Drawing.Point(120, 38)
        Me.tb_MemberName.Name = "tb_MemberName"
        Me.tb_MemberName.Size = New System.Drawing.Size(302, 20)
        Me.tb_MemberName.TabIndex = 3
        '
        'lbl_CertificateNo
        '
        Me.lbl_CertificateNo.AutoSize = True
        Me.lbl_CertificateNo.Location = New System.Drawing.Point(12, 67)
        Me.lbl_CertificateNo.Name = "lbl_CertificateNo"
        Me.lbl_CertificateNo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_CertificateNo.TabIndex = 4
        Me.lbl_CertificateNo.Text = "Certificate No"
        '
        'tb_CertificateNo
        '
        Me.tb_CertificateNo.ReadOnly = True
        Me.tb_CertificateNo.Location = New System.Drawing.Point(120, 64)
        Me.tb_CertificateNo.Name = "tb_CertificateNo"
        Me.tb_CertificateNo.Size = New System.Drawing.Size(302, 20)
        Me.tb_CertificateNo.TabIndex = 5
        '
        'lbl_CertificateDate
        '
        Me.lbl_CertificateDate.AutoSize = True
        Me.lbl_CertificateDate.Location = New System.Drawing.Point(12, 93)
        Me.lbl_CertificateDate.Name = "lbl_CertificateDate"
        Me.lbl_CertificateDate.Size = New System.Drawing.Size(100, 13)
        Me.lbl_CertificateDate.TabIndex = 6
        Me.lbl_CertificateDate.Text = "Date"
        '
        'dp_CertificateDate
        '
        Me.dp_CertificateDate.Enabled = False
        Me.dp_CertificateDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dp_CertificateDate.Location = New System.Drawing.Point(120, 90)
        Me.dp_CertificateDate.Name = "dp_CertificateDate"
        Me.dp_CertificateDate.Size = New System.Drawing.Size(130, 20)
        Me.dp_CertificateDate.TabIndex = 7
        '
        'lbl_ShareType
        '
        Me.lbl_ShareType.AutoSize = True
        Me.lbl_ShareType.Location = New System.Drawing.Point(12, 119)
        Me.lbl_ShareType.Name = "lbl_ShareType"
        Me.lbl_ShareType.Size = New System.Drawing.Size(100, 13)
        Me.lbl_ShareType.TabIndex = 8
        Me.lbl_ShareType.Text = "Shares"
        '
        'tb_ShareType
        '
        Me.tb_ShareType.ReadOnly = True
        Me.tb_ShareType.Location = New System.Drawing.Point(120, 116)
        Me.tb_ShareType.Name = "tb_ShareType"
        Me.tb_ShareType.Size = New System.Drawing.Size(302, 20)
        Me.tb_ShareType.TabIndex = 9
        '
        'lbl_NumShares
        '
        Me.lbl_NumShares.AutoSize = True
        Me.lbl_NumShares.Location = New System.Drawing.Point(12, 145)
        Me.lbl_NumShares.Name = "lbl_NumShares"
        Me.lbl_NumShares.Size = New System.Drawing.Size(100, 13)
        Me.lbl_NumShares.TabIndex = 10
        Me.lbl_NumShares.Text = "Number of shares"
        '
        'tb_NumShares
        '
        Me.tb_NumShares.ReadOnly = True
        Me.tb_NumShares.Location = New System.Drawing.Point(120, 142)
        Me.tb_NumShares.Name = "tb_NumShares"
        Me.tb_NumShares.Size = New System.Drawing.Size(302, 20)
        Me.tb_NumShares.TabIndex = 11
        '
        'ckb_Cancelled
        '
        Me.ckb_Cancelled.AutoSize = True
        Me.ckb_Cancelled.Visible = False
        Me.ckb_Cancelled.Location = New System.Drawing.Point(120, 170)
        Me.ckb_Cancelled.Name = "ckb_Cancelled"
        Me.ckb_Cancelled.Size = New System.Drawing.Size(100, 17)
        Me.ckb_Cancelled.TabIndex = 12
        Me.ckb_Cancelled.Text = "Cancelled"
        Me.ckb_Cancelled.UseVisualStyleBackColor = True
        '
        'lbl_Notes
        '
        Me.lbl_Notes.AutoSize = True
        Me.lbl_Notes.Location = New System.Drawing.Point(12, 196)
        Me.lbl_Notes.Name = "lbl_Notes"
        Me.lbl_Notes.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Notes.TabIndex = 13
        Me.lbl_Notes.Text = "Notes"
        '
        'rtb_Notes
        '
        Me.rtb_Notes.Location = New System.Drawing.Point(120, 196)
        Me.rtb_Notes.Name = "rtb_Notes"
        Me.rtb_Notes.Size = New System.Drawing.Size(302, 90)
        Me.rtb_Notes.TabIndex = 14
        '
        'btn_ViewDoc
        '
        Me.btn_ViewDoc.Visible = False
        Me.btn_ViewDoc.Location = New System.Drawing.Point(12, 304)
        Me.btn_ViewDoc.Name = "btn_ViewDoc"
        Me.btn_ViewDoc.Size = New System.Drawing.Size(100, 25)
        Me.btn_ViewDoc.TabIndex = 15
        Me.btn_ViewDoc.Text = "&View Document"
        Me.btn_ViewDoc.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(242, 304)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(86, 25)
        Me.OK_Button.TabIndex = 16
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(336, 304)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 25)
        Me.Cancel_Button.TabIndex = 17
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmShareCertificateAmend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(434, 341)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.btn_ViewDoc)
        Me.Controls.Add(Me.rtb_Notes)
        Me.Controls.Add(Me.lbl_Notes)
        Me.Controls.Add(Me.ckb_Cancelled)
        Me.Controls.Add(Me.tb_NumShares)
        Me.Controls.Add(Me.lbl_NumShares)
        Me.Controls.Add(Me.tb_ShareType)
        Me.Controls.Add(Me.lbl_ShareType)
        Me.Controls.Add(Me.dp_CertificateDate)
        Me.Controls.Add(Me.lbl_CertificateDate)
        Me.Controls.Add(Me.tb_CertificateNo)
        Me.Controls.Add(Me.lbl_CertificateNo)
        Me.Controls.Add(Me.tb_MemberName)
        Me.Controls.Add(Me.lbl_MemberName)
        Me.Controls.Add(Me.tb_CompanyName)
        Me.Controls.Add(Me.lbl_CompanyName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmShareCertificateAmend"
        Me.Text = "Share Certificate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_CompanyName As System.Windows.Forms.Label
    Friend WithEvents tb_CompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_MemberName As System.Windows.Forms.Label
    Friend WithEvents tb_MemberName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_CertificateNo As System.Windows.Forms.Label
    Friend WithEvents tb_CertificateNo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_CertificateDate As System.Windows.Forms.Label
    Friend WithEvents dp_CertificateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_ShareType As System.Windows.Forms.Label
    Friend WithEvents tb_ShareType As System.Windows.Forms.TextBox
    Friend WithEvents lbl_NumShares As System.Windows.Forms.Label
    Friend WithEvents tb_NumShares As System.Windows.Forms.TextBox
    Friend WithEvents ckb_Cancelled As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Notes As System.Windows.Forms.Label
    Friend WithEvents rtb_Notes As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_ViewDoc As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
