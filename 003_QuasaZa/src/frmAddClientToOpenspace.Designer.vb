<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddClientToOpenspace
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddClientToOpenspace))
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.tb_ClientName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.tb_ClientID = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cb_Notify = New Janus.Windows.EditControls.UICheckBox()
        Me.tb_Forename = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.tb_Surname = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.tb_Email = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblClientName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ep_AddClient = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlButtons.SuspendLayout()
        CType(Me.ep_AddClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Add)
        Me.pnlButtons.Controls.Add(Me.btn_Cancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 257)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(429, 52)
        Me.pnlButtons.TabIndex = 14
        '
        'btn_Add
        '
        Me.btn_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Add.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_Add.Location = New System.Drawing.Point(261, 15)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(75, 23)
        Me.btn_Add.TabIndex = 0
        Me.btn_Add.Text = "Add"
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_Cancel.Location = New System.Drawing.Point(342, 15)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 1
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'tb_ClientName
        '
        Me.tb_ClientName.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.tb_ClientName.Location = New System.Drawing.Point(162, 33)
        Me.tb_ClientName.Name = "tb_ClientName"
        Me.tb_ClientName.Size = New System.Drawing.Size(231, 22)
        Me.tb_ClientName.TabIndex = 0
        '
        'tb_ClientID
        '
        Me.tb_ClientID.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.tb_ClientID.Location = New System.Drawing.Point(162, 61)
        Me.tb_ClientID.Name = "tb_ClientID"
        Me.tb_ClientID.Size = New System.Drawing.Size(174, 22)
        Me.tb_ClientID.TabIndex = 1
        '
        'cb_Notify
        '
        Me.cb_Notify.BackColor = System.Drawing.Color.Transparent
        Me.cb_Notify.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_Notify.Location = New System.Drawing.Point(13, 89)
        Me.cb_Notify.Name = "cb_Notify"
        Me.cb_Notify.Size = New System.Drawing.Size(164, 23)
        Me.cb_Notify.TabIndex = 2
        Me.cb_Notify.Text = "Notify by Email"
        '
        'tb_Forename
        '
        Me.tb_Forename.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.tb_Forename.Location = New System.Drawing.Point(162, 162)
        Me.tb_Forename.Name = "tb_Forename"
        Me.tb_Forename.Size = New System.Drawing.Size(231, 22)
        Me.tb_Forename.TabIndex = 4
        '
        'tb_Surname
        '
        Me.tb_Surname.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.tb_Surname.Location = New System.Drawing.Point(162, 190)
        Me.tb_Surname.Name = "tb_Surname"
        Me.tb_Surname.Size = New System.Drawing.Size(231, 22)
        Me.tb_Surname.TabIndex = 5
        '
        'tb_Email
        '
        Me.tb_Email.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.tb_Email.Location = New System.Drawing.Point(162, 218)
        Me.tb_Email.Name = "tb_Email"
        Me.tb_Email.Size = New System.Drawing.Size(231, 22)
        Me.tb_Email.TabIndex = 6
        '
        'lblClientName
        '
        Me.lblClientName.AutoSize = True
        Me.lblClientName.BackColor = System.Drawing.Color.Transparent
        Me.lblClientName.Location = New System.Drawing.Point(12, 37)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Size = New System.Drawing.Size(83, 14)
        Me.lblClientName.TabIndex = 8
        Me.lblClientName.Text = "Client Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Client ID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 14)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Contact Forename"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 194)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 14)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Contact Surname"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 222)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 14)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Contact Email"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 14)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Client Detail"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Contact Detail"
        '
        'ep_AddClient
        '
        Me.ep_AddClient.ContainerControl = Me
        '
        'frmAddClientToOpenspace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 309)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblClientName)
        Me.Controls.Add(Me.tb_Email)
        Me.Controls.Add(Me.tb_Surname)
        Me.Controls.Add(Me.tb_Forename)
        Me.Controls.Add(Me.cb_Notify)
        Me.Controls.Add(Me.tb_ClientID)
        Me.Controls.Add(Me.tb_ClientName)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddClientToOpenspace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Client To BRAROZO OpenSpace"
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.ep_AddClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents tb_ClientName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents tb_ClientID As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cb_Notify As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents tb_Forename As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents tb_Surname As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents tb_Email As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ep_AddClient As System.Windows.Forms.ErrorProvider
End Class
