<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPDFExport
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
        Me.lbl_Filename = New System.Windows.Forms.Label
        Me.tb_Filename = New System.Windows.Forms.TextBox
        Me.lbl_Location = New System.Windows.Forms.Label
        Me.tb_Location = New System.Windows.Forms.TextBox
        Me.btn_Browse = New System.Windows.Forms.Button
        Me.chk_Secure = New System.Windows.Forms.CheckBox
        Me.lbl_NewPassword = New System.Windows.Forms.Label
        Me.tb_NewPassword = New System.Windows.Forms.TextBox
        Me.lbl_ConfirmPassword = New System.Windows.Forms.Label
        Me.tb_ConfirmPassword = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Filename
        '
        Me.lbl_Filename.AutoSize = True
        Me.lbl_Filename.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Filename.Name = "lbl_Filename"
        Me.lbl_Filename.Size = New System.Drawing.Size(90, 13)
        Me.lbl_Filename.TabIndex = 0
        Me.lbl_Filename.Text = "File name"
        '
        'tb_Filename
        '
        Me.tb_Filename.Location = New System.Drawing.Point(108, 12)
        Me.tb_Filename.Name = "tb_Filename"
        Me.tb_Filename.Size = New System.Drawing.Size(344, 20)
        Me.tb_Filename.TabIndex = 1
        '
        'lbl_Location
        '
        Me.lbl_Location.AutoSize = True
        Me.lbl_Location.Location = New System.Drawing.Point(12, 41)
        Me.lbl_Location.Name = "lbl_Location"
        Me.lbl_Location.Size = New System.Drawing.Size(90, 13)
        Me.lbl_Location.TabIndex = 2
        Me.lbl_Location.Text = "Location"
        '
        'tb_Location
        '
        Me.tb_Location.Location = New System.Drawing.Point(108, 38)
        Me.tb_Location.Name = "tb_Location"
        Me.tb_Location.Size = New System.Drawing.Size(264, 20)
        Me.tb_Location.TabIndex = 3
        '
        'btn_Browse
        '
        Me.btn_Browse.Location = New System.Drawing.Point(378, 36)
        Me.btn_Browse.Name = "btn_Browse"
        Me.btn_Browse.Size = New System.Drawing.Size(74, 23)
        Me.btn_Browse.TabIndex = 4
        Me.btn_Browse.Text = "&Browse..."
        Me.btn_Browse.UseVisualStyleBackColor = True
        '
        'chk_Secure
        '
        Me.chk_Secure.AutoSize = True
        Me.chk_Secure.Location = New System.Drawing.Point(108, 66)
        Me.chk_Secure.Name = "chk_Secure"
        Me.chk_Secure.Size = New System.Drawing.Size(200, 17)
        Me.chk_Secure.TabIndex = 5
        Me.chk_Secure.Text = "Protect with a password"
        Me.chk_Secure.UseVisualStyleBackColor = True
        '
        'lbl_NewPassword
        '
        Me.lbl_NewPassword.AutoSize = True
        Me.lbl_NewPassword.Location = New System.Drawing.Point(12, 95)
        Me.lbl_NewPassword.Name = "lbl_NewPassword"
        Me.lbl_NewPassword.Size = New System.Drawing.Size(90, 13)
        Me.lbl_NewPassword.TabIndex = 6
        Me.lbl_NewPassword.Text = "Password"
        '
        'tb_NewPassword
        '
        Me.tb_NewPassword.PasswordChar = "*"c
        Me.tb_NewPassword.Enabled = False
        Me.tb_NewPassword.Location = New System.Drawing.Point(108, 92)
        Me.tb_NewPassword.Name = "tb_NewPassword"
        Me.tb_NewPassword.Size = New System.Drawing.Size(200, 20)
        Me.tb_NewPassword.TabIndex = 7
        '
        'lbl_ConfirmPassword
        '
        Me.lbl_ConfirmPassword.AutoSize = True
        Me.lbl_ConfirmPassword.Location = New System.Drawing.Point(12, 121)
        Me.lbl_ConfirmPassword.Name = "lbl_ConfirmPassword"
        Me.lbl_ConfirmPassword.Size = New System.Drawing.Size(90, 13)
        Me.lbl_ConfirmPassword.TabIndex = 8
        Me.lbl_ConfirmPassword.Text = "Confirm"
        '
        'tb_ConfirmPassword
        '
        Me.tb_ConfirmPassword.PasswordChar = "*"c
        Me.tb_ConfirmPassword.Enabled = False
        Me.tb_ConfirmPassword.Location = New System.Drawing.Point(108, 118)
        Me.tb_ConfirmPassword.Name = "tb_ConfirmPassword"
        Me.tb_ConfirmPassword.Size = New System.Drawing.Size(200, 20)
        Me.tb_ConfirmPassword.TabIndex = 9
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(272, 164)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(86, 25)
        Me.OK_Button.TabIndex = 10
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(366, 164)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 25)
        Me.Cancel_Button.TabIndex = 11
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmPDFExport
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(464, 201)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tb_ConfirmPassword)
        Me.Controls.Add(Me.lbl_ConfirmPassword)
        Me.Controls.Add(Me.tb_NewPassword)
        Me.Controls.Add(Me.lbl_NewPassword)
        Me.Controls.Add(Me.chk_Secure)
        Me.Controls.Add(Me.btn_Browse)
        Me.Controls.Add(Me.tb_Location)
        Me.Controls.Add(Me.lbl_Location)
        Me.Controls.Add(Me.tb_Filename)
        Me.Controls.Add(Me.lbl_Filename)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmPDFExport"
        Me.Text = "Export"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Filename As System.Windows.Forms.Label
    Friend WithEvents tb_Filename As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Location As System.Windows.Forms.Label
    Friend WithEvents tb_Location As System.Windows.Forms.TextBox
    Friend WithEvents btn_Browse As System.Windows.Forms.Button
    Friend WithEvents chk_Secure As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_NewPassword As System.Windows.Forms.Label
    Friend WithEvents tb_NewPassword As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents tb_ConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
