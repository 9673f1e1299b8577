<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCodeAndDescriptionDialog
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
        Me.components = New System.ComponentModel.Container
        Me.lblDisplay1 = New System.Windows.Forms.Label
        Me.btn_Ok = New System.Windows.Forms.Button
        Me.tb_Value1 = New System.Windows.Forms.TextBox
        Me.btn_Close = New System.Windows.Forms.Button
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDisplay2 = New System.Windows.Forms.Label
        Me.tb_Value2 = New System.Windows.Forms.TextBox
        Me.ep_CANDD = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlButtons.SuspendLayout()
        CType(Me.ep_CANDD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDisplay1
        '
        Me.lblDisplay1.AutoSize = True
        Me.lblDisplay1.Location = New System.Drawing.Point(16, 88)
        Me.lblDisplay1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDisplay1.Name = "lblDisplay1"
        Me.lblDisplay1.Size = New System.Drawing.Size(49, 14)
        Me.lblDisplay1.TabIndex = 3
        Me.lblDisplay1.Text = "Label1"
        '
        'btn_Ok
        '
        Me.btn_Ok.Location = New System.Drawing.Point(360, 18)
        Me.btn_Ok.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.Size = New System.Drawing.Size(100, 25)
        Me.btn_Ok.TabIndex = 0
        Me.btn_Ok.Text = "&OK"
        Me.btn_Ok.UseVisualStyleBackColor = True
        '
        'tb_Value1
        '
        Me.tb_Value1.Location = New System.Drawing.Point(20, 115)
        Me.tb_Value1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Value1.MaxLength = 100
        Me.tb_Value1.Name = "tb_Value1"
        Me.tb_Value1.Size = New System.Drawing.Size(549, 22)
        Me.tb_Value1.TabIndex = 1
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(468, 18)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(100, 25)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.Label2)
        Me.pnlButtons.Controls.Add(Me.btn_Ok)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 150)
        Me.pnlButtons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(593, 58)
        Me.pnlButtons.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label2.Location = New System.Drawing.Point(0, -5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(593, 19)
        Me.Label2.TabIndex = 32
        Me.Label2.Tag = "                                     "
        Me.Label2.Text = "                                                                                                                                                                                                   "
        '
        'lblDisplay2
        '
        Me.lblDisplay2.AutoSize = True
        Me.lblDisplay2.Location = New System.Drawing.Point(16, 17)
        Me.lblDisplay2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDisplay2.Name = "lblDisplay2"
        Me.lblDisplay2.Size = New System.Drawing.Size(49, 14)
        Me.lblDisplay2.TabIndex = 2
        Me.lblDisplay2.Text = "Label1"
        '
        'tb_Value2
        '
        Me.tb_Value2.Location = New System.Drawing.Point(20, 44)
        Me.tb_Value2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Value2.MaxLength = 10
        Me.tb_Value2.Name = "tb_Value2"
        Me.tb_Value2.Size = New System.Drawing.Size(549, 22)
        Me.tb_Value2.TabIndex = 0
        '
        'ep_CANDD
        '
        Me.ep_CANDD.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ep_CANDD.ContainerControl = Me
        '
        'frmCodeAndDescriptionDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 208)
        Me.Controls.Add(Me.lblDisplay2)
        Me.Controls.Add(Me.tb_Value2)
        Me.Controls.Add(Me.lblDisplay1)
        Me.Controls.Add(Me.tb_Value1)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCodeAndDescriptionDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Code And Description"
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.ep_CANDD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDisplay1 As System.Windows.Forms.Label
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
    Friend WithEvents tb_Value1 As System.Windows.Forms.TextBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lblDisplay2 As System.Windows.Forms.Label
    Friend WithEvents tb_Value2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ep_CANDD As System.Windows.Forms.ErrorProvider
End Class
