<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPSCDialog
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.btnAddPSC = New System.Windows.Forms.Button
        Me.btnWithdraw = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 0
        '
        'lbl_Message
        '
        Me.lbl_Message.Location = New System.Drawing.Point(56, 12)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(366, 60)
        Me.lbl_Message.TabIndex = 1
        Me.lbl_Message.Text = "This company has no PSC. Add a person with significant control, or withdraw the company statement."
        '
        'btnAddPSC
        '
        Me.btnAddPSC.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btnAddPSC.Location = New System.Drawing.Point(104, 92)
        Me.btnAddPSC.Name = "btnAddPSC"
        Me.btnAddPSC.Size = New System.Drawing.Size(100, 25)
        Me.btnAddPSC.TabIndex = 2
        Me.btnAddPSC.Text = "&Add PSC"
        Me.btnAddPSC.UseVisualStyleBackColor = True
        '
        'btnWithdraw
        '
        Me.btnWithdraw.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnWithdraw.Location = New System.Drawing.Point(212, 92)
        Me.btnWithdraw.Name = "btnWithdraw"
        Me.btnWithdraw.Size = New System.Drawing.Size(100, 25)
        Me.btnWithdraw.TabIndex = 3
        Me.btnWithdraw.Text = "&Withdraw"
        Me.btnWithdraw.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(320, 92)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmPSCDialog
        '
        Me.AcceptButton = Me.btnAddPSC
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(434, 131)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnWithdraw)
        Me.Controls.Add(Me.btnAddPSC)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmPSCDialog"
        Me.Text = "PSCs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents btnAddPSC As System.Windows.Forms.Button
    Friend WithEvents btnWithdraw As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
