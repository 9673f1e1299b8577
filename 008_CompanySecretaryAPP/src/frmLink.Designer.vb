<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLink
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
        Dim cbo_Relationships_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLink))
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_Save = New Janus.Windows.EditControls.UIButton()
        Me.btn_Close = New Janus.Windows.EditControls.UIButton()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.ep_Relationship = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThis = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbo_Relationships = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.btn_SearchClients = New System.Windows.Forms.Button()
        Me.tb_Note = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlButtons.SuspendLayout()
        CType(Me.ep_Relationship, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbo_Relationships, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_Save)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 282)
        Me.pnlButtons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(569, 59)
        Me.pnlButtons.TabIndex = 3
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.Location = New System.Drawing.Point(401, 18)
        Me.btn_Save.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 7
        Me.btn_Save.Text = "&Save"
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(482, 18)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 6
        Me.btn_Close.Text = "&Close"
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
        'ep_Relationship
        '
        Me.ep_Relationship.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ep_Relationship.ContainerControl = Me
        '
        'lblThis
        '
        Me.lblThis.BackColor = System.Drawing.Color.Transparent
        Me.lblThis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblThis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblThis.Location = New System.Drawing.Point(14, 11)
        Me.lblThis.Name = "lblThis"
        Me.lblThis.Size = New System.Drawing.Size(486, 22)
        Me.lblThis.TabIndex = 4
        Me.lblThis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(14, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Relationship with"
        '
        'lblOther
        '
        Me.lblOther.BackColor = System.Drawing.Color.Transparent
        Me.lblOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOther.Location = New System.Drawing.Point(14, 73)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(486, 22)
        Me.lblOther.TabIndex = 6
        Me.lblOther.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(14, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 14)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Is"
        '
        'cbo_Relationships
        '
        Me.cbo_Relationships.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.cbo_Relationships.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cbo_Relationships_DesignTimeLayout.LayoutString = resources.GetString("cbo_Relationships_DesignTimeLayout.LayoutString")
        Me.cbo_Relationships.DesignTimeLayout = cbo_Relationships_DesignTimeLayout
        Me.cbo_Relationships.DisplayMember = "Name"
        Me.cbo_Relationships.Location = New System.Drawing.Point(14, 135)
        Me.cbo_Relationships.Name = "cbo_Relationships"
        Me.cbo_Relationships.SelectedIndex = -1
        Me.cbo_Relationships.SelectedItem = Nothing
        Me.cbo_Relationships.Size = New System.Drawing.Size(486, 22)
        Me.cbo_Relationships.TabIndex = 9
        Me.cbo_Relationships.ValueMember = "Ordinal"
        Me.cbo_Relationships.VisualStyleManager = Me.VisualStyleManager1
        '
        'btn_SearchClients
        '
        Me.btn_SearchClients.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_SearchClients.Location = New System.Drawing.Point(526, 71)
        Me.btn_SearchClients.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_SearchClients.Name = "btn_SearchClients"
        Me.btn_SearchClients.Size = New System.Drawing.Size(32, 26)
        Me.btn_SearchClients.TabIndex = 10
        Me.btn_SearchClients.Text = "..."
        Me.btn_SearchClients.UseVisualStyleBackColor = True
        '
        'tb_Note
        '
        Me.tb_Note.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.tb_Note.Location = New System.Drawing.Point(14, 195)
        Me.tb_Note.Multiline = True
        Me.tb_Note.Name = "tb_Note"
        Me.tb_Note.Size = New System.Drawing.Size(544, 73)
        Me.tb_Note.TabIndex = 11
        Me.tb_Note.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(14, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 14)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Note"
        '
        'frmLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 341)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.btn_SearchClients)
        Me.Controls.Add(Me.cbo_Relationships)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblOther)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblThis)
        Me.Controls.Add(Me.tb_Note)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLink"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Relationship"
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.ep_Relationship, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbo_Relationships, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents ep_Relationship As System.Windows.Forms.ErrorProvider
    Friend WithEvents cbo_Relationships As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblThis As System.Windows.Forms.Label
    Friend WithEvents btn_SearchClients As System.Windows.Forms.Button
    Friend WithEvents tb_Note As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
