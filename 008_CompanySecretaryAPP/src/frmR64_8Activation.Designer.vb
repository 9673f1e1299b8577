<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR64_8Activation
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
        Me.lbl_AuthRequestID = New System.Windows.Forms.Label
        Me.tb_AuthorisationRequestID = New System.Windows.Forms.TextBox
        Me.lbl_AuthCode = New System.Windows.Forms.Label
        Me.tb_AuthorisationCode = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_AuthRequestID
        '
        Me.lbl_AuthRequestID.AutoSize = True
        Me.lbl_AuthRequestID.Location = New System.Drawing.Point(12, 15)
        Me.lbl_AuthRequestID.Name = "lbl_AuthRequestID"
        Me.lbl_AuthRequestID.Size = New System.Drawing.Size(120, 13)
        Me.lbl_AuthRequestID.TabIndex = 0
        Me.lbl_AuthRequestID.Text = "Authorisation request ID"
        '
        'tb_AuthorisationRequestID
        '
        Me.tb_AuthorisationRequestID.Location = New System.Drawing.Point(160, 12)
        Me.tb_AuthorisationRequestID.Name = "tb_AuthorisationRequestID"
        Me.tb_AuthorisationRequestID.Size = New System.Drawing.Size(202, 20)
        Me.tb_AuthorisationRequestID.TabIndex = 1
        '
        'lbl_AuthCode
        '
        Me.lbl_AuthCode.AutoSize = True
        Me.lbl_AuthCode.Location = New System.Drawing.Point(12, 43)
        Me.lbl_AuthCode.Name = "lbl_AuthCode"
        Me.lbl_AuthCode.Size = New System.Drawing.Size(120, 13)
        Me.lbl_AuthCode.TabIndex = 2
        Me.lbl_AuthCode.Text = "Authorisation code"
        '
        'tb_AuthorisationCode
        '
        Me.tb_AuthorisationCode.Location = New System.Drawing.Point(160, 40)
        Me.tb_AuthorisationCode.Name = "tb_AuthorisationCode"
        Me.tb_AuthorisationCode.Size = New System.Drawing.Size(202, 20)
        Me.tb_AuthorisationCode.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(182, 84)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(86, 25)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(276, 84)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 25)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmR64_8Activation
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(374, 121)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tb_AuthorisationCode)
        Me.Controls.Add(Me.lbl_AuthCode)
        Me.Controls.Add(Me.tb_AuthorisationRequestID)
        Me.Controls.Add(Me.lbl_AuthRequestID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmR64_8Activation"
        Me.Text = "64-8 Activation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_AuthRequestID As System.Windows.Forms.Label
    Friend WithEvents tb_AuthorisationRequestID As System.Windows.Forms.TextBox
    Friend WithEvents lbl_AuthCode As System.Windows.Forms.Label
    Friend WithEvents tb_AuthorisationCode As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
