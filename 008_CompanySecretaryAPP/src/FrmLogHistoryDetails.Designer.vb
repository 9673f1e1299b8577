<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogHistoryDetails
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
        Me.lbl_desc = New System.Windows.Forms.Label
        Me.tb_desc = New System.Windows.Forms.TextBox
        Me.lbl_RegNo = New System.Windows.Forms.Label
        Me.tb_RegNo = New System.Windows.Forms.TextBox
        Me.lbl_SubNo = New System.Windows.Forms.Label
        Me.tb_SubNo = New System.Windows.Forms.TextBox
        Me.lbl_Status = New System.Windows.Forms.Label
        Me.tb_Status = New System.Windows.Forms.TextBox
        Me.lbl_File = New System.Windows.Forms.Label
        Me.lb_Path = New System.Windows.Forms.Label
        Me.tb_LogHistory = New System.Windows.Forms.TextBox
        Me.btn_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_desc
        '
        Me.lbl_desc.AutoSize = True
        Me.lbl_desc.Location = New System.Drawing.Point(12, 15)
        Me.lbl_desc.Name = "lbl_desc"
        Me.lbl_desc.Size = New System.Drawing.Size(100, 13)
        Me.lbl_desc.TabIndex = 0
        Me.lbl_desc.Text = "Form"
        '
        'tb_desc
        '
        Me.tb_desc.ReadOnly = True
        Me.tb_desc.Location = New System.Drawing.Point(120, 12)
        Me.tb_desc.Name = "tb_desc"
        Me.tb_desc.Size = New System.Drawing.Size(352, 20)
        Me.tb_desc.TabIndex = 1
        '
        'lbl_RegNo
        '
        Me.lbl_RegNo.AutoSize = True
        Me.lbl_RegNo.Location = New System.Drawing.Point(12, 41)
        Me.lbl_RegNo.Name = "lbl_RegNo"
        Me.lbl_RegNo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_RegNo.TabIndex = 2
        Me.lbl_RegNo.Text = "Registered no"
        '
        'tb_RegNo
        '
        Me.tb_RegNo.ReadOnly = True
        Me.tb_RegNo.Location = New System.Drawing.Point(120, 38)
        Me.tb_RegNo.Name = "tb_RegNo"
        Me.tb_RegNo.Size = New System.Drawing.Size(120, 20)
        Me.tb_RegNo.TabIndex = 3
        '
        'lbl_SubNo
        '
        Me.lbl_SubNo.AutoSize = True
        Me.lbl_SubNo.Location = New System.Drawing.Point(12, 67)
        Me.lbl_SubNo.Name = "lbl_SubNo"
        Me.lbl_SubNo.Size = New System.Drawing.Size(100, 13)
        Me.lbl_SubNo.TabIndex = 4
        Me.lbl_SubNo.Text = "Submission no"
        '
        'tb_SubNo
        '
        Me.tb_SubNo.ReadOnly = True
        Me.tb_SubNo.Location = New System.Drawing.Point(120, 64)
        Me.tb_SubNo.Name = "tb_SubNo"
        Me.tb_SubNo.Size = New System.Drawing.Size(120, 20)
        Me.tb_SubNo.TabIndex = 5
        '
        'lbl_Status
        '
        Me.lbl_Status.AutoSize = True
        Me.lbl_Status.Location = New System.Drawing.Point(12, 93)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Status.TabIndex = 6
        Me.lbl_Status.Text = "Status"
        '
        'tb_Status
        '
        Me.tb_Status.ReadOnly = True
        Me.tb_Status.Location = New System.Drawing.Point(120, 90)
        Me.tb_Status.Name = "tb_Status"
        Me.tb_Status.Size = New System.Drawing.Size(120, 20)
        Me.tb_Status.TabIndex = 7
        '
        'lbl_File
        '
        Me.lbl_File.AutoSize = True
        Me.lbl_File.Location = New System.Drawing.Point(12, 119)
        Me.lbl_File.Name = "lbl_File"
        Me.lbl_File.Size = New System.Drawing.Size(100, 13)
        Me.lbl_File.TabIndex = 8
        Me.lbl_File.Text = "File"
        '
        'lb_Path
        '
        Me.lb_Path.Location = New System.Drawing.Point(120, 119)
        Me.lb_Path.Name = "lb_Path"
        Me.lb_Path.Size = New System.Drawing.Size(352, 13)
        Me.lb_Path.TabIndex = 9
        '
        'tb_LogHistory
        '
        Me.tb_LogHistory.Multiline = True
        Me.tb_LogHistory.ReadOnly = True
        Me.tb_LogHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_LogHistory.Location = New System.Drawing.Point(12, 142)
        Me.tb_LogHistory.Name = "tb_LogHistory"
        Me.tb_LogHistory.Size = New System.Drawing.Size(460, 160)
        Me.tb_LogHistory.TabIndex = 10
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Location = New System.Drawing.Point(386, 314)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(86, 25)
        Me.btn_Close.TabIndex = 11
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'FrmLogHistoryDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(484, 351)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.tb_LogHistory)
        Me.Controls.Add(Me.lb_Path)
        Me.Controls.Add(Me.lbl_File)
        Me.Controls.Add(Me.tb_Status)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.tb_SubNo)
        Me.Controls.Add(Me.lbl_SubNo)
        Me.Controls.Add(Me.tb_RegNo)
        Me.Controls.Add(Me.lbl_RegNo)
        Me.Controls.Add(Me.tb_desc)
        Me.Controls.Add(Me.lbl_desc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "FrmLogHistoryDetails"
        Me.Text = "Submission Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_desc As System.Windows.Forms.Label
    Friend WithEvents tb_desc As System.Windows.Forms.TextBox
    Friend WithEvents lbl_RegNo As System.Windows.Forms.Label
    Friend WithEvents tb_RegNo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_SubNo As System.Windows.Forms.Label
    Friend WithEvents tb_SubNo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents tb_Status As System.Windows.Forms.TextBox
    Friend WithEvents lbl_File As System.Windows.Forms.Label
    Friend WithEvents lb_Path As System.Windows.Forms.Label
    Friend WithEvents tb_LogHistory As System.Windows.Forms.TextBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
