<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPasswordChange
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
        Me.lbl_NewPassword = New System.Windows.Forms.Label()
        Me.lbl_ConfirmPassword = New System.Windows.Forms.Label()
        Me.tb_New_Password = New System.Windows.Forms.TextBox()
        Me.tb_Confirm_Password = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.tb_ReEnterCurrentPassword = New System.Windows.Forms.TextBox()
        Me.lbl_ReEnterPassword = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_NewPassword
        '
        Me.lbl_NewPassword.AutoSize = True
        Me.lbl_NewPassword.Location = New System.Drawing.Point(92, 71)
        Me.lbl_NewPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_NewPassword.Name = "lbl_NewPassword"
        Me.lbl_NewPassword.Size = New System.Drawing.Size(101, 14)
        Me.lbl_NewPassword.TabIndex = 2
        Me.lbl_NewPassword.Text = "New Password"
        '
        'lbl_ConfirmPassword
        '
        Me.lbl_ConfirmPassword.AutoSize = True
        Me.lbl_ConfirmPassword.Location = New System.Drawing.Point(40, 109)
        Me.lbl_ConfirmPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ConfirmPassword.Name = "lbl_ConfirmPassword"
        Me.lbl_ConfirmPassword.Size = New System.Drawing.Size(153, 14)
        Me.lbl_ConfirmPassword.TabIndex = 3
        Me.lbl_ConfirmPassword.Text = "Confirm New Password"
        '
        'tb_New_Password
        '
        Me.tb_New_Password.Location = New System.Drawing.Point(206, 68)
        Me.tb_New_Password.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_New_Password.Name = "tb_New_Password"
        Me.tb_New_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_New_Password.Size = New System.Drawing.Size(292, 22)
        Me.tb_New_Password.TabIndex = 1
        '
        'tb_Confirm_Password
        '
        Me.tb_Confirm_Password.Location = New System.Drawing.Point(206, 106)
        Me.tb_Confirm_Password.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Confirm_Password.Name = "tb_Confirm_Password"
        Me.tb_Confirm_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_Confirm_Password.Size = New System.Drawing.Size(292, 22)
        Me.tb_Confirm_Password.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.Controls.Add(Me.btn_Add)
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 160)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 60)
        Me.Panel1.TabIndex = 4
        '
        'btn_Add
        '
        Me.btn_Add.Location = New System.Drawing.Point(273, 19)
        Me.btn_Add.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(100, 25)
        Me.btn_Add.TabIndex = 0
        Me.btn_Add.Text = "&OK"
        Me.btn_Add.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(381, 19)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(100, 25)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "&Cancel"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'tb_ReEnterCurrentPassword
        '
        Me.tb_ReEnterCurrentPassword.Location = New System.Drawing.Point(206, 29)
        Me.tb_ReEnterCurrentPassword.Name = "tb_ReEnterCurrentPassword"
        Me.tb_ReEnterCurrentPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_ReEnterCurrentPassword.Size = New System.Drawing.Size(292, 22)
        Me.tb_ReEnterCurrentPassword.TabIndex = 0
        '
        'lbl_ReEnterPassword
        '
        Me.lbl_ReEnterPassword.AutoSize = True
        Me.lbl_ReEnterPassword.Location = New System.Drawing.Point(34, 32)
        Me.lbl_ReEnterPassword.Name = "lbl_ReEnterPassword"
        Me.lbl_ReEnterPassword.Size = New System.Drawing.Size(159, 14)
        Me.lbl_ReEnterPassword.TabIndex = 6
        Me.lbl_ReEnterPassword.Text = "Enter Current Password"
        '
        'frmPasswordChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 220)
        Me.Controls.Add(Me.lbl_ReEnterPassword)
        Me.Controls.Add(Me.tb_ReEnterCurrentPassword)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tb_Confirm_Password)
        Me.Controls.Add(Me.tb_New_Password)
        Me.Controls.Add(Me.lbl_ConfirmPassword)
        Me.Controls.Add(Me.lbl_NewPassword)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPasswordChange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Password Change"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_NewPassword As System.Windows.Forms.Label
    Friend WithEvents lbl_ConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents tb_New_Password As System.Windows.Forms.TextBox
    Friend WithEvents tb_Confirm_Password As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents tb_ReEnterCurrentPassword As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ReEnterPassword As System.Windows.Forms.Label
End Class
