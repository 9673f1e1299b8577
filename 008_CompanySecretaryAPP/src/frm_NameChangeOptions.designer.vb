<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_NameChangeOptions
    Inherits frm_Master_BottomSplit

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_NameChangeOptions))
        Me.bt_Continue = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.cb_SameDay = New System.Windows.Forms.CheckBox
        Me.lb_SameDay = New System.Windows.Forms.Label
        Me.gp_SameDay = New System.Windows.Forms.GroupBox
        Me.gp_AD04 = New System.Windows.Forms.GroupBox
        Me.cb_NM04 = New System.Windows.Forms.CheckBox
        Me.lb_AD04 = New System.Windows.Forms.Label
        Me.ln_ResolutionDate = New System.Windows.Forms.LinkLabel
        Me.tb_ResolutionDate = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gp_ResolutionDate = New System.Windows.Forms.GroupBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gp_SameDay.SuspendLayout()
        Me.gp_AD04.SuspendLayout()
        Me.gp_ResolutionDate.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        '
        'Split_main.Panel1
        '
        Me.Split_main.Panel1.Controls.Add(Me.gp_ResolutionDate)
        Me.Split_main.Panel1.Controls.Add(Me.gp_AD04)
        Me.Split_main.Panel1.Controls.Add(Me.gp_SameDay)
        '
        'Split_main.Panel2
        '
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Size = New System.Drawing.Size(434, 406)
        Me.Split_main.SplitterDistance = 344
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(434, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(434, 25)
        Me.lb_Title.Text = "Company Name Change Options"
        '
        'bt_Continue
        '
        Me.bt_Continue.Location = New System.Drawing.Point(125, 17)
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
        Me.bt_Cancel.Location = New System.Drawing.Point(221, 17)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.bt_Cancel.TabIndex = 3
        Me.bt_Cancel.Text = "Cancel"
        Me.bt_Cancel.UseVisualStyleBackColor = True
        '
        'cb_SameDay
        '
        Me.cb_SameDay.AutoSize = True
        Me.cb_SameDay.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_SameDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_SameDay.Location = New System.Drawing.Point(109, 96)
        Me.cb_SameDay.Name = "cb_SameDay"
        Me.cb_SameDay.Size = New System.Drawing.Size(275, 17)
        Me.cb_SameDay.TabIndex = 4
        Me.cb_SameDay.Text = "Select Companies House Same Day Service"
        Me.cb_SameDay.UseVisualStyleBackColor = True
        '
        'lb_SameDay
        '
        Me.lb_SameDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_SameDay.Location = New System.Drawing.Point(14, 16)
        Me.lb_SameDay.Margin = New System.Windows.Forms.Padding(0)
        Me.lb_SameDay.Name = "lb_SameDay"
        Me.lb_SameDay.Padding = New System.Windows.Forms.Padding(5)
        Me.lb_SameDay.Size = New System.Drawing.Size(379, 77)
        Me.lb_SameDay.TabIndex = 29
        Me.lb_SameDay.Text = "Info ...."
        '
        'gp_SameDay
        '
        Me.gp_SameDay.Controls.Add(Me.cb_SameDay)
        Me.gp_SameDay.Controls.Add(Me.lb_SameDay)
        Me.gp_SameDay.Location = New System.Drawing.Point(17, 13)
        Me.gp_SameDay.Name = "gp_SameDay"
        Me.gp_SameDay.Size = New System.Drawing.Size(399, 119)
        Me.gp_SameDay.TabIndex = 30
        Me.gp_SameDay.TabStop = False
        Me.gp_SameDay.Text = "Same Day Service"
        '
        'gp_AD04
        '
        Me.gp_AD04.Controls.Add(Me.cb_NM04)
        Me.gp_AD04.Controls.Add(Me.lb_AD04)
        Me.gp_AD04.Location = New System.Drawing.Point(17, 138)
        Me.gp_AD04.Name = "gp_AD04"
        Me.gp_AD04.Size = New System.Drawing.Size(399, 112)
        Me.gp_AD04.TabIndex = 31
        Me.gp_AD04.TabStop = False
        Me.gp_AD04.Text = "Change of name by Articles"
        '
        'cb_NM04
        '
        Me.cb_NM04.AutoSize = True
        Me.cb_NM04.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_NM04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_NM04.Location = New System.Drawing.Point(121, 89)
        Me.cb_NM04.Name = "cb_NM04"
        Me.cb_NM04.Size = New System.Drawing.Size(263, 17)
        Me.cb_NM04.TabIndex = 4
        Me.cb_NM04.Text = "Select NM04 Change Of Name By Articles"
        Me.cb_NM04.UseVisualStyleBackColor = True
        '
        'lb_AD04
        '
        Me.lb_AD04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_AD04.Location = New System.Drawing.Point(14, 16)
        Me.lb_AD04.Margin = New System.Windows.Forms.Padding(0)
        Me.lb_AD04.Name = "lb_AD04"
        Me.lb_AD04.Padding = New System.Windows.Forms.Padding(5)
        Me.lb_AD04.Size = New System.Drawing.Size(379, 70)
        Me.lb_AD04.TabIndex = 29
        Me.lb_AD04.Text = "Info ...."
        '
        'ln_ResolutionDate
        '
        Me.ln_ResolutionDate.AutoSize = True
        Me.ln_ResolutionDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ln_ResolutionDate.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.ln_ResolutionDate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ln_ResolutionDate.Location = New System.Drawing.Point(365, 40)
        Me.ln_ResolutionDate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.ln_ResolutionDate.MaximumSize = New System.Drawing.Size(160, 0)
        Me.ln_ResolutionDate.Name = "ln_ResolutionDate"
        Me.ln_ResolutionDate.Size = New System.Drawing.Size(19, 15)
        Me.ln_ResolutionDate.TabIndex = 59
        Me.ln_ResolutionDate.TabStop = True
        Me.ln_ResolutionDate.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ln_ResolutionDate, "Select a date using the Date Picker pop-up")
        '
        'tb_ResolutionDate
        '
        Me.tb_ResolutionDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ResolutionDate.Location = New System.Drawing.Point(281, 35)
        Me.tb_ResolutionDate.Mask = "00/00/0000"
        Me.tb_ResolutionDate.Name = "tb_ResolutionDate"
        Me.tb_ResolutionDate.Size = New System.Drawing.Size(69, 20)
        Me.tb_ResolutionDate.TabIndex = 58
        Me.tb_ResolutionDate.ValidatingType = GetType(Date)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(275, 41)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Please enter the date of the meeting when the resolution was passed to change the " & _
            "name"
        '
        'gp_ResolutionDate
        '
        Me.gp_ResolutionDate.Controls.Add(Me.Label1)
        Me.gp_ResolutionDate.Controls.Add(Me.ln_ResolutionDate)
        Me.gp_ResolutionDate.Controls.Add(Me.tb_ResolutionDate)
        Me.gp_ResolutionDate.Location = New System.Drawing.Point(17, 256)
        Me.gp_ResolutionDate.Name = "gp_ResolutionDate"
        Me.gp_ResolutionDate.Size = New System.Drawing.Size(399, 74)
        Me.gp_ResolutionDate.TabIndex = 61
        Me.gp_ResolutionDate.TabStop = False
        Me.gp_ResolutionDate.Text = "Resolution Date ( NM01 Only )"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_NameChangeOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        ' Laid out at its fixed size as designed: scaled to another font (Mono's), its dates and their pickers fell outside.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 493
        Me.bForm_Fixed_Width = 450
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(444, 461)
        Me.ControlBox = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_NameChangeOptions"
        Me.Text = "Lanviria Company Secretarial - "
        Me.Split_main.Panel1.ResumeLayout(False)
        Me.Split_main.Panel2.ResumeLayout(False)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gp_SameDay.ResumeLayout(False)
        Me.gp_SameDay.PerformLayout()
        Me.gp_AD04.ResumeLayout(False)
        Me.gp_AD04.PerformLayout()
        Me.gp_ResolutionDate.ResumeLayout(False)
        Me.gp_ResolutionDate.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Continue As System.Windows.Forms.Button
    Friend WithEvents lb_SameDay As System.Windows.Forms.Label
    Friend WithEvents cb_SameDay As System.Windows.Forms.CheckBox
    Friend WithEvents gp_AD04 As System.Windows.Forms.GroupBox
    Friend WithEvents cb_NM04 As System.Windows.Forms.CheckBox
    Friend WithEvents lb_AD04 As System.Windows.Forms.Label
    Friend WithEvents gp_SameDay As System.Windows.Forms.GroupBox
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents ln_ResolutionDate As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_ResolutionDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents gp_ResolutionDate As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
