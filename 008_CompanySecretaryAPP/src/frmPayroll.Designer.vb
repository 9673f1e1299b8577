<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayroll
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayroll))
        Dim cbo_MonthlyP_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim cbo_LunarP_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim cbo_FortnightlyP_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_Defer = New Janus.Windows.EditControls.UIButton()
        Me.btn_Save = New Janus.Windows.EditControls.UIButton()
        Me.btn_Close = New Janus.Windows.EditControls.UIButton()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.cb_Weekly = New Janus.Windows.EditControls.UICheckBox()
        Me.cb_Fortnightly = New Janus.Windows.EditControls.UICheckBox()
        Me.cb_Lunar = New Janus.Windows.EditControls.UICheckBox()
        Me.cb_Monthly = New Janus.Windows.EditControls.UICheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtp_Weekly = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.dtp_Fortnightly = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.dtp_Lunar = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.dtp_Monthly = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbo_WeekP = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbo_MonthlyP = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cbo_LunarP = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cbo_FortnightlyP = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.pnlButtons.SuspendLayout()
        CType(Me.cbo_WeekP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbo_MonthlyP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbo_LunarP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbo_FortnightlyP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Defer)
        Me.pnlButtons.Controls.Add(Me.btn_Save)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlButtons.Location = New System.Drawing.Point(0, 191)
        Me.pnlButtons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(528, 59)
        Me.pnlButtons.TabIndex = 2
        '
        'btn_Defer
        '
        Me.btn_Defer.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Defer.Location = New System.Drawing.Point(277, 18)
        Me.btn_Defer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Defer.Name = "btn_Defer"
        Me.btn_Defer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Defer.TabIndex = 0
        Me.btn_Defer.Text = "&Defer"
        Me.btn_Defer.ToolTipText = "Defer the start of this job. The job will appear in your Unscheduled Jobs area o" & _
            "n the main screen."
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.Location = New System.Drawing.Point(360, 18)
        Me.btn_Save.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 1
        Me.btn_Save.Text = "&Start"
        Me.btn_Save.ToolTipText = "Start this job now."
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(441, 18)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "&Close"
        '
        'JanusColorScheme1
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
        JanusColorScheme1.OfficeColorScheme = Janus.Windows.Common.OfficeColorScheme.Black_Silver
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.UseThemes = False
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
        JanusColorScheme1.WindowColor = System.Drawing.Color.White
        JanusColorScheme1.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.DefaultColorScheme = "Lanviria"
        '
        'cb_Weekly
        '
        Me.cb_Weekly.BackColor = System.Drawing.Color.Transparent
        Me.cb_Weekly.Location = New System.Drawing.Point(16, 38)
        Me.cb_Weekly.Name = "cb_Weekly"
        Me.cb_Weekly.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Black_Silver
        Me.cb_Weekly.Size = New System.Drawing.Size(138, 23)
        Me.cb_Weekly.TabIndex = 1
        Me.cb_Weekly.Text = "Weekly"
        Me.cb_Weekly.VisualStyleManager = Me.VisualStyleManager1
        '
        'cb_Fortnightly
        '
        Me.cb_Fortnightly.BackColor = System.Drawing.Color.Transparent
        Me.cb_Fortnightly.Location = New System.Drawing.Point(16, 78)
        Me.cb_Fortnightly.Name = "cb_Fortnightly"
        Me.cb_Fortnightly.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Black_Silver
        Me.cb_Fortnightly.Size = New System.Drawing.Size(138, 23)
        Me.cb_Fortnightly.TabIndex = 4
        Me.cb_Fortnightly.Text = "Fortnightly"
        Me.cb_Fortnightly.VisualStyleManager = Me.VisualStyleManager1
        '
        'cb_Lunar
        '
        Me.cb_Lunar.BackColor = System.Drawing.Color.Transparent
        Me.cb_Lunar.Location = New System.Drawing.Point(16, 116)
        Me.cb_Lunar.Name = "cb_Lunar"
        Me.cb_Lunar.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Black_Silver
        Me.cb_Lunar.Size = New System.Drawing.Size(138, 23)
        Me.cb_Lunar.TabIndex = 7
        Me.cb_Lunar.Text = "Lunar (4 weeks)"
        Me.cb_Lunar.VisualStyleManager = Me.VisualStyleManager1
        '
        'cb_Monthly
        '
        Me.cb_Monthly.BackColor = System.Drawing.Color.Transparent
        Me.cb_Monthly.Location = New System.Drawing.Point(16, 155)
        Me.cb_Monthly.Name = "cb_Monthly"
        Me.cb_Monthly.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Black_Silver
        Me.cb_Monthly.Size = New System.Drawing.Size(138, 23)
        Me.cb_Monthly.TabIndex = 10
        Me.cb_Monthly.Text = "Monthly"
        Me.cb_Monthly.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 14)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Payment Frequency"
        '
        'dtp_Weekly
        '
        Me.dtp_Weekly.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.dtp_Weekly.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Weekly.Enabled = False
        Me.dtp_Weekly.Location = New System.Drawing.Point(184, 40)
        Me.dtp_Weekly.Name = "dtp_Weekly"
        Me.dtp_Weekly.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Weekly.Size = New System.Drawing.Size(126, 22)
        Me.dtp_Weekly.TabIndex = 2
        Me.dtp_Weekly.VisualStyleManager = Me.VisualStyleManager1
        '
        'dtp_Fortnightly
        '
        Me.dtp_Fortnightly.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.dtp_Fortnightly.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Fortnightly.Enabled = False
        Me.dtp_Fortnightly.Location = New System.Drawing.Point(184, 79)
        Me.dtp_Fortnightly.Name = "dtp_Fortnightly"
        Me.dtp_Fortnightly.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Fortnightly.Size = New System.Drawing.Size(126, 22)
        Me.dtp_Fortnightly.TabIndex = 5
        Me.dtp_Fortnightly.VisualStyleManager = Me.VisualStyleManager1
        '
        'dtp_Lunar
        '
        Me.dtp_Lunar.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.dtp_Lunar.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Lunar.Enabled = False
        Me.dtp_Lunar.Location = New System.Drawing.Point(184, 117)
        Me.dtp_Lunar.Name = "dtp_Lunar"
        Me.dtp_Lunar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Lunar.Size = New System.Drawing.Size(126, 22)
        Me.dtp_Lunar.TabIndex = 8
        Me.dtp_Lunar.VisualStyleManager = Me.VisualStyleManager1
        '
        'dtp_Monthly
        '
        Me.dtp_Monthly.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.FixedSingle
        Me.dtp_Monthly.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Monthly.Enabled = False
        Me.dtp_Monthly.Location = New System.Drawing.Point(184, 156)
        Me.dtp_Monthly.Name = "dtp_Monthly"
        Me.dtp_Monthly.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Black_Silver
        Me.dtp_Monthly.Size = New System.Drawing.Size(126, 22)
        Me.dtp_Monthly.TabIndex = 11
        Me.dtp_Monthly.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(186, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 14)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Payroll Date"
        '
        'cbo_WeekP
        '
        Me.cbo_WeekP.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        GridEXLayout1.LayoutString = resources.GetString("cbo_WeekP_DesignTimeLayout.LayoutString")
        Me.cbo_WeekP.DesignTimeLayout = GridEXLayout1
        Me.cbo_WeekP.Enabled = False
        Me.cbo_WeekP.Location = New System.Drawing.Point(346, 40)
        Me.cbo_WeekP.Name = "cbo_WeekP"
        Me.cbo_WeekP.SelectedIndex = -1
        Me.cbo_WeekP.SelectedItem = Nothing
        Me.cbo_WeekP.Size = New System.Drawing.Size(153, 22)
        Me.cbo_WeekP.TabIndex = 3
        Me.cbo_WeekP.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(346, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 14)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Payroll Period"
        '
        'cbo_MonthlyP
        '
        Me.cbo_MonthlyP.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        cbo_MonthlyP_DesignTimeLayout.LayoutString = resources.GetString("cbo_MonthlyP_DesignTimeLayout.LayoutString")
        Me.cbo_MonthlyP.DesignTimeLayout = cbo_MonthlyP_DesignTimeLayout
        Me.cbo_MonthlyP.Enabled = False
        Me.cbo_MonthlyP.Location = New System.Drawing.Point(346, 156)
        Me.cbo_MonthlyP.Name = "cbo_MonthlyP"
        Me.cbo_MonthlyP.SelectedIndex = -1
        Me.cbo_MonthlyP.SelectedItem = Nothing
        Me.cbo_MonthlyP.Size = New System.Drawing.Size(153, 22)
        Me.cbo_MonthlyP.TabIndex = 12
        Me.cbo_MonthlyP.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_LunarP
        '
        Me.cbo_LunarP.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        cbo_LunarP_DesignTimeLayout.LayoutString = resources.GetString("cbo_LunarP_DesignTimeLayout.LayoutString")
        Me.cbo_LunarP.DesignTimeLayout = cbo_LunarP_DesignTimeLayout
        Me.cbo_LunarP.Enabled = False
        Me.cbo_LunarP.Location = New System.Drawing.Point(345, 117)
        Me.cbo_LunarP.Name = "cbo_LunarP"
        Me.cbo_LunarP.SelectedIndex = -1
        Me.cbo_LunarP.SelectedItem = Nothing
        Me.cbo_LunarP.Size = New System.Drawing.Size(153, 22)
        Me.cbo_LunarP.TabIndex = 9
        Me.cbo_LunarP.VisualStyleManager = Me.VisualStyleManager1
        '
        'cbo_FortnightlyP
        '
        Me.cbo_FortnightlyP.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        cbo_FortnightlyP_DesignTimeLayout.LayoutString = resources.GetString("cbo_FortnightlyP_DesignTimeLayout.LayoutString")
        Me.cbo_FortnightlyP.DesignTimeLayout = cbo_FortnightlyP_DesignTimeLayout
        Me.cbo_FortnightlyP.Enabled = False
        Me.cbo_FortnightlyP.Location = New System.Drawing.Point(345, 79)
        Me.cbo_FortnightlyP.Name = "cbo_FortnightlyP"
        Me.cbo_FortnightlyP.SelectedIndex = -1
        Me.cbo_FortnightlyP.SelectedItem = Nothing
        Me.cbo_FortnightlyP.Size = New System.Drawing.Size(153, 22)
        Me.cbo_FortnightlyP.TabIndex = 6
        Me.cbo_FortnightlyP.VisualStyleManager = Me.VisualStyleManager1
        '
        'frmPayroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(528, 250)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbo_MonthlyP)
        Me.Controls.Add(Me.cbo_LunarP)
        Me.Controls.Add(Me.cbo_FortnightlyP)
        Me.Controls.Add(Me.cbo_WeekP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtp_Monthly)
        Me.Controls.Add(Me.dtp_Lunar)
        Me.Controls.Add(Me.dtp_Fortnightly)
        Me.Controls.Add(Me.dtp_Weekly)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cb_Monthly)
        Me.Controls.Add(Me.cb_Lunar)
        Me.Controls.Add(Me.cb_Fortnightly)
        Me.Controls.Add(Me.cb_Weekly)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPayroll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Payroll"
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.cbo_WeekP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbo_MonthlyP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbo_LunarP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbo_FortnightlyP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents btn_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents cb_Weekly As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cb_Fortnightly As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cb_Lunar As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cb_Monthly As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtp_Weekly As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtp_Fortnightly As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtp_Lunar As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtp_Monthly As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbo_WeekP As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_Defer As Janus.Windows.EditControls.UIButton
    Friend WithEvents cbo_MonthlyP As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cbo_LunarP As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cbo_FortnightlyP As Janus.Windows.GridEX.EditControls.MultiColumnCombo
End Class
