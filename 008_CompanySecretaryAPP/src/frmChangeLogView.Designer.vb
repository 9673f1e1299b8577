<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeLogView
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
        Me.lbl_Entry = New System.Windows.Forms.Label
        Me.grd_Changes = New Janus.Windows.GridEX.GridEX
        Me.btn_AmendDate = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        CType(Me.grd_Changes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Entry
        '
        Me.lbl_Entry.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Entry.Name = "lbl_Entry"
        Me.lbl_Entry.Size = New System.Drawing.Size(460, 30)
        Me.lbl_Entry.TabIndex = 0
        '
        'grd_Changes
        '
        Me.grd_Changes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_Changes.Location = New System.Drawing.Point(12, 48)
        Me.grd_Changes.Name = "grd_Changes"
        Me.grd_Changes.Size = New System.Drawing.Size(460, 240)
        Me.grd_Changes.TabIndex = 1
        '
        'btn_AmendDate
        '
        Me.btn_AmendDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AmendDate.Location = New System.Drawing.Point(278, 304)
        Me.btn_AmendDate.Name = "btn_AmendDate"
        Me.btn_AmendDate.Size = New System.Drawing.Size(94, 25)
        Me.btn_AmendDate.TabIndex = 2
        Me.btn_AmendDate.Text = "&Amend Date"
        Me.btn_AmendDate.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(378, 304)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(94, 25)
        Me.btn_Close.TabIndex = 3
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'frmChangeLogView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(484, 341)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_AmendDate)
        Me.Controls.Add(Me.grd_Changes)
        Me.Controls.Add(Me.lbl_Entry)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmChangeLogView"
        Me.Text = "Change Log Entry"
        CType(Me.grd_Changes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Entry As System.Windows.Forms.Label
    Friend WithEvents grd_Changes As Janus.Windows.GridEX.GridEX
    Friend WithEvents btn_AmendDate As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
