<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportMapping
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
        Me.btn_PrintText = New System.Windows.Forms.Button()
        Me.btn_LoadMap = New System.Windows.Forms.Button()
        Me.btn_SaveMap = New System.Windows.Forms.Button()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.grdMapping = New System.Windows.Forms.DataGridView()
        Me.colHeading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbo_Field = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.grdMapping, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_PrintText
        '
        Me.btn_PrintText.Location = New System.Drawing.Point(12, 19)
        Me.btn_PrintText.Name = "btn_PrintText"
        Me.btn_PrintText.Size = New System.Drawing.Size(86, 25)
        Me.btn_PrintText.TabIndex = 0
        Me.btn_PrintText.Text = "Open File..."
        Me.btn_PrintText.UseVisualStyleBackColor = True
        '
        'btn_LoadMap
        '
        Me.btn_LoadMap.Location = New System.Drawing.Point(194, 19)
        Me.btn_LoadMap.Name = "btn_LoadMap"
        Me.btn_LoadMap.Size = New System.Drawing.Size(86, 25)
        Me.btn_LoadMap.TabIndex = 1
        Me.btn_LoadMap.Text = "Load Map..."
        Me.btn_LoadMap.UseVisualStyleBackColor = True
        '
        'btn_SaveMap
        '
        Me.btn_SaveMap.Location = New System.Drawing.Point(286, 19)
        Me.btn_SaveMap.Name = "btn_SaveMap"
        Me.btn_SaveMap.Size = New System.Drawing.Size(86, 25)
        Me.btn_SaveMap.TabIndex = 2
        Me.btn_SaveMap.Text = "Save Map..."
        Me.btn_SaveMap.UseVisualStyleBackColor = True
        '
        'btn_Clear
        '
        Me.btn_Clear.Location = New System.Drawing.Point(378, 19)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(86, 25)
        Me.btn_Clear.TabIndex = 3
        Me.btn_Clear.Text = "Clear"
        Me.btn_Clear.UseVisualStyleBackColor = True
        '
        'grdMapping
        '
        Me.grdMapping.AllowUserToAddRows = False
        Me.grdMapping.AllowUserToDeleteRows = False
        Me.grdMapping.MultiSelect = False
        Me.grdMapping.ReadOnly = True
        Me.grdMapping.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMapping.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMapping.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMapping.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colHeading, Me.colField})
        Me.grdMapping.Location = New System.Drawing.Point(12, 56)
        Me.grdMapping.Name = "grdMapping"
        Me.grdMapping.RowHeadersVisible = False
        Me.grdMapping.Size = New System.Drawing.Size(452, 296)
        Me.grdMapping.TabIndex = 4
        '
        'colHeading
        '
        Me.colHeading.HeaderText = "Heading in file"
        Me.colHeading.Name = "colHeading"
        Me.colHeading.ReadOnly = True
        Me.colHeading.Width = 200
        '
        'colField
        '
        Me.colField.HeaderText = "Client field"
        Me.colField.Name = "colField"
        Me.colField.ReadOnly = True
        Me.colField.Width = 230
        '
        'cbo_Field
        '
        Me.cbo_Field.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbo_Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Field.Location = New System.Drawing.Point(12, 362)
        Me.cbo_Field.MaxDropDownItems = 20
        Me.cbo_Field.Name = "cbo_Field"
        Me.cbo_Field.Size = New System.Drawing.Size(260, 21)
        Me.cbo_Field.TabIndex = 5
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(286, 398)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(86, 25)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "Import"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(378, 398)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 25)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Close"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmImportMapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(476, 435)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.cbo_Field)
        Me.Controls.Add(Me.grdMapping)
        Me.Controls.Add(Me.btn_Clear)
        Me.Controls.Add(Me.btn_SaveMap)
        Me.Controls.Add(Me.btn_LoadMap)
        Me.Controls.Add(Me.btn_PrintText)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportMapping"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import clients"
        CType(Me.grdMapping, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_PrintText As System.Windows.Forms.Button
    Friend WithEvents btn_LoadMap As System.Windows.Forms.Button
    Friend WithEvents btn_SaveMap As System.Windows.Forms.Button
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents grdMapping As System.Windows.Forms.DataGridView
    Friend WithEvents colHeading As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbo_Field As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
