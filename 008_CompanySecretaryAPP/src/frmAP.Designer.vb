<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAP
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
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_Defer = New Janus.Windows.EditControls.UIButton()
        Me.btn_Save = New Janus.Windows.EditControls.UIButton()
        Me.btn_Close = New Janus.Windows.EditControls.UIButton()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtp_Start = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtp_End = New Janus.Windows.CalendarCombo.CalendarCombo()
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
        JanusColorScheme1.OfficeColorScheme = Janus.Windows.Common.OfficeColorScheme.Custom
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.UseThemes = False
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
        JanusColorScheme1.WindowColor = System.Drawing.Color.White
        JanusColorScheme1.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.DefaultColorScheme = "Lanviria"
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Defer)
        Me.pnlButtons.Controls.Add(Me.btn_Save)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 134)
        Me.pnlButtons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(387, 59)
        Me.pnlButtons.TabIndex = 2
        '
        'btn_Defer
        '
        Me.btn_Defer.Location = New System.Drawing.Point(136, 18)
        Me.btn_Defer.Name = "btn_Defer"
        Me.btn_Defer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Defer.TabIndex = 2
        Me.btn_Defer.Text = "&Defer"
        Me.btn_Defer.ToolTipText = "Defer the start of this job. The job will appear in your Unscheduled Jobs area on" & _
    " the main screen."
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(217, 18)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 1
        Me.btn_Save.Text = "&Start"
        Me.btn_Save.ToolTipText = "Start this job now."
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(298, 18)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 12)
        Me.lblName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(0, 14)
        Me.lblName.TabIndex = 3
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 34)
        Me.lblType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(0, 14)
        Me.lblType.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 68)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 14)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Period start"
        '
        'dtp_Start
        '
        Me.dtp_Start.BorderStyle = CType(1, Janus.Windows.CalendarCombo.BorderStyle)
        Me.dtp_Start.DropDownCalendar.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_Start.Location = New System.Drawing.Point(162, 64)
        Me.dtp_Start.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtp_Start.Name = "dtp_Start"
        Me.dtp_Start.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_Start.Size = New System.Drawing.Size(157, 22)
        Me.dtp_Start.TabIndex = 6
        Me.dtp_Start.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 102)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Period end"
        '
        'dtp_End
        '
        Me.dtp_End.BorderStyle = CType(1, Janus.Windows.CalendarCombo.BorderStyle)
        Me.dtp_End.DropDownCalendar.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_End.Location = New System.Drawing.Point(162, 98)
        Me.dtp_End.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtp_End.Name = "dtp_End"
        Me.dtp_End.OfficeColorScheme = CType(4, Janus.Windows.CalendarCombo.OfficeColorScheme)
        Me.dtp_End.Size = New System.Drawing.Size(157, 22)
        Me.dtp_End.TabIndex = 8
        Me.dtp_End.VisualStyleManager = Me.VisualStyleManager1
        '
        'frmAP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(387, 193)
        Me.Controls.Add(Me.dtp_End)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtp_Start)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Accounts Production"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Defer As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtp_Start As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtp_End As Janus.Windows.CalendarCombo.CalendarCombo
End Class
