<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewR648s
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
        Me.grd_R64_8s = New Janus.Windows.GridEX.GridEX
        Me.rtbSubmissionStatus = New System.Windows.Forms.RichTextBox
        Me.pbarR648 = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_Close = New System.Windows.Forms.Button
        CType(Me.grd_R64_8s, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd_R64_8s
        '
        Me.grd_R64_8s.Location = New System.Drawing.Point(0, 0)
        Me.grd_R64_8s.Name = "grd_R64_8s"
        Me.grd_R64_8s.Size = New System.Drawing.Size(684, 200)
        Me.grd_R64_8s.TabIndex = 0
        '
        'rtbSubmissionStatus
        '
        Me.rtbSubmissionStatus.ReadOnly = True
        Me.rtbSubmissionStatus.Location = New System.Drawing.Point(0, 200)
        Me.rtbSubmissionStatus.Name = "rtbSubmissionStatus"
        Me.rtbSubmissionStatus.Size = New System.Drawing.Size(684, 141)
        Me.rtbSubmissionStatus.TabIndex = 1
        '
        'pbarR648
        '
        Me.pbarR648.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbarR648.Location = New System.Drawing.Point(0, 341)
        Me.pbarR648.Name = "pbarR648"
        Me.pbarR648.Size = New System.Drawing.Size(684, 20)
        Me.pbarR648.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 361)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 40)
        Me.Panel1.TabIndex = 3
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(594, 8)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(80, 25)
        Me.btn_Close.TabIndex = 4
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'frmViewR648s
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(684, 401)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbarR648)
        Me.Controls.Add(Me.rtbSubmissionStatus)
        Me.Controls.Add(Me.grd_R64_8s)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmViewR648s"
        Me.Text = "64-8 Submissions"
        CType(Me.grd_R64_8s, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd_R64_8s As Janus.Windows.GridEX.GridEX
    Friend WithEvents rtbSubmissionStatus As System.Windows.Forms.RichTextBox
    Friend WithEvents pbarR648 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
