<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescriptionsWithUserCode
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
        Me.lv_Descriptions = New System.Windows.Forms.ListView()
        Me.col_Description = New System.Windows.Forms.ColumnHeader()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_Edit = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lv_Descriptions
        '
        Me.lv_Descriptions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_Description})
        Me.lv_Descriptions.FullRowSelect = True
        Me.lv_Descriptions.HideSelection = False
        Me.lv_Descriptions.Location = New System.Drawing.Point(12, 12)
        Me.lv_Descriptions.MultiSelect = False
        Me.lv_Descriptions.Name = "lv_Descriptions"
        Me.lv_Descriptions.Size = New System.Drawing.Size(330, 250)
        Me.lv_Descriptions.TabIndex = 0
        Me.lv_Descriptions.UseCompatibleStateImageBehavior = False
        Me.lv_Descriptions.View = System.Windows.Forms.View.Details
        '
        'col_Description
        '
        Me.col_Description.Text = "Description"
        Me.col_Description.Width = 320
        '
        'btn_Add
        '
        Me.btn_Add.Location = New System.Drawing.Point(352, 12)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(75, 25)
        Me.btn_Add.TabIndex = 1
        Me.btn_Add.Text = "&Add"
        Me.btn_Add.UseVisualStyleBackColor = True
        '
        'btn_Edit
        '
        Me.btn_Edit.Location = New System.Drawing.Point(352, 43)
        Me.btn_Edit.Name = "btn_Edit"
        Me.btn_Edit.Size = New System.Drawing.Size(75, 25)
        Me.btn_Edit.TabIndex = 2
        Me.btn_Edit.Text = "&Edit"
        Me.btn_Edit.UseVisualStyleBackColor = True
        '
        'btn_Delete
        '
        Me.btn_Delete.Location = New System.Drawing.Point(352, 74)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(75, 25)
        Me.btn_Delete.TabIndex = 3
        Me.btn_Delete.Text = "&Delete"
        Me.btn_Delete.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(352, 237)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 25)
        Me.btn_Close.TabIndex = 4
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'frmDescriptionsWithUserCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(439, 274)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_Edit)
        Me.Controls.Add(Me.btn_Add)
        Me.Controls.Add(Me.lv_Descriptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDescriptionsWithUserCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Descriptions"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lv_Descriptions As System.Windows.Forms.ListView
    Friend WithEvents col_Description As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Edit As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
