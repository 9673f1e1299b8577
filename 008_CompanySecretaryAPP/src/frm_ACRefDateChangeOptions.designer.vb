<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ACRefDateChangeOptions
    Inherits CompanySecretary_APP.frm_Master_BottomSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ACRefDateChangeOptions))
        Me.bt_Continue = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.gp_ExtFiveYears = New System.Windows.Forms.GroupBox
        Me.tb_ExtReasonCode = New System.Windows.Forms.TextBox
        Me.lb_ExtReasonCode = New System.Windows.Forms.Label
        Me.rad_Overseas = New System.Windows.Forms.RadioButton
        Me.rad_Parent = New System.Windows.Forms.RadioButton
        Me.rad_SecOfState = New System.Windows.Forms.RadioButton
        Me.rad_Admin = New System.Windows.Forms.RadioButton
        Me.rad_NA = New System.Windows.Forms.RadioButton
        Me.tb_OldDate = New System.Windows.Forms.MaskedTextBox
        Me.lb_OldDate = New System.Windows.Forms.Label
        Me.tb_NewDate = New System.Windows.Forms.MaskedTextBox
        Me.lb_NewDate = New System.Windows.Forms.Label
        Me.cb_Update = New System.Windows.Forms.CheckBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ln_OldDate = New System.Windows.Forms.LinkLabel
        Me.ln_NewDate = New System.Windows.Forms.LinkLabel
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gp_ExtFiveYears.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        '
        'Split_main.Panel1
        '
        Me.Split_main.Panel1.Controls.Add(Me.ln_NewDate)
        Me.Split_main.Panel1.Controls.Add(Me.ln_OldDate)
        Me.Split_main.Panel1.Controls.Add(Me.cb_Update)
        Me.Split_main.Panel1.Controls.Add(Me.tb_NewDate)
        Me.Split_main.Panel1.Controls.Add(Me.lb_NewDate)
        Me.Split_main.Panel1.Controls.Add(Me.tb_OldDate)
        Me.Split_main.Panel1.Controls.Add(Me.lb_OldDate)
        Me.Split_main.Panel1.Controls.Add(Me.gp_ExtFiveYears)
        '
        'Split_main.Panel2
        '
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Size = New System.Drawing.Size(434, 317)
        Me.Split_main.SplitterDistance = 255
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(434, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(434, 25)
        Me.lb_Title.Text = "Change of Accounting Reference Date"
        '
        'bt_Continue
        '
        Me.bt_Continue.Location = New System.Drawing.Point(120, 17)
        Me.bt_Continue.Name = "bt_Continue"
        Me.bt_Continue.Size = New System.Drawing.Size(90, 25)
        Me.bt_Continue.TabIndex = 2
        Me.bt_Continue.Text = "Continue"
        Me.bt_Continue.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_Cancel)
        Me.Panel1.Controls.Add(Me.bt_Continue)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 59)
        Me.Panel1.TabIndex = 1
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(216, 17)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.bt_Cancel.TabIndex = 3
        Me.bt_Cancel.Text = "Cancel"
        Me.bt_Cancel.UseVisualStyleBackColor = True
        '
        'gp_ExtFiveYears
        '
        Me.gp_ExtFiveYears.Controls.Add(Me.tb_ExtReasonCode)
        Me.gp_ExtFiveYears.Controls.Add(Me.lb_ExtReasonCode)
        Me.gp_ExtFiveYears.Controls.Add(Me.rad_Overseas)
        Me.gp_ExtFiveYears.Controls.Add(Me.rad_Parent)
        Me.gp_ExtFiveYears.Controls.Add(Me.rad_SecOfState)
        Me.gp_ExtFiveYears.Controls.Add(Me.rad_Admin)
        Me.gp_ExtFiveYears.Controls.Add(Me.rad_NA)
        Me.gp_ExtFiveYears.Location = New System.Drawing.Point(2, 83)
        Me.gp_ExtFiveYears.Name = "gp_ExtFiveYears"
        Me.gp_ExtFiveYears.Size = New System.Drawing.Size(417, 167)
        Me.gp_ExtFiveYears.TabIndex = 31
        Me.gp_ExtFiveYears.TabStop = False
        Me.gp_ExtFiveYears.Text = "If extending more than once in five years, list provisions relying on:"
        '
        'tb_ExtReasonCode
        '
        Me.tb_ExtReasonCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ExtReasonCode.Location = New System.Drawing.Point(266, 88)
        Me.tb_ExtReasonCode.MaxLength = 4
        Me.tb_ExtReasonCode.Multiline = True
        Me.tb_ExtReasonCode.Name = "tb_ExtReasonCode"
        Me.tb_ExtReasonCode.Size = New System.Drawing.Size(54, 20)
        Me.tb_ExtReasonCode.TabIndex = 60
        '
        'lb_ExtReasonCode
        '
        Me.lb_ExtReasonCode.AutoSize = True
        Me.lb_ExtReasonCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_ExtReasonCode.Location = New System.Drawing.Point(40, 88)
        Me.lb_ExtReasonCode.Name = "lb_ExtReasonCode"
        Me.lb_ExtReasonCode.Size = New System.Drawing.Size(212, 15)
        Me.lb_ExtReasonCode.TabIndex = 59
        Me.lb_ExtReasonCode.Text = "Extension Reason Code ( e-File only )"
        '
        'rad_Overseas
        '
        Me.rad_Overseas.AutoSize = True
        Me.rad_Overseas.Location = New System.Drawing.Point(6, 131)
        Me.rad_Overseas.Name = "rad_Overseas"
        Me.rad_Overseas.Size = New System.Drawing.Size(275, 17)
        Me.rad_Overseas.TabIndex = 4
        Me.rad_Overseas.TabStop = True
        Me.rad_Overseas.Text = "The form is being submitted by an overseas company"
        Me.rad_Overseas.UseVisualStyleBackColor = True
        '
        'rad_Parent
        '
        Me.rad_Parent.AutoSize = True
        Me.rad_Parent.Location = New System.Drawing.Point(6, 108)
        Me.rad_Parent.Name = "rad_Parent"
        Me.rad_Parent.Size = New System.Drawing.Size(388, 17)
        Me.rad_Parent.TabIndex = 3
        Me.rad_Parent.TabStop = True
        Me.rad_Parent.Text = "You are extending the accounting ref. period to align with parent or subsidiary"
        Me.rad_Parent.UseVisualStyleBackColor = True
        '
        'rad_SecOfState
        '
        Me.rad_SecOfState.AutoSize = True
        Me.rad_SecOfState.Location = New System.Drawing.Point(6, 65)
        Me.rad_SecOfState.Name = "rad_SecOfState"
        Me.rad_SecOfState.Size = New System.Drawing.Size(398, 17)
        Me.rad_SecOfState.TabIndex = 2
        Me.rad_SecOfState.TabStop = True
        Me.rad_SecOfState.Text = "You have the specific approval of the Secretary of State ( enc. copy with PDF )"
        Me.rad_SecOfState.UseVisualStyleBackColor = True
        '
        'rad_Admin
        '
        Me.rad_Admin.AutoSize = True
        Me.rad_Admin.Location = New System.Drawing.Point(6, 42)
        Me.rad_Admin.Name = "rad_Admin"
        Me.rad_Admin.Size = New System.Drawing.Size(203, 17)
        Me.rad_Admin.TabIndex = 1
        Me.rad_Admin.TabStop = True
        Me.rad_Admin.Text = "The Company/LLP is in administration"
        Me.rad_Admin.UseVisualStyleBackColor = True
        '
        'rad_NA
        '
        Me.rad_NA.AutoSize = True
        Me.rad_NA.Location = New System.Drawing.Point(6, 19)
        Me.rad_NA.Name = "rad_NA"
        Me.rad_NA.Size = New System.Drawing.Size(45, 17)
        Me.rad_NA.TabIndex = 0
        Me.rad_NA.TabStop = True
        Me.rad_NA.Text = "N/A"
        Me.rad_NA.UseVisualStyleBackColor = True
        '
        'tb_OldDate
        '
        Me.tb_OldDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_OldDate.Location = New System.Drawing.Point(278, 5)
        Me.tb_OldDate.Mask = "00/00/0000"
        Me.tb_OldDate.Name = "tb_OldDate"
        Me.tb_OldDate.Size = New System.Drawing.Size(69, 20)
        Me.tb_OldDate.TabIndex = 55
        Me.tb_OldDate.ValidatingType = GetType(Date)
        '
        'lb_OldDate
        '
        Me.lb_OldDate.AutoSize = True
        Me.lb_OldDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_OldDate.Location = New System.Drawing.Point(47, 9)
        Me.lb_OldDate.Name = "lb_OldDate"
        Me.lb_OldDate.Size = New System.Drawing.Size(225, 15)
        Me.lb_OldDate.TabIndex = 54
        Me.lb_OldDate.Text = "The accounting reference period ending"
        '
        'tb_NewDate
        '
        Me.tb_NewDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_NewDate.Location = New System.Drawing.Point(278, 31)
        Me.tb_NewDate.Mask = "00/00/0000"
        Me.tb_NewDate.Name = "tb_NewDate"
        Me.tb_NewDate.Size = New System.Drawing.Size(69, 20)
        Me.tb_NewDate.TabIndex = 58
        Me.tb_NewDate.ValidatingType = GetType(Date)
        '
        'lb_NewDate
        '
        Me.lb_NewDate.AutoSize = True
        Me.lb_NewDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_NewDate.Location = New System.Drawing.Point(47, 31)
        Me.lb_NewDate.Name = "lb_NewDate"
        Me.lb_NewDate.Size = New System.Drawing.Size(213, 15)
        Me.lb_NewDate.TabIndex = 57
        Me.lb_NewDate.Text = "is shortend / extended so as to end on"
        '
        'cb_Update
        '
        Me.cb_Update.AutoSize = True
        Me.cb_Update.Location = New System.Drawing.Point(132, 57)
        Me.cb_Update.Name = "cb_Update"
        Me.cb_Update.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cb_Update.Size = New System.Drawing.Size(215, 17)
        Me.cb_Update.TabIndex = 60
        Me.cb_Update.Text = "Update Company record with new dates"
        Me.cb_Update.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ln_OldDate
        '
        Me.ln_OldDate.AutoSize = True
        Me.ln_OldDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_OldDate.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.ln_OldDate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_OldDate.Location = New System.Drawing.Point(365, 9)
        Me.ln_OldDate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_OldDate.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_OldDate.Name = "ln_OldDate"
        Me.ln_OldDate.Size = New System.Drawing.Size(19, 15)
        Me.ln_OldDate.TabIndex = 61
        Me.ln_OldDate.TabStop = True
        Me.ln_OldDate.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ln_OldDate, "Select a date using the Date Picker pop-up")
        '
        'ln_NewDate
        '
        Me.ln_NewDate.AutoSize = True
        Me.ln_NewDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_NewDate.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.ln_NewDate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_NewDate.Location = New System.Drawing.Point(365, 36)
        Me.ln_NewDate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_NewDate.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_NewDate.Name = "ln_NewDate"
        Me.ln_NewDate.Size = New System.Drawing.Size(19, 15)
        Me.ln_NewDate.TabIndex = 62
        Me.ln_NewDate.TabStop = True
        Me.ln_NewDate.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ln_NewDate, "Select a date using the Date Picker pop-up")
        '
        'frm_ACRefDateChangeOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        ' Laid out at its fixed size as designed: scaled to another font (Mono's), its dates and their pickers fell outside.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 400
        Me.bForm_Fixed_Width = 450
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(444, 372)
        Me.ControlBox = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_ACRefDateChangeOptions"
        Me.Text = "Lanviria Company Secretarial - "
        Me.Split_main.Panel1.ResumeLayout(False)
        Me.Split_main.Panel1.PerformLayout()
        Me.Split_main.Panel2.ResumeLayout(False)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gp_ExtFiveYears.ResumeLayout(False)
        Me.gp_ExtFiveYears.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Continue As System.Windows.Forms.Button
    Friend WithEvents gp_ExtFiveYears As System.Windows.Forms.GroupBox
    Friend WithEvents tb_NewDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_NewDate As System.Windows.Forms.Label
    Friend WithEvents tb_OldDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_OldDate As System.Windows.Forms.Label
    Friend WithEvents cb_Update As System.Windows.Forms.CheckBox
    Friend WithEvents rad_Overseas As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Parent As System.Windows.Forms.RadioButton
    Friend WithEvents rad_SecOfState As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Admin As System.Windows.Forms.RadioButton
    Friend WithEvents rad_NA As System.Windows.Forms.RadioButton
    Friend WithEvents tb_ExtReasonCode As System.Windows.Forms.TextBox
    Friend WithEvents lb_ExtReasonCode As System.Windows.Forms.Label
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ln_NewDate As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_OldDate As System.Windows.Forms.LinkLabel
End Class
