<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PreviousName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PreviousName))
        Me.bt_Cancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.tb_CurrentName = New System.Windows.Forms.TextBox()
        Me.lb_CurrentName = New System.Windows.Forms.Label()
        Me.lb_PreviousName = New System.Windows.Forms.Label()
        Me.tb_PreviousName = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Split_main.Panel1.Controls.Add(Me.lb_PreviousName)
        Me.Split_main.Panel1.Controls.Add(Me.tb_PreviousName)
        Me.Split_main.Panel1.Controls.Add(Me.lb_CurrentName)
        Me.Split_main.Panel1.Controls.Add(Me.tb_CurrentName)
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Size = New System.Drawing.Size(434, 263)
        Me.Split_main.SplitterDistance = 201
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(434, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(434, 25)
        Me.lb_Title.Text = "Previous Company Name"
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(220, 18)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.bt_Cancel.TabIndex = 2
        Me.bt_Cancel.Text = "Close"
        Me.bt_Cancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_Save)
        Me.Panel1.Controls.Add(Me.bt_Cancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 59)
        Me.Panel1.TabIndex = 1
        '
        'bt_Save
        '
        Me.bt_Save.Location = New System.Drawing.Point(110, 18)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(90, 25)
        Me.bt_Save.TabIndex = 3
        Me.bt_Save.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.bt_Save, "Apply previous name for update")
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'tb_CurrentName
        '
        Me.tb_CurrentName.Location = New System.Drawing.Point(15, 36)
        Me.tb_CurrentName.MaxLength = 124
        Me.tb_CurrentName.Multiline = True
        Me.tb_CurrentName.Name = "tb_CurrentName"
        Me.tb_CurrentName.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_CurrentName.Size = New System.Drawing.Size(394, 45)
        Me.tb_CurrentName.TabIndex = 0
        '
        'lb_CurrentName
        '
        Me.lb_CurrentName.AutoSize = True
        Me.lb_CurrentName.Location = New System.Drawing.Point(12, 20)
        Me.lb_CurrentName.Name = "lb_CurrentName"
        Me.lb_CurrentName.Size = New System.Drawing.Size(114, 13)
        Me.lb_CurrentName.TabIndex = 2
        Me.lb_CurrentName.Text = "New (Proposed) Name"
        '
        'lb_PreviousName
        '
        Me.lb_PreviousName.AutoSize = True
        Me.lb_PreviousName.Location = New System.Drawing.Point(12, 102)
        Me.lb_PreviousName.Name = "lb_PreviousName"
        Me.lb_PreviousName.Size = New System.Drawing.Size(127, 13)
        Me.lb_PreviousName.TabIndex = 4
        Me.lb_PreviousName.Text = " Previous (Existing) Name"
        '
        'tb_PreviousName
        '
        Me.tb_PreviousName.Location = New System.Drawing.Point(15, 118)
        Me.tb_PreviousName.Multiline = True
        Me.tb_PreviousName.Name = "tb_PreviousName"
        Me.tb_PreviousName.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_PreviousName.Size = New System.Drawing.Size(394, 45)
        Me.tb_PreviousName.TabIndex = 3
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_PreviousName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 350
        Me.bForm_Fixed_Width = 450
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(444, 318)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_PreviousName"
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
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents lb_CurrentName As System.Windows.Forms.Label
    Friend WithEvents tb_CurrentName As System.Windows.Forms.TextBox
    Friend WithEvents lb_PreviousName As System.Windows.Forms.Label
    Friend WithEvents tb_PreviousName As System.Windows.Forms.TextBox
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
