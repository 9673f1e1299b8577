<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmJointShare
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
        Dim grd_JointShareHolders_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJointShare))
        Me.grd_JointShareHolders = New Janus.Windows.GridEX.GridEX()
        Me.btn_ClearJointName = New System.Windows.Forms.Button()
        Me.tb_JSH_FK_Refno = New System.Windows.Forms.TextBox()
        Me.cb_Corp = New Janus.Windows.EditControls.UICheckBox()
        Me.lblSHForename = New System.Windows.Forms.Label()
        Me.lblJSurname = New System.Windows.Forms.Label()
        Me.tb_ShareHolderForeName = New System.Windows.Forms.TextBox()
        Me.tb_ShareHolderName = New System.Windows.Forms.TextBox()
        Me.btn_AddJointName = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.btn_JSHSelect = New System.Windows.Forms.Button()
        Me.btn_RemoveJointName = New System.Windows.Forms.Button()
        CType(Me.grd_JointShareHolders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd_JointShareHolders
        '
        Me.grd_JointShareHolders.AllowColumnDrag = False
        Me.grd_JointShareHolders.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        grd_JointShareHolders_DesignTimeLayout.LayoutString = resources.GetString("grd_JointShareHolders_DesignTimeLayout.LayoutString")
        Me.grd_JointShareHolders.DesignTimeLayout = grd_JointShareHolders_DesignTimeLayout
        Me.grd_JointShareHolders.GroupByBoxVisible = False
        Me.grd_JointShareHolders.Location = New System.Drawing.Point(12, 12)
        Me.grd_JointShareHolders.Name = "grd_JointShareHolders"
        Me.grd_JointShareHolders.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grd_JointShareHolders.Size = New System.Drawing.Size(366, 303)
        Me.grd_JointShareHolders.TabIndex = 8
        '
        'btn_ClearJointName
        '
        Me.btn_ClearJointName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ClearJointName.AutoSize = True
        Me.btn_ClearJointName.Location = New System.Drawing.Point(144, 117)
        Me.btn_ClearJointName.Name = "btn_ClearJointName"
        Me.btn_ClearJointName.Size = New System.Drawing.Size(73, 148)
        Me.btn_ClearJointName.TabIndex = 160
        Me.btn_ClearJointName.Text = "Add"
        Me.btn_ClearJointName.UseVisualStyleBackColor = True
        Me.btn_ClearJointName.Visible = False
        '
        'tb_JSH_FK_Refno
        '
        Me.tb_JSH_FK_Refno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_JSH_FK_Refno.Location = New System.Drawing.Point(14, 117)
        Me.tb_JSH_FK_Refno.Name = "tb_JSH_FK_Refno"
        Me.tb_JSH_FK_Refno.Size = New System.Drawing.Size(54, 20)
        Me.tb_JSH_FK_Refno.TabIndex = 159
        Me.tb_JSH_FK_Refno.Text = "0"
        Me.tb_JSH_FK_Refno.Visible = False
        '
        'cb_Corp
        '
        Me.cb_Corp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_Corp.Location = New System.Drawing.Point(14, 14)
        Me.cb_Corp.Name = "cb_Corp"
        Me.cb_Corp.Size = New System.Drawing.Size(124, 22)
        Me.cb_Corp.TabIndex = 161
        Me.cb_Corp.Text = "Corporate"
        Me.cb_Corp.Visible = False
        '
        'lblSHForename
        '
        Me.lblSHForename.AutoSize = True
        Me.lblSHForename.BackColor = System.Drawing.Color.Transparent
        Me.lblSHForename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSHForename.Location = New System.Drawing.Point(12, 44)
        Me.lblSHForename.Name = "lblSHForename"
        Me.lblSHForename.Size = New System.Drawing.Size(64, 15)
        Me.lblSHForename.TabIndex = 165
        Me.lblSHForename.Text = "Forename"
        '
        'lblJSurname
        '
        Me.lblJSurname.AutoSize = True
        Me.lblJSurname.BackColor = System.Drawing.Color.Transparent
        Me.lblJSurname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJSurname.Location = New System.Drawing.Point(12, 73)
        Me.lblJSurname.Name = "lblJSurname"
        Me.lblJSurname.Size = New System.Drawing.Size(58, 15)
        Me.lblJSurname.TabIndex = 164
        Me.lblJSurname.Text = "Surname"
        '
        'tb_ShareHolderForeName
        '
        Me.tb_ShareHolderForeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ShareHolderForeName.Location = New System.Drawing.Point(124, 44)
        Me.tb_ShareHolderForeName.Name = "tb_ShareHolderForeName"
        Me.tb_ShareHolderForeName.Size = New System.Drawing.Size(258, 20)
        Me.tb_ShareHolderForeName.TabIndex = 162
        Me.tb_ShareHolderForeName.Visible = False
        '
        'tb_ShareHolderName
        '
        Me.tb_ShareHolderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_ShareHolderName.Location = New System.Drawing.Point(124, 73)
        Me.tb_ShareHolderName.Name = "tb_ShareHolderName"
        Me.tb_ShareHolderName.Size = New System.Drawing.Size(258, 20)
        Me.tb_ShareHolderName.TabIndex = 163
        Me.tb_ShareHolderName.Visible = False
        '
        'btn_AddJointName
        '
        Me.btn_AddJointName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AddJointName.AutoSize = True
        Me.btn_AddJointName.Location = New System.Drawing.Point(223, 117)
        Me.btn_AddJointName.Name = "btn_AddJointName"
        Me.btn_AddJointName.Size = New System.Drawing.Size(73, 148)
        Me.btn_AddJointName.TabIndex = 166
        Me.btn_AddJointName.Text = "Save"
        Me.btn_AddJointName.UseVisualStyleBackColor = True
        Me.btn_AddJointName.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(144, 117)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 148)
        Me.Button1.TabIndex = 167
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Controls.Add(Me.btn_JSHSelect)
        Me.Panel1.Controls.Add(Me.btn_RemoveJointName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 328)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(388, 53)
        Me.Panel1.TabIndex = 168
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.AutoSize = True
        Me.btn_Close.Location = New System.Drawing.Point(303, 17)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(73, 24)
        Me.btn_Close.TabIndex = 161
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'btn_JSHSelect
        '
        Me.btn_JSHSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_JSHSelect.AutoSize = True
        Me.btn_JSHSelect.Location = New System.Drawing.Point(145, 17)
        Me.btn_JSHSelect.Name = "btn_JSHSelect"
        Me.btn_JSHSelect.Size = New System.Drawing.Size(73, 24)
        Me.btn_JSHSelect.TabIndex = 160
        Me.btn_JSHSelect.Text = "Add"
        Me.btn_JSHSelect.UseVisualStyleBackColor = True
        '
        'btn_RemoveJointName
        '
        Me.btn_RemoveJointName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RemoveJointName.AutoSize = True
        Me.btn_RemoveJointName.Enabled = False
        Me.btn_RemoveJointName.Location = New System.Drawing.Point(224, 17)
        Me.btn_RemoveJointName.Name = "btn_RemoveJointName"
        Me.btn_RemoveJointName.Size = New System.Drawing.Size(73, 24)
        Me.btn_RemoveJointName.TabIndex = 159
        Me.btn_RemoveJointName.Text = "Delete"
        Me.btn_RemoveJointName.UseVisualStyleBackColor = True
        '
        'FrmJointShare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 381)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grd_JointShareHolders)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_AddJointName)
        Me.Controls.Add(Me.cb_Corp)
        Me.Controls.Add(Me.lblSHForename)
        Me.Controls.Add(Me.lblJSurname)
        Me.Controls.Add(Me.tb_ShareHolderForeName)
        Me.Controls.Add(Me.tb_ShareHolderName)
        Me.Controls.Add(Me.btn_ClearJointName)
        Me.Controls.Add(Me.tb_JSH_FK_Refno)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmJointShare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Joint Share Holdings"
        CType(Me.grd_JointShareHolders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd_JointShareHolders As Janus.Windows.GridEX.GridEX
    Friend WithEvents btn_ClearJointName As System.Windows.Forms.Button
    Friend WithEvents tb_JSH_FK_Refno As System.Windows.Forms.TextBox
    Friend WithEvents cb_Corp As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblSHForename As System.Windows.Forms.Label
    Friend WithEvents lblJSurname As System.Windows.Forms.Label
    Friend WithEvents tb_ShareHolderForeName As System.Windows.Forms.TextBox
    Friend WithEvents tb_ShareHolderName As System.Windows.Forms.TextBox
    Friend WithEvents btn_AddJointName As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents btn_JSHSelect As System.Windows.Forms.Button
    Friend WithEvents btn_RemoveJointName As System.Windows.Forms.Button

End Class
