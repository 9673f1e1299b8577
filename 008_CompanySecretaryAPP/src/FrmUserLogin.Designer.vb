<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUserLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUserLogin))
        Dim MUser_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.il_Login = New System.Windows.Forms.ImageList(Me.components)
        Me.MUser = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Panel4.SuspendLayout()
        CType(Me.MUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 61)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Password"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel4.Controls.Add(Me.bt_Close)
        Me.Panel4.Controls.Add(Me.bt_Save)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 102)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(354, 57)
        Me.Panel4.TabIndex = 120
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_Close.Location = New System.Drawing.Point(266, 16)
        Me.bt_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(75, 23)
        Me.bt_Close.TabIndex = 117
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'bt_Save
        '
        Me.bt_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Save.Location = New System.Drawing.Point(183, 16)
        Me.bt_Save.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(75, 23)
        Me.bt_Save.TabIndex = 116
        Me.bt_Save.Text = "Login"
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'il_Login
        '
        Me.il_Login.ImageStream = CType(resources.GetObject("il_Login.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.il_Login.TransparentColor = System.Drawing.Color.Transparent
        Me.il_Login.Images.SetKeyName(0, "circle_green 16-2.png")
        Me.il_Login.Images.SetKeyName(1, "circle_red 16-2.png")
        '
        'MUser
        '
        Me.MUser.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.MUser.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        Me.MUser.ControlThemedAreas = Janus.Windows.GridEX.ControlThemedAreas.None
        MUser_DesignTimeLayout.LayoutString = resources.GetString("MUser_DesignTimeLayout.LayoutString")
        Me.MUser.DesignTimeLayout = MUser_DesignTimeLayout
        Me.MUser.ImageList = Me.il_Login
        Me.MUser.Location = New System.Drawing.Point(105, 18)
        Me.MUser.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MUser.Name = "MUser"
        Me.MUser.SelectedIndex = -1
        Me.MUser.SelectedItem = Nothing
        Me.MUser.Size = New System.Drawing.Size(233, 22)
        Me.MUser.TabIndex = 0
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Location = New System.Drawing.Point(105, 57)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtPassword.MaxLength = 15
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(233, 22)
        Me.txtPassword.TabIndex = 1
        '
        'FrmUserLogin
        '
        Me.AcceptButton = Me.bt_Save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 159)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.MUser)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmUserLogin"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel4.ResumeLayout(False)
        CType(Me.MUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents MUser As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents il_Login As System.Windows.Forms.ImageList

End Class
