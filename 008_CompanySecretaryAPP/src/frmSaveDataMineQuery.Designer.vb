<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveDataMineQuery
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
        Me.lbl_Category = New System.Windows.Forms.Label()
        Me.cbo_Categories = New Janus.Windows.EditControls.UIComboBox()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.tb_Name = New System.Windows.Forms.TextBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Category
        '
        Me.lbl_Category.AutoSize = True
        Me.lbl_Category.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Category.Size = New System.Drawing.Size(70, 14)
        Me.lbl_Category.TabIndex = 0
        Me.lbl_Category.Text = "Category:"
        Me.lbl_Category.Name = "lbl_Category"
        '
        'cbo_Categories
        '
        Me.cbo_Categories.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cbo_Categories.Location = New System.Drawing.Point(100, 12)
        Me.cbo_Categories.Size = New System.Drawing.Size(272, 22)
        Me.cbo_Categories.TabIndex = 1
        Me.cbo_Categories.Name = "cbo_Categories"
        '
        'lbl_Name
        '
        Me.lbl_Name.AutoSize = True
        Me.lbl_Name.Location = New System.Drawing.Point(12, 47)
        Me.lbl_Name.Size = New System.Drawing.Size(50, 14)
        Me.lbl_Name.TabIndex = 2
        Me.lbl_Name.Text = "Name:"
        Me.lbl_Name.Name = "lbl_Name"
        '
        'tb_Name
        '
        Me.tb_Name.Location = New System.Drawing.Point(100, 44)
        Me.tb_Name.Size = New System.Drawing.Size(272, 22)
        Me.tb_Name.TabIndex = 3
        Me.tb_Name.Name = "tb_Name"
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(186, 80)
        Me.btn_OK.Size = New System.Drawing.Size(90, 25)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "&OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.Name = "btn_OK"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(282, 80)
        Me.btn_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.btn_Cancel.TabIndex = 5
        Me.btn_Cancel.Text = "&Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Name = "btn_Cancel"
        '
        'frmSaveDataMineQuery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AcceptButton = Me.btn_OK
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(384, 117)
        Me.Text = "Save Query"
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.tb_Name)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.cbo_Categories)
        Me.Controls.Add(Me.lbl_Category)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmSaveDataMineQuery"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Category As System.Windows.Forms.Label
    Friend WithEvents cbo_Categories As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents tb_Name As System.Windows.Forms.TextBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
