<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceSelect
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
        Me.rb_InterimBill = New System.Windows.Forms.RadioButton()
        Me.rb_FinalBill = New System.Windows.Forms.RadioButton()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rb_InterimBill
        '
        Me.rb_InterimBill.AutoSize = True
        Me.rb_InterimBill.Checked = True
        Me.rb_InterimBill.Location = New System.Drawing.Point(20, 16)
        Me.rb_InterimBill.Size = New System.Drawing.Size(200, 18)
        Me.rb_InterimBill.TabIndex = 0
        Me.rb_InterimBill.TabStop = True
        Me.rb_InterimBill.Text = "Interim bill"
        Me.rb_InterimBill.Name = "rb_InterimBill"
        '
        'rb_FinalBill
        '
        Me.rb_FinalBill.AutoSize = True
        Me.rb_FinalBill.Location = New System.Drawing.Point(20, 42)
        Me.rb_FinalBill.Size = New System.Drawing.Size(200, 18)
        Me.rb_FinalBill.TabIndex = 1
        Me.rb_FinalBill.Text = "Final bill"
        Me.rb_FinalBill.Name = "rb_FinalBill"
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(128, 76)
        Me.btn_OK.Size = New System.Drawing.Size(90, 25)
        Me.btn_OK.TabIndex = 8
        Me.btn_OK.Text = "&OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.Name = "btn_OK"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(224, 76)
        Me.btn_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.btn_Cancel.TabIndex = 9
        Me.btn_Cancel.Text = "&Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.Name = "btn_Cancel"
        '
        'frmInvoiceSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(326, 113)
        Me.Text = "New Bill"
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.rb_FinalBill)
        Me.Controls.Add(Me.rb_InterimBill)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmInvoiceSelect"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rb_InterimBill As System.Windows.Forms.RadioButton
    Friend WithEvents rb_FinalBill As System.Windows.Forms.RadioButton
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
