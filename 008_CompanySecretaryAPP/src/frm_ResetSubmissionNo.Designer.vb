<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ResetSubmissionNo
    Inherits CompanySecretary_APP.frm_Master_Basic

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ResetSubmissionNo))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tb_SubmissionNo = New System.Windows.Forms.MaskedTextBox()
        Me.tb_Prefix = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_Save = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tb_SubmissionNo)
        Me.GroupBox1.Controls.Add(Me.tb_Prefix)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 95)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Companies House e-Filing"
        '
        'tb_SubmissionNo
        '
        Me.tb_SubmissionNo.Location = New System.Drawing.Point(182, 59)
        Me.tb_SubmissionNo.Mask = "0000"
        Me.tb_SubmissionNo.Name = "tb_SubmissionNo"
        Me.tb_SubmissionNo.Size = New System.Drawing.Size(40, 20)
        Me.tb_SubmissionNo.TabIndex = 109
        Me.ToolTip1.SetToolTip(Me.tb_SubmissionNo, "Input a 4 digit number ie 0001")
        '
        'tb_Prefix
        '
        Me.tb_Prefix.Location = New System.Drawing.Point(182, 27)
        Me.tb_Prefix.Mask = ">LL"
        Me.tb_Prefix.Name = "tb_Prefix"
        Me.tb_Prefix.Size = New System.Drawing.Size(24, 20)
        Me.tb_Prefix.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.tb_Prefix, "Input a two Alphabetical character prefix ie ""AA""")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 15)
        Me.Label3.TabIndex = 107
        Me.Label3.Text = "Last Submission Prefix"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 15)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Last Submission Number"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 120)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(379, 55)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Do NOT amend the Companies House Submission Number unless instructed to do so by " & _
            "a member of the Lanviria Support Team."
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.AutoSize = True
        Me.bt_Close.CausesValidation = False
        Me.bt_Close.Location = New System.Drawing.Point(309, 190)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(90, 28)
        Me.bt_Close.TabIndex = 3
        Me.bt_Close.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.bt_Close, "Close this window")
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'bt_Save
        '
        Me.bt_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Save.AutoSize = True
        Me.bt_Save.Location = New System.Drawing.Point(180, 190)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(123, 28)
        Me.bt_Save.TabIndex = 2
        Me.bt_Save.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.bt_Save, "Update this Submission Number")
        Me.bt_Save.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_ResetSubmissionNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(423, 260)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.bt_Save)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ResetSubmissionNo"
        Me.Text = "Reset Submission Number"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.bt_Save, 0)
        Me.Controls.SetChildIndex(Me.bt_Close, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_Save As System.Windows.Forms.Button
    Friend WithEvents tb_Prefix As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tb_SubmissionNo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
