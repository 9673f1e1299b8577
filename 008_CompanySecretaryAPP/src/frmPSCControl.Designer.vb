<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPSCControl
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_PDF = New System.Windows.Forms.Button
        Me.btn_Print = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.cb_CurrentYear = New System.Windows.Forms.CheckBox
        Me.cc_PSCRegUpto = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.lbl_UpTo = New System.Windows.Forms.Label
        Me.grb_RegisterState = New Janus.Windows.EditControls.UIGroupBox
        Me.grp_PSCUse = New Janus.Windows.EditControls.UIGroupBox
        Me.rb_External = New Janus.Windows.EditControls.UIRadioButton
        Me.rb_Internal = New Janus.Windows.EditControls.UIRadioButton
        Me.Panel1.SuspendLayout()
        CType(Me.grb_RegisterState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb_RegisterState.SuspendLayout()
        CType(Me.grp_PSCUse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_PSCUse.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.Controls.Add(Me.btn_PDF)
        Me.Panel1.Controls.Add(Me.btn_Print)
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 101)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(491, 65)
        Me.Panel1.TabIndex = 0
        '
        'btn_PDF
        '
        Me.btn_PDF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_PDF.Location = New System.Drawing.Point(267, 19)
        Me.btn_PDF.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_PDF.Name = "btn_PDF"
        Me.btn_PDF.Size = New System.Drawing.Size(100, 25)
        Me.btn_PDF.TabIndex = 2
        Me.btn_PDF.Text = "P&DF"
        Me.btn_PDF.UseVisualStyleBackColor = True
        '
        'btn_Print
        '
        Me.btn_Print.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Print.Location = New System.Drawing.Point(157, 19)
        Me.btn_Print.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(100, 25)
        Me.btn_Print.TabIndex = 1
        Me.btn_Print.Text = "&Preview"
        Me.btn_Print.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.Location = New System.Drawing.Point(377, 19)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(100, 25)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'cb_CurrentYear
        '
        Me.cb_CurrentYear.BackColor = System.Drawing.Color.Transparent
        Me.cb_CurrentYear.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_CurrentYear.Checked = True
        Me.cb_CurrentYear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_CurrentYear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb_CurrentYear.Location = New System.Drawing.Point(20, 30)
        Me.cb_CurrentYear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_CurrentYear.Name = "cb_CurrentYear"
        Me.cb_CurrentYear.Size = New System.Drawing.Size(225, 18)
        Me.cb_CurrentYear.TabIndex = 1
        Me.cb_CurrentYear.Text = "Current PSC register"
        Me.cb_CurrentYear.UseVisualStyleBackColor = False
        '
        'cc_PSCRegUpto
        '
        Me.cc_PSCRegUpto.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.cc_PSCRegUpto.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.cc_PSCRegUpto.Enabled = False
        Me.cc_PSCRegUpto.FlatBorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cc_PSCRegUpto.Location = New System.Drawing.Point(234, 61)
        Me.cc_PSCRegUpto.Name = "cc_PSCRegUpto"
        Me.cc_PSCRegUpto.Size = New System.Drawing.Size(109, 22)
        Me.cc_PSCRegUpto.TabIndex = 2
        Me.cc_PSCRegUpto.ThemedAreas = Janus.Windows.CalendarCombo.ThemedArea.None
        '
        'lbl_UpTo
        '
        Me.lbl_UpTo.AutoSize = True
        Me.lbl_UpTo.Enabled = False
        Me.lbl_UpTo.Location = New System.Drawing.Point(21, 65)
        Me.lbl_UpTo.Name = "lbl_UpTo"
        Me.lbl_UpTo.Size = New System.Drawing.Size(122, 14)
        Me.lbl_UpTo.TabIndex = 3
        Me.lbl_UpTo.Text = "PSC register up to"
        '
        'grb_RegisterState
        '
        Me.grb_RegisterState.BackColor = System.Drawing.Color.Transparent
        Me.grb_RegisterState.BorderColor = System.Drawing.Color.Transparent
        Me.grb_RegisterState.Controls.Add(Me.cb_CurrentYear)
        Me.grb_RegisterState.Controls.Add(Me.lbl_UpTo)
        Me.grb_RegisterState.Controls.Add(Me.cc_PSCRegUpto)
        Me.grb_RegisterState.Location = New System.Drawing.Point(12, 12)
        Me.grb_RegisterState.Name = "grb_RegisterState"
        Me.grb_RegisterState.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Gray
        Me.grb_RegisterState.Size = New System.Drawing.Size(467, 20)
        Me.grb_RegisterState.TabIndex = 4
        Me.grb_RegisterState.Text = "Register State"
        Me.grb_RegisterState.UseThemes = False
        Me.grb_RegisterState.Visible = False
        Me.grb_RegisterState.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'grp_PSCUse
        '
        Me.grp_PSCUse.BackColor = System.Drawing.Color.Transparent
        Me.grp_PSCUse.BorderColor = System.Drawing.Color.Transparent
        Me.grp_PSCUse.Controls.Add(Me.rb_External)
        Me.grp_PSCUse.Controls.Add(Me.rb_Internal)
        Me.grp_PSCUse.Location = New System.Drawing.Point(10, 12)
        Me.grp_PSCUse.Name = "grp_PSCUse"
        Me.grp_PSCUse.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Gray
        Me.grp_PSCUse.Size = New System.Drawing.Size(467, 68)
        Me.grp_PSCUse.TabIndex = 5
        Me.grp_PSCUse.Text = "Include residential address and date of birth?"
        Me.grp_PSCUse.UseThemes = False
        Me.grp_PSCUse.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'rb_External
        '
        Me.rb_External.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_External.Location = New System.Drawing.Point(95, 27)
        Me.rb_External.Name = "rb_External"
        Me.rb_External.Size = New System.Drawing.Size(50, 23)
        Me.rb_External.TabIndex = 1
        Me.rb_External.Text = "No"
        '
        'rb_Internal
        '
        Me.rb_Internal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_Internal.Checked = True
        Me.rb_Internal.Location = New System.Drawing.Point(13, 27)
        Me.rb_Internal.Name = "rb_Internal"
        Me.rb_Internal.Size = New System.Drawing.Size(52, 23)
        Me.rb_Internal.TabIndex = 0
        Me.rb_Internal.TabStop = True
        Me.rb_Internal.Text = "Yes"
        '
        'frmPSCControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 166)
        Me.Controls.Add(Me.grp_PSCUse)
        Me.Controls.Add(Me.grb_RegisterState)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPSCControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PSC Register"
        Me.Panel1.ResumeLayout(False)
        CType(Me.grb_RegisterState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb_RegisterState.ResumeLayout(False)
        Me.grb_RegisterState.PerformLayout()
        CType(Me.grp_PSCUse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_PSCUse.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents btn_PDF As System.Windows.Forms.Button
    Friend WithEvents cb_CurrentYear As System.Windows.Forms.CheckBox
    Friend WithEvents cc_PSCRegUpto As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lbl_UpTo As System.Windows.Forms.Label
    Friend WithEvents grb_RegisterState As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents grp_PSCUse As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rb_External As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_Internal As Janus.Windows.EditControls.UIRadioButton
End Class
