<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApproval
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApproval))
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.tb_Message = New System.Windows.Forms.TextBox()
        Me.lblApprovalMsg = New System.Windows.Forms.Label()
        Me.cb_RequiresEA = New Janus.Windows.EditControls.UICheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.RdoGenApproval = New System.Windows.Forms.RadioButton()
        Me.RdoTaxApproval = New System.Windows.Forms.RadioButton()
        Me.RdoCustomApproval = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Cancel)
        Me.pnlButtons.Controls.Add(Me.btn_OK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 326)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(502, 52)
        Me.pnlButtons.TabIndex = 4
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_Cancel.Location = New System.Drawing.Point(415, 15)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 1
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_OK.Location = New System.Drawing.Point(334, 15)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'tb_Message
        '
        Me.tb_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Message.Location = New System.Drawing.Point(14, 256)
        Me.tb_Message.MaxLength = 150
        Me.tb_Message.Multiline = True
        Me.tb_Message.Name = "tb_Message"
        Me.tb_Message.Size = New System.Drawing.Size(428, 66)
        Me.tb_Message.TabIndex = 3
        '
        'lblApprovalMsg
        '
        Me.lblApprovalMsg.AutoSize = True
        Me.lblApprovalMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblApprovalMsg.Location = New System.Drawing.Point(12, 239)
        Me.lblApprovalMsg.Name = "lblApprovalMsg"
        Me.lblApprovalMsg.Size = New System.Drawing.Size(123, 14)
        Me.lblApprovalMsg.TabIndex = 2
        Me.lblApprovalMsg.Text = "Approval message"
        '
        'cb_RequiresEA
        '
        Me.cb_RequiresEA.BackColor = System.Drawing.Color.Transparent
        Me.cb_RequiresEA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_RequiresEA.Checked = True
        Me.cb_RequiresEA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_RequiresEA.Location = New System.Drawing.Point(12, 98)
        Me.cb_RequiresEA.Name = "cb_RequiresEA"
        Me.cb_RequiresEA.Size = New System.Drawing.Size(225, 23)
        Me.cb_RequiresEA.TabIndex = 0
        Me.cb_RequiresEA.Text = "Requires e-Approval"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 14)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "File"
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.SystemColors.Window
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileName.Location = New System.Drawing.Point(12, 25)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(428, 70)
        Me.lblFileName.TabIndex = 6
        '
        'RdoGenApproval
        '
        Me.RdoGenApproval.AutoSize = True
        Me.RdoGenApproval.Checked = True
        Me.RdoGenApproval.Location = New System.Drawing.Point(15, 160)
        Me.RdoGenApproval.Name = "RdoGenApproval"
        Me.RdoGenApproval.Size = New System.Drawing.Size(219, 18)
        Me.RdoGenApproval.TabIndex = 8
        Me.RdoGenApproval.TabStop = True
        Me.RdoGenApproval.Text = "Use generic approval message"
        Me.RdoGenApproval.UseVisualStyleBackColor = True
        '
        'RdoTaxApproval
        '
        Me.RdoTaxApproval.AutoSize = True
        Me.RdoTaxApproval.Location = New System.Drawing.Point(16, 186)
        Me.RdoTaxApproval.Name = "RdoTaxApproval"
        Me.RdoTaxApproval.Size = New System.Drawing.Size(177, 18)
        Me.RdoTaxApproval.TabIndex = 9
        Me.RdoTaxApproval.Text = "Use tax return message"
        Me.RdoTaxApproval.UseVisualStyleBackColor = True
        '
        'RdoCustomApproval
        '
        Me.RdoCustomApproval.AutoSize = True
        Me.RdoCustomApproval.Location = New System.Drawing.Point(16, 214)
        Me.RdoCustomApproval.Name = "RdoCustomApproval"
        Me.RdoCustomApproval.Size = New System.Drawing.Size(159, 18)
        Me.RdoCustomApproval.TabIndex = 10
        Me.RdoCustomApproval.Text = "Use custom message"
        Me.RdoCustomApproval.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(456, 14)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Choose an appropriate signing statement to appear on the coversheet"
        '
        'frmApproval
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 378)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RdoCustomApproval)
        Me.Controls.Add(Me.RdoTaxApproval)
        Me.Controls.Add(Me.RdoGenApproval)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cb_RequiresEA)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.tb_Message)
        Me.Controls.Add(Me.lblApprovalMsg)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmApproval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BRAROZO OpenSpace Approval"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents tb_Message As System.Windows.Forms.TextBox
    Friend WithEvents lblApprovalMsg As System.Windows.Forms.Label
    Friend WithEvents cb_RequiresEA As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents RdoGenApproval As System.Windows.Forms.RadioButton
    Friend WithEvents RdoTaxApproval As System.Windows.Forms.RadioButton
    Friend WithEvents RdoCustomApproval As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
