<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiClientDistributions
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
        Me.lbl_Group = New System.Windows.Forms.Label()
        Me.cbo_Group = New System.Windows.Forms.ComboBox()
        Me.btn_NewGroup = New System.Windows.Forms.Button()
        Me.lst_Clients = New System.Windows.Forms.ListBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Group
        '
        Me.lbl_Group.AutoSize = True
        Me.lbl_Group.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Group.Size = New System.Drawing.Size(130, 14)
        Me.lbl_Group.TabIndex = 0
        Me.lbl_Group.Text = "Distribution group:"
        Me.lbl_Group.Name = "lbl_Group"
        '
        'cbo_Group
        '
        Me.cbo_Group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Group.Location = New System.Drawing.Point(150, 12)
        Me.cbo_Group.Size = New System.Drawing.Size(228, 22)
        Me.cbo_Group.TabIndex = 1
        Me.cbo_Group.Name = "cbo_Group"
        '
        'btn_NewGroup
        '
        Me.btn_NewGroup.Location = New System.Drawing.Point(384, 11)
        Me.btn_NewGroup.Size = New System.Drawing.Size(90, 25)
        Me.btn_NewGroup.TabIndex = 2
        Me.btn_NewGroup.Text = "&New..."
        Me.btn_NewGroup.UseVisualStyleBackColor = True
        Me.btn_NewGroup.Name = "btn_NewGroup"
        '
        'lst_Clients
        '
        Me.lst_Clients.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_Clients.Location = New System.Drawing.Point(12, 44)
        Me.lst_Clients.Size = New System.Drawing.Size(462, 228)
        Me.lst_Clients.TabIndex = 3
        Me.lst_Clients.Name = "lst_Clients"
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(288, 284)
        Me.btn_OK.Size = New System.Drawing.Size(90, 25)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "&Add"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Name = "btn_OK"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(384, 284)
        Me.btn_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.btn_Cancel.TabIndex = 5
        Me.btn_Cancel.Text = "&Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Name = "btn_Cancel"
        '
        'frmMultiClientDistributions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(486, 321)
        Me.Text = "Add Clients to a Distribution Group"
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lst_Clients)
        Me.Controls.Add(Me.btn_NewGroup)
        Me.Controls.Add(Me.cbo_Group)
        Me.Controls.Add(Me.lbl_Group)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmMultiClientDistributions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Group As System.Windows.Forms.Label
    Friend WithEvents cbo_Group As System.Windows.Forms.ComboBox
    Friend WithEvents btn_NewGroup As System.Windows.Forms.Button
    Friend WithEvents lst_Clients As System.Windows.Forms.ListBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
