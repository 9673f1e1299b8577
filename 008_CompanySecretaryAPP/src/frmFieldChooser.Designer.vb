<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFieldChooser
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
        Me.tv_Fields = New System.Windows.Forms.TreeView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tv_Fields
        '
        Me.tv_Fields.CheckBoxes = True
        Me.tv_Fields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv_Fields.HideSelection = False
        Me.tv_Fields.Location = New System.Drawing.Point(0, 0)
        Me.tv_Fields.Size = New System.Drawing.Size(284, 421)
        Me.tv_Fields.TabIndex = 0
        Me.tv_Fields.Name = "tv_Fields"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 421)
        Me.Panel1.Size = New System.Drawing.Size(284, 41)
        Me.Panel1.TabIndex = 1
        Me.Panel1.Name = "Panel1"
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(186, 8)
        Me.btn_Close.Size = New System.Drawing.Size(90, 25)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.Name = "btn_Close"
        '
        'frmFieldChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 462)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Field Chooser"
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tv_Fields)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmFieldChooser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tv_Fields As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
