<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportOption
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
        Me.rdb_ExportToPDF = New System.Windows.Forms.RadioButton()
        Me.rdb_ExportToOther = New System.Windows.Forms.RadioButton()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rdb_ExportToPDF
        '
        Me.rdb_ExportToPDF.AutoSize = True
        Me.rdb_ExportToPDF.Checked = True
        Me.rdb_ExportToPDF.Location = New System.Drawing.Point(20, 16)
        Me.rdb_ExportToPDF.Size = New System.Drawing.Size(200, 18)
        Me.rdb_ExportToPDF.TabIndex = 0
        Me.rdb_ExportToPDF.TabStop = True
        Me.rdb_ExportToPDF.Text = "Export to PDF"
        Me.rdb_ExportToPDF.Name = "rdb_ExportToPDF"
        '
        'rdb_ExportToOther
        '
        Me.rdb_ExportToOther.AutoSize = True
        Me.rdb_ExportToOther.Location = New System.Drawing.Point(20, 42)
        Me.rdb_ExportToOther.Size = New System.Drawing.Size(240, 18)
        Me.rdb_ExportToOther.TabIndex = 1
        Me.rdb_ExportToOther.Text = "Export to another format"
        Me.rdb_ExportToOther.Name = "rdb_ExportToOther"
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(128, 76)
        Me.btn_OK.Size = New System.Drawing.Size(90, 25)
        Me.btn_OK.TabIndex = 8
        Me.btn_OK.Text = "&OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.Name = "btn_OK"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(224, 76)
        Me.btn_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.btn_Cancel.TabIndex = 9
        Me.btn_Cancel.Text = "&Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.Name = "btn_Cancel"
        '
        'frmExportOption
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
        Me.ClientSize = New System.Drawing.Size(326, 113)
        Me.Text = "Output Report"
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.rdb_ExportToOther)
        Me.Controls.Add(Me.rdb_ExportToPDF)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmExportOption"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdb_ExportToPDF As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_ExportToOther As System.Windows.Forms.RadioButton
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
