<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOfficerSelection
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
        Me.components = New System.ComponentModel.Container()
        Dim cboOfficers_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOfficerSelection))
        Me.btnCancel = New Janus.Windows.EditControls.UIButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnContinue = New Janus.Windows.EditControls.UIButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVenue = New System.Windows.Forms.TextBox()
        Me.dtMeeting = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboChairman = New Janus.Windows.EditControls.UIComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboOfficers = New Janus.Windows.GridEX.EditControls.CheckedComboBox()
        Me.gbxDetails = New System.Windows.Forms.GroupBox()
        Me.lblTemplate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnMinutesTemplate = New Janus.Windows.EditControls.UIButton()
        Me.chkEvents = New Janus.Windows.EditControls.UICheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.gbxDetails.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.close
        Me.btnCancel.Location = New System.Drawing.Point(411, 280)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 33)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Close"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Date of the Meeting"
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContinue.Image = My.Resources.Resources._return
        Me.btnContinue.Location = New System.Drawing.Point(262, 280)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(143, 33)
        Me.btnContinue.TabIndex = 15
        Me.btnContinue.Text = "Generate Minutes"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(319, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Venue "
        '
        'txtVenue
        '
        Me.txtVenue.Location = New System.Drawing.Point(322, 41)
        Me.txtVenue.Multiline = True
        Me.txtVenue.Name = "txtVenue"
        Me.txtVenue.Size = New System.Drawing.Size(157, 75)
        Me.txtVenue.TabIndex = 17
        '
        'dtMeeting
        '
        Me.dtMeeting.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.dtMeeting.Location = New System.Drawing.Point(17, 151)
        Me.dtMeeting.Name = "dtMeeting"
        Me.dtMeeting.Size = New System.Drawing.Size(118, 20)
        Me.dtMeeting.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(319, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(146, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Chairman / Signed by Officer "
        '
        'cboChairman
        '
        Me.cboChairman.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboChairman.Location = New System.Drawing.Point(322, 151)
        Me.cboChairman.Name = "cboChairman"
        Me.cboChairman.Size = New System.Drawing.Size(157, 20)
        Me.cboChairman.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Officers Present"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(17, 41)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(272, 20)
        Me.txtSubject.TabIndex = 31
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = " Subject"
        '
        'cboOfficers
        '
        Me.cboOfficers.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cboOfficers_DesignTimeLayout.LayoutString = resources.GetString("cboOfficers_DesignTimeLayout.LayoutString")
        Me.cboOfficers.DesignTimeLayout = cboOfficers_DesignTimeLayout
        Me.cboOfficers.Location = New System.Drawing.Point(17, 96)
        Me.cboOfficers.Name = "cboOfficers"
        Me.cboOfficers.SaveSettings = False
        Me.cboOfficers.Size = New System.Drawing.Size(272, 20)
        Me.cboOfficers.TabIndex = 37
        Me.cboOfficers.ValuesDataMember = Nothing
        '
        'gbxDetails
        '
        Me.gbxDetails.Controls.Add(Me.lblTemplate)
        Me.gbxDetails.Controls.Add(Me.Label1)
        Me.gbxDetails.Controls.Add(Me.btnMinutesTemplate)
        Me.gbxDetails.Controls.Add(Me.Label8)
        Me.gbxDetails.Controls.Add(Me.cboOfficers)
        Me.gbxDetails.Controls.Add(Me.cboChairman)
        Me.gbxDetails.Controls.Add(Me.txtSubject)
        Me.gbxDetails.Controls.Add(Me.Label5)
        Me.gbxDetails.Controls.Add(Me.Label7)
        Me.gbxDetails.Controls.Add(Me.txtVenue)
        Me.gbxDetails.Controls.Add(Me.dtMeeting)
        Me.gbxDetails.Controls.Add(Me.Label4)
        Me.gbxDetails.Controls.Add(Me.Label3)
        Me.gbxDetails.Location = New System.Drawing.Point(12, 21)
        Me.gbxDetails.Name = "gbxDetails"
        Me.gbxDetails.Size = New System.Drawing.Size(497, 253)
        Me.gbxDetails.TabIndex = 38
        Me.gbxDetails.TabStop = False
        Me.gbxDetails.Text = "Meeting Details "
        '
        'lblTemplate
        '
        Me.lblTemplate.BackColor = System.Drawing.SystemColors.Info
        Me.lblTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTemplate.Location = New System.Drawing.Point(108, 201)
        Me.lblTemplate.Name = "lblTemplate"
        Me.lblTemplate.Size = New System.Drawing.Size(369, 42)
        Me.lblTemplate.TabIndex = 41
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(14, 185)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(237, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Select a Template before generating the Minutes"
        '
        'btnMinutesTemplate
        '
        Me.btnMinutesTemplate.Image = My.Resources.Resources.preview
        Me.btnMinutesTemplate.Location = New System.Drawing.Point(17, 201)
        Me.btnMinutesTemplate.Name = "btnMinutesTemplate"
        Me.btnMinutesTemplate.Size = New System.Drawing.Size(77, 33)
        Me.btnMinutesTemplate.TabIndex = 38
        Me.btnMinutesTemplate.Text = "Template"
        '
        'chkEvents
        '
        Me.chkEvents.Location = New System.Drawing.Point(163, 285)
        Me.chkEvents.Name = "chkEvents"
        Me.chkEvents.Size = New System.Drawing.Size(94, 23)
        Me.chkEvents.TabIndex = 40
        Me.chkEvents.Text = "With Events"
        Me.chkEvents.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmOfficerSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 325)
        Me.Controls.Add(Me.chkEvents)
        Me.Controls.Add(Me.gbxDetails)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOfficerSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Minutes"
        Me.gbxDetails.ResumeLayout(False)
        Me.gbxDetails.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnContinue As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVenue As System.Windows.Forms.TextBox
    Friend WithEvents dtMeeting As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboChairman As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboOfficers As Janus.Windows.GridEX.EditControls.CheckedComboBox
    Friend WithEvents gbxDetails As System.Windows.Forms.GroupBox
    Friend WithEvents btnMinutesTemplate As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkEvents As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
