<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP11D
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
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btn_Defer = New Janus.Windows.EditControls.UIButton
        Me.btn_Save = New Janus.Windows.EditControls.UIButton
        Me.btn_Close = New Janus.Windows.EditControls.UIButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Defer)
        Me.pnlButtons.Controls.Add(Me.btn_Save)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 90)
        Me.pnlButtons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(361, 59)
        Me.pnlButtons.TabIndex = 2
        '
        'btn_Defer
        '
        Me.btn_Defer.Location = New System.Drawing.Point(114, 18)
        Me.btn_Defer.Name = "btn_Defer"
        Me.btn_Defer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Defer.TabIndex = 4
        Me.btn_Defer.Text = "&Defer"
        Me.btn_Defer.ToolTipText = "Defer the start of this job. The job will appear in your Unscheduled Jobs area o" & _
            "n the main screen."
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(195, 18)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 3
        Me.btn_Save.Text = "&Start"
        Me.btn_Save.ToolTipText = "Start this job now."
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(276, 18)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "&Close"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Create a P11D as an employer for :"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(13, 41)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(49, 14)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "Label2"
        '
        'frmP11D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(361, 149)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmP11D"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "P11D"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btn_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Defer As Janus.Windows.EditControls.UIButton
End Class
