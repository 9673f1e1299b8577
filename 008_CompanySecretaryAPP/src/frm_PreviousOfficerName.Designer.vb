<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PreviousOfficerName
    Inherits CompanySecretary_APP.frm_Master_BottomSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_OK As System.Windows.Forms.Button


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PreviousOfficerName))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_fullName = New System.Windows.Forms.Button()
        Me.bt_Clear = New System.Windows.Forms.Button()
        Me.bt_OK = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.dd_PrevName_Title = New System.Windows.Forms.ComboBox()
        Me.lb_TitlePerson = New System.Windows.Forms.Label()
        Me.tb_PrevName_Surname = New System.Windows.Forms.TextBox()
        Me.lb_Surname = New System.Windows.Forms.Label()
        Me.tb_PrevName_Forenames = New System.Windows.Forms.TextBox()
        Me.lb_Forenames = New System.Windows.Forms.Label()
        Me.lb_RequiredFileds = New System.Windows.Forms.Label()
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
        Me.Split_main.Panel1.Controls.Add(Me.lb_RequiredFileds)
        Me.Split_main.Panel1.Controls.Add(Me.tb_PrevName_Forenames)
        Me.Split_main.Panel1.Controls.Add(Me.lb_Forenames)
        Me.Split_main.Panel1.Controls.Add(Me.tb_PrevName_Surname)
        Me.Split_main.Panel1.Controls.Add(Me.lb_Surname)
        Me.Split_main.Panel1.Controls.Add(Me.dd_PrevName_Title)
        Me.Split_main.Panel1.Controls.Add(Me.lb_TitlePerson)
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
        Me.lb_Title.Text = "Officer's Previous Name"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_fullName)
        Me.Panel1.Controls.Add(Me.bt_Clear)
        Me.Panel1.Controls.Add(Me.bt_OK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 59)
        Me.Panel1.TabIndex = 1
        '
        'bt_fullName
        '
        Me.bt_fullName.Location = New System.Drawing.Point(189, 18)
        Me.bt_fullName.Name = "bt_fullName"
        Me.bt_fullName.Size = New System.Drawing.Size(90, 25)
        Me.bt_fullName.TabIndex = 5
        Me.bt_fullName.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.bt_fullName, "Copy the officers full or remaining name items")
        Me.bt_fullName.UseVisualStyleBackColor = True
        '
        'bt_Clear
        '
        Me.bt_Clear.Location = New System.Drawing.Point(25, 18)
        Me.bt_Clear.Name = "bt_Clear"
        Me.bt_Clear.Size = New System.Drawing.Size(90, 25)
        Me.bt_Clear.TabIndex = 4
        Me.bt_Clear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.bt_Clear, "Clear all values")
        Me.bt_Clear.UseVisualStyleBackColor = True
        '
        'bt_OK
        '
        Me.bt_OK.Location = New System.Drawing.Point(285, 18)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(90, 25)
        Me.bt_OK.TabIndex = 3
        Me.bt_OK.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.bt_OK, "Apply previous name for update")
        Me.bt_OK.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'dd_PrevName_Title
        '
        Me.dd_PrevName_Title.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_PrevName_Title.FormattingEnabled = True
        Me.dd_PrevName_Title.Items.AddRange(New Object() {"Mr", "Miss", "Ms", "Mrs", "Dr", "Sir", "Rev", "Prof", "Lady", "Dame"})
        Me.dd_PrevName_Title.Location = New System.Drawing.Point(26, 40)
        Me.dd_PrevName_Title.Name = "dd_PrevName_Title"
        Me.dd_PrevName_Title.Size = New System.Drawing.Size(145, 21)
        Me.dd_PrevName_Title.TabIndex = 88
        '
        'lb_TitlePerson
        '
        Me.lb_TitlePerson.AutoSize = True
        Me.lb_TitlePerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_TitlePerson.Location = New System.Drawing.Point(23, 22)
        Me.lb_TitlePerson.Name = "lb_TitlePerson"
        Me.lb_TitlePerson.Size = New System.Drawing.Size(33, 15)
        Me.lb_TitlePerson.TabIndex = 87
        Me.lb_TitlePerson.Text = "Title "
        '
        'tb_PrevName_Surname
        '
        Me.tb_PrevName_Surname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PrevName_Surname.Location = New System.Drawing.Point(26, 145)
        Me.tb_PrevName_Surname.Multiline = True
        Me.tb_PrevName_Surname.Name = "tb_PrevName_Surname"
        Me.tb_PrevName_Surname.Size = New System.Drawing.Size(350, 19)
        Me.tb_PrevName_Surname.TabIndex = 90
        '
        'lb_Surname
        '
        Me.lb_Surname.AutoSize = True
        Me.lb_Surname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Surname.Location = New System.Drawing.Point(23, 127)
        Me.lb_Surname.Name = "lb_Surname"
        Me.lb_Surname.Size = New System.Drawing.Size(61, 15)
        Me.lb_Surname.TabIndex = 89
        Me.lb_Surname.Text = "Surname "
        '
        'tb_PrevName_Forenames
        '
        Me.tb_PrevName_Forenames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_PrevName_Forenames.Location = New System.Drawing.Point(26, 93)
        Me.tb_PrevName_Forenames.Multiline = True
        Me.tb_PrevName_Forenames.Name = "tb_PrevName_Forenames"
        Me.tb_PrevName_Forenames.Size = New System.Drawing.Size(350, 19)
        Me.tb_PrevName_Forenames.TabIndex = 91
        '
        'lb_Forenames
        '
        Me.lb_Forenames.AutoSize = True
        Me.lb_Forenames.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Forenames.Location = New System.Drawing.Point(23, 75)
        Me.lb_Forenames.Name = "lb_Forenames"
        Me.lb_Forenames.Size = New System.Drawing.Size(73, 15)
        Me.lb_Forenames.TabIndex = 92
        Me.lb_Forenames.Text = "Forenames "
        '
        'lb_RequiredFileds
        '
        Me.lb_RequiredFileds.AutoSize = True
        Me.lb_RequiredFileds.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_RequiredFileds.Location = New System.Drawing.Point(273, 22)
        Me.lb_RequiredFileds.Name = "lb_RequiredFileds"
        Me.lb_RequiredFileds.Size = New System.Drawing.Size(103, 13)
        Me.lb_RequiredFileds.TabIndex = 93
        Me.lb_RequiredFileds.Text = "* Required Fields"
        Me.lb_RequiredFileds.Visible = False
        '
        'frm_PreviousOfficerName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 350
        Me.bForm_Fixed_Width = 450
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(444, 318)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_PreviousOfficerName"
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
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents dd_PrevName_Title As System.Windows.Forms.ComboBox
    Friend WithEvents lb_TitlePerson As System.Windows.Forms.Label
    Friend WithEvents tb_PrevName_Surname As System.Windows.Forms.TextBox
    Friend WithEvents lb_Surname As System.Windows.Forms.Label
    Friend WithEvents tb_PrevName_Forenames As System.Windows.Forms.TextBox
    Friend WithEvents lb_Forenames As System.Windows.Forms.Label
    Friend WithEvents lb_RequiredFileds As System.Windows.Forms.Label
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents bt_fullName As System.Windows.Forms.Button
End Class
