<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewService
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
        Me.lbl_ServiceName = New System.Windows.Forms.Label
        Me.tb_ServiceName = New System.Windows.Forms.TextBox
        Me.lbl_Type = New System.Windows.Forms.Label
        Me.cbo_Type = New System.Windows.Forms.ComboBox
        Me.chk_PeriodYearEnd = New System.Windows.Forms.CheckBox
        Me.chk_FixedCost = New System.Windows.Forms.CheckBox
        Me.tb_FixedAmount = New System.Windows.Forms.TextBox
        Me.lbl_WarnDays = New System.Windows.Forms.Label
        Me.tb_WarnDays = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_ServiceName
        '
        Me.lbl_ServiceName.AutoSize = True
        Me.lbl_ServiceName.Location = New System.Drawing.Point(12, 15)
        Me.lbl_ServiceName.Name = "lbl_ServiceName"
        Me.lbl_ServiceName.Size = New System.Drawing.Size(100, 13)
        Me.lbl_ServiceName.TabIndex = 0
        Me.lbl_ServiceName.Text = "Job name"
        '
        'tb_ServiceName
        '
        Me.tb_ServiceName.MaxLength = 255
        Me.tb_ServiceName.Location = New System.Drawing.Point(120, 12)
        Me.tb_ServiceName.Name = "tb_ServiceName"
        Me.tb_ServiceName.Size = New System.Drawing.Size(262, 20)
        Me.tb_ServiceName.TabIndex = 1
        '
        'lbl_Type
        '
        Me.lbl_Type.AutoSize = True
        Me.lbl_Type.Location = New System.Drawing.Point(12, 43)
        Me.lbl_Type.Name = "lbl_Type"
        Me.lbl_Type.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Type.TabIndex = 2
        Me.lbl_Type.Text = "For"
        '
        'cbo_Type
        '
        Me.cbo_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Type.Location = New System.Drawing.Point(120, 40)
        Me.cbo_Type.Name = "cbo_Type"
        Me.cbo_Type.Size = New System.Drawing.Size(150, 21)
        Me.cbo_Type.TabIndex = 3
        '
        'chk_PeriodYearEnd
        '
        Me.chk_PeriodYearEnd.AutoSize = True
        Me.chk_PeriodYearEnd.Location = New System.Drawing.Point(120, 68)
        Me.chk_PeriodYearEnd.Name = "chk_PeriodYearEnd"
        Me.chk_PeriodYearEnd.Size = New System.Drawing.Size(200, 17)
        Me.chk_PeriodYearEnd.TabIndex = 4
        Me.chk_PeriodYearEnd.Text = "Period ends at the year end"
        Me.chk_PeriodYearEnd.UseVisualStyleBackColor = True
        '
        'chk_FixedCost
        '
        Me.chk_FixedCost.AutoSize = True
        Me.chk_FixedCost.Location = New System.Drawing.Point(120, 92)
        Me.chk_FixedCost.Name = "chk_FixedCost"
        Me.chk_FixedCost.Size = New System.Drawing.Size(90, 17)
        Me.chk_FixedCost.TabIndex = 5
        Me.chk_FixedCost.Text = "Fixed cost"
        Me.chk_FixedCost.UseVisualStyleBackColor = True
        '
        'tb_FixedAmount
        '
        Me.tb_FixedAmount.Enabled = False
        Me.tb_FixedAmount.Location = New System.Drawing.Point(220, 90)
        Me.tb_FixedAmount.Name = "tb_FixedAmount"
        Me.tb_FixedAmount.Size = New System.Drawing.Size(80, 20)
        Me.tb_FixedAmount.TabIndex = 6
        '
        'lbl_WarnDays
        '
        Me.lbl_WarnDays.AutoSize = True
        Me.lbl_WarnDays.Location = New System.Drawing.Point(12, 121)
        Me.lbl_WarnDays.Name = "lbl_WarnDays"
        Me.lbl_WarnDays.Size = New System.Drawing.Size(100, 13)
        Me.lbl_WarnDays.TabIndex = 7
        Me.lbl_WarnDays.Text = "Warn days before"
        '
        'tb_WarnDays
        '
        Me.tb_WarnDays.Location = New System.Drawing.Point(120, 118)
        Me.tb_WarnDays.Name = "tb_WarnDays"
        Me.tb_WarnDays.Size = New System.Drawing.Size(80, 20)
        Me.tb_WarnDays.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(202, 156)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(86, 25)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(296, 156)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 25)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'frmNewService
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(394, 193)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tb_WarnDays)
        Me.Controls.Add(Me.lbl_WarnDays)
        Me.Controls.Add(Me.tb_FixedAmount)
        Me.Controls.Add(Me.chk_FixedCost)
        Me.Controls.Add(Me.chk_PeriodYearEnd)
        Me.Controls.Add(Me.cbo_Type)
        Me.Controls.Add(Me.lbl_Type)
        Me.Controls.Add(Me.tb_ServiceName)
        Me.Controls.Add(Me.lbl_ServiceName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmNewService"
        Me.Text = "New Job"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ServiceName As System.Windows.Forms.Label
    Friend WithEvents tb_ServiceName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Type As System.Windows.Forms.Label
    Friend WithEvents cbo_Type As System.Windows.Forms.ComboBox
    Friend WithEvents chk_PeriodYearEnd As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FixedCost As System.Windows.Forms.CheckBox
    Friend WithEvents tb_FixedAmount As System.Windows.Forms.TextBox
    Friend WithEvents lbl_WarnDays As System.Windows.Forms.Label
    Friend WithEvents tb_WarnDays As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
