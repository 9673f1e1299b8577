<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.lblPRTemplatePath = New System.Windows.Forms.Label()
        Me.lblPayrollOutputPath = New System.Windows.Forms.Label()
        Me.tb_PayrollTemplatePath = New System.Windows.Forms.TextBox()
        Me.tb_PayrollOutputPath = New System.Windows.Forms.TextBox()
        Me.btn_Apply = New Janus.Windows.EditControls.UIButton()
        Me.btn_Cancel = New Janus.Windows.EditControls.UIButton()
        Me.btn_ChoosePayrollOutputPath = New Janus.Windows.EditControls.UIButton()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.tb_MasterTemplatePath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblPRTemplatePath
        '
        Me.lblPRTemplatePath.AutoSize = True
        Me.lblPRTemplatePath.Location = New System.Drawing.Point(16, 41)
        Me.lblPRTemplatePath.Name = "lblPRTemplatePath"
        Me.lblPRTemplatePath.Size = New System.Drawing.Size(110, 13)
        Me.lblPRTemplatePath.TabIndex = 0
        Me.lblPRTemplatePath.Text = "Payroll Template Path"
        '
        'lblPayrollOutputPath
        '
        Me.lblPayrollOutputPath.AutoSize = True
        Me.lblPayrollOutputPath.Location = New System.Drawing.Point(16, 67)
        Me.lblPayrollOutputPath.Name = "lblPayrollOutputPath"
        Me.lblPayrollOutputPath.Size = New System.Drawing.Size(98, 13)
        Me.lblPayrollOutputPath.TabIndex = 1
        Me.lblPayrollOutputPath.Text = "Payroll Output Path"
        '
        'tb_PayrollTemplatePath
        '
        Me.tb_PayrollTemplatePath.Location = New System.Drawing.Point(145, 38)
        Me.tb_PayrollTemplatePath.Name = "tb_PayrollTemplatePath"
        Me.tb_PayrollTemplatePath.Size = New System.Drawing.Size(422, 20)
        Me.tb_PayrollTemplatePath.TabIndex = 2
        '
        'tb_PayrollOutputPath
        '
        Me.tb_PayrollOutputPath.Location = New System.Drawing.Point(145, 64)
        Me.tb_PayrollOutputPath.Name = "tb_PayrollOutputPath"
        Me.tb_PayrollOutputPath.Size = New System.Drawing.Size(422, 20)
        Me.tb_PayrollOutputPath.TabIndex = 3
        '
        'btn_Apply
        '
        Me.btn_Apply.Location = New System.Drawing.Point(443, 114)
        Me.btn_Apply.Name = "btn_Apply"
        Me.btn_Apply.Size = New System.Drawing.Size(75, 23)
        Me.btn_Apply.TabIndex = 6
        Me.btn_Apply.Text = "&Apply"
        Me.btn_Apply.ToolTipText = "Apply changes"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(524, 114)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 7
        Me.btn_Cancel.Text = "&Cancel"
        Me.btn_Cancel.ToolTipText = "Cancel changes"
        '
        'btn_ChoosePayrollOutputPath
        '
        Me.btn_ChoosePayrollOutputPath.Location = New System.Drawing.Point(573, 62)
        Me.btn_ChoosePayrollOutputPath.Name = "btn_ChoosePayrollOutputPath"
        Me.btn_ChoosePayrollOutputPath.Size = New System.Drawing.Size(24, 23)
        Me.btn_ChoosePayrollOutputPath.TabIndex = 9
        Me.btn_ChoosePayrollOutputPath.Text = "..."
        Me.btn_ChoosePayrollOutputPath.ToolTipText = "Select Payroll Template Path"
        '
        'tb_MasterTemplatePath
        '
        Me.tb_MasterTemplatePath.Location = New System.Drawing.Point(145, 12)
        Me.tb_MasterTemplatePath.Name = "tb_MasterTemplatePath"
        Me.tb_MasterTemplatePath.Size = New System.Drawing.Size(422, 20)
        Me.tb_MasterTemplatePath.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Master Template Path"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 148)
        Me.Controls.Add(Me.tb_MasterTemplatePath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_ChoosePayrollOutputPath)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Apply)
        Me.Controls.Add(Me.tb_PayrollOutputPath)
        Me.Controls.Add(Me.tb_PayrollTemplatePath)
        Me.Controls.Add(Me.lblPayrollOutputPath)
        Me.Controls.Add(Me.lblPRTemplatePath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPRTemplatePath As System.Windows.Forms.Label
    Friend WithEvents lblPayrollOutputPath As System.Windows.Forms.Label
    Friend WithEvents tb_PayrollTemplatePath As System.Windows.Forms.TextBox
    Friend WithEvents tb_PayrollOutputPath As System.Windows.Forms.TextBox
    Friend WithEvents btn_Apply As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_Cancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_ChoosePayrollOutputPath As Janus.Windows.EditControls.UIButton
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tb_MasterTemplatePath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
