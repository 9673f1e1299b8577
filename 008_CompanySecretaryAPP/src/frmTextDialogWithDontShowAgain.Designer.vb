<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextDialogWithDontShowAgain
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
        Me.pnl_Buttons = New System.Windows.Forms.Panel()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.cb_DontShowAgain = New Janus.Windows.EditControls.UICheckBox()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.rtb_Display = New System.Windows.Forms.RichTextBox()
        Me.pnl_Buttons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_Buttons
        '
        Me.pnl_Buttons.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.pnl_Buttons.Controls.Add(Me.btn_Print)
        Me.pnl_Buttons.Controls.Add(Me.cb_DontShowAgain)
        Me.pnl_Buttons.Controls.Add(Me.btn_Close)
        Me.pnl_Buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_Buttons.Location = New System.Drawing.Point(0, 554)
        Me.pnl_Buttons.Margin = New System.Windows.Forms.Padding(7, 3, 7, 3)
        Me.pnl_Buttons.Name = "pnl_Buttons"
        Me.pnl_Buttons.Size = New System.Drawing.Size(547, 56)
        Me.pnl_Buttons.TabIndex = 10
        '
        'btn_Print
        '
        Me.btn_Print.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Print.Location = New System.Drawing.Point(363, 17)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(83, 23)
        Me.btn_Print.TabIndex = 2
        Me.btn_Print.Text = "Print"
        Me.btn_Print.UseVisualStyleBackColor = True
        '
        'cb_DontShowAgain
        '
        Me.cb_DontShowAgain.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_DontShowAgain.Location = New System.Drawing.Point(12, 16)
        Me.cb_DontShowAgain.Name = "cb_DontShowAgain"
        Me.cb_DontShowAgain.Size = New System.Drawing.Size(104, 23)
        Me.cb_DontShowAgain.TabIndex = 1
        Me.cb_DontShowAgain.Text = "Don't show again"
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Close.Location = New System.Drawing.Point(452, 17)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(83, 23)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'rtb_Display
        '
        Me.rtb_Display.BackColor = System.Drawing.SystemColors.Window
        Me.rtb_Display.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_Display.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_Display.Location = New System.Drawing.Point(0, 0)
        Me.rtb_Display.Name = "rtb_Display"
        Me.rtb_Display.ReadOnly = True
        Me.rtb_Display.Size = New System.Drawing.Size(547, 554)
        Me.rtb_Display.TabIndex = 11
        Me.rtb_Display.Text = ""
        '
        'frmTextDialogWithDontShowAgain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 610)
        Me.Controls.Add(Me.rtb_Display)
        Me.Controls.Add(Me.pnl_Buttons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTextDialogWithDontShowAgain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Walk-through"
        Me.pnl_Buttons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_Buttons As System.Windows.Forms.Panel
    Friend WithEvents cb_DontShowAgain As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents rtb_Display As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_Print As System.Windows.Forms.Button
End Class
