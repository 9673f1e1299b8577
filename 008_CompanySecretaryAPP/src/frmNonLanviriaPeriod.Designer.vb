<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNonLanviriaPeriod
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
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.ep_NonLanviria = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_Defer = New Janus.Windows.EditControls.UIButton()
        Me.btn_Close = New Janus.Windows.EditControls.UIButton()
        Me.btn_Save = New Janus.Windows.EditControls.UIButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtp_End = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.dtp_Start = New Janus.Windows.CalendarCombo.CalendarCombo()
        CType(Me.ep_NonLanviria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.ActiveCaptionColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        JanusColorScheme1.ActiveCaptionTextColor = System.Drawing.Color.White
        JanusColorScheme1.ControlColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(209, Byte), Integer))
        JanusColorScheme1.ControlDarkColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer))
        JanusColorScheme1.ControlTextColor = System.Drawing.Color.Black
        JanusColorScheme1.DisabledColor = System.Drawing.Color.Silver
        JanusColorScheme1.GrayTextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer))
        JanusColorScheme1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        JanusColorScheme1.HighlightTextColor = System.Drawing.Color.Black
        JanusColorScheme1.InfoColor = System.Drawing.Color.White
        JanusColorScheme1.InfoTextColor = System.Drawing.Color.Black
        JanusColorScheme1.MenuColor = System.Drawing.Color.White
        JanusColorScheme1.MenuTextColor = System.Drawing.Color.Black
        JanusColorScheme1.Name = "Lanviria"
        JanusColorScheme1.OfficeColorScheme = CType(4, Janus.Windows.Common.OfficeColorScheme)
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.UseThemes = False
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
        JanusColorScheme1.WindowColor = System.Drawing.Color.White
        JanusColorScheme1.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.DefaultColorScheme = "Lanviria"
        '
        'ep_NonLanviria
        '
        Me.ep_NonLanviria.ContainerControl = Me
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Defer)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Controls.Add(Me.btn_Save)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 88)
        Me.pnlButtons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(387, 59)
        Me.pnlButtons.TabIndex = 3
        '
        'btn_Defer
        '
        Me.btn_Defer.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Defer.Location = New System.Drawing.Point(136, 18)
        Me.btn_Defer.Name = "btn_Defer"
        Me.btn_Defer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Defer.TabIndex = 2
        Me.btn_Defer.Text = "&Defer"
        Me.btn_Defer.ToolTipText = "Defer the start of this job. The job will appear in your Unscheduled Jobs area o" & _
            "n the main screen."
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(298, 18)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "&Close"
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.Location = New System.Drawing.Point(217, 18)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 0
        Me.btn_Save.Text = "&Start"
        Me.btn_Save.ToolTipText = "Start this job now."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 53)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "End Date"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(12, 16)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 14)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Start Date"
        '
        'dtp_End
        '
        Me.dtp_End.BorderStyle = CType(1, Janus.Windows.CalendarCombo.BorderStyle)
        Me.dtp_End.DropDownCalendar.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_End.Location = New System.Drawing.Point(162, 50)
        Me.dtp_End.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtp_End.Name = "dtp_End"
        Me.dtp_End.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_End.Size = New System.Drawing.Size(157, 22)
        Me.dtp_End.TabIndex = 1
        Me.dtp_End.VisualStyleManager = Me.VisualStyleManager1
        '
        'dtp_Start
        '
        Me.dtp_Start.BorderStyle = CType(1, Janus.Windows.CalendarCombo.BorderStyle)
        Me.dtp_Start.DropDownCalendar.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_Start.Location = New System.Drawing.Point(162, 12)
        Me.dtp_Start.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtp_Start.Name = "dtp_Start"
        Me.dtp_Start.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_Start.Size = New System.Drawing.Size(157, 22)
        Me.dtp_Start.TabIndex = 0
        Me.dtp_Start.VisualStyleManager = Me.VisualStyleManager1
        '
        'frmNonLanviriaPeriod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 147)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dtp_End)
        Me.Controls.Add(Me.dtp_Start)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNonLanviriaPeriod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Non Lanviria With Period"
        CType(Me.ep_NonLanviria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents ep_NonLanviria As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtp_End As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtp_Start As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btn_Defer As Janus.Windows.EditControls.UIButton
End Class
