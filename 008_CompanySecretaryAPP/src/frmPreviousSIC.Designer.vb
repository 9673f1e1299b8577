<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreviousSIC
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreviousSIC))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.tb_SIC4_DESC = New System.Windows.Forms.TextBox()
        Me.tb_SIC3_DESC = New System.Windows.Forms.TextBox()
        Me.tb_SIC2_DESC = New System.Windows.Forms.TextBox()
        Me.tb_SIC1_DESC = New System.Windows.Forms.TextBox()
        Me.ln_SIC4 = New System.Windows.Forms.LinkLabel()
        Me.ln_SIC3 = New System.Windows.Forms.LinkLabel()
        Me.ln_SIC2 = New System.Windows.Forms.LinkLabel()
        Me.ln_SIC1 = New System.Windows.Forms.LinkLabel()
        Me.tb_SIC2 = New System.Windows.Forms.MaskedTextBox()
        Me.tb_SIC4 = New System.Windows.Forms.MaskedTextBox()
        Me.tb_SIC3 = New System.Windows.Forms.MaskedTextBox()
        Me.tb_SIC1 = New System.Windows.Forms.MaskedTextBox()
        Me.lb_SIC4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lb_SIC3 = New System.Windows.Forms.Label()
        Me.lb_SIC1 = New System.Windows.Forms.Label()
        Me.ep_SIC = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.ep_SIC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.Controls.Add(Me.btn_Save)
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 325)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(378, 65)
        Me.Panel1.TabIndex = 3
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(154, 19)
        Me.btn_Save.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(100, 25)
        Me.btn_Save.TabIndex = 2
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.Location = New System.Drawing.Point(264, 19)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(100, 25)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'tb_SIC4_DESC
        '
        Me.tb_SIC4_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC4_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC4_DESC.Location = New System.Drawing.Point(39, 264)
        Me.tb_SIC4_DESC.Multiline = True
        Me.tb_SIC4_DESC.Name = "tb_SIC4_DESC"
        Me.tb_SIC4_DESC.ReadOnly = True
        Me.tb_SIC4_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC4_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC4_DESC.TabIndex = 103
        '
        'tb_SIC3_DESC
        '
        Me.tb_SIC3_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC3_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC3_DESC.Location = New System.Drawing.Point(39, 187)
        Me.tb_SIC3_DESC.Multiline = True
        Me.tb_SIC3_DESC.Name = "tb_SIC3_DESC"
        Me.tb_SIC3_DESC.ReadOnly = True
        Me.tb_SIC3_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC3_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC3_DESC.TabIndex = 100
        '
        'tb_SIC2_DESC
        '
        Me.tb_SIC2_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC2_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC2_DESC.Location = New System.Drawing.Point(39, 110)
        Me.tb_SIC2_DESC.Multiline = True
        Me.tb_SIC2_DESC.Name = "tb_SIC2_DESC"
        Me.tb_SIC2_DESC.ReadOnly = True
        Me.tb_SIC2_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC2_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC2_DESC.TabIndex = 97
        '
        'tb_SIC1_DESC
        '
        Me.tb_SIC1_DESC.BackColor = System.Drawing.Color.White
        Me.tb_SIC1_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC1_DESC.Location = New System.Drawing.Point(39, 33)
        Me.tb_SIC1_DESC.Multiline = True
        Me.tb_SIC1_DESC.Name = "tb_SIC1_DESC"
        Me.tb_SIC1_DESC.ReadOnly = True
        Me.tb_SIC1_DESC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tb_SIC1_DESC.Size = New System.Drawing.Size(323, 44)
        Me.tb_SIC1_DESC.TabIndex = 94
        '
        'ln_SIC4
        '
        Me.ln_SIC4.AutoSize = True
        Me.ln_SIC4.Image = CType(resources.GetObject("ln_SIC4.Image"), System.Drawing.Image)
        Me.ln_SIC4.Location = New System.Drawing.Point(96, 240)
        Me.ln_SIC4.Name = "ln_SIC4"
        Me.ln_SIC4.Size = New System.Drawing.Size(19, 13)
        Me.ln_SIC4.TabIndex = 102
        Me.ln_SIC4.TabStop = True
        Me.ln_SIC4.Text = "...."
        '
        'ln_SIC3
        '
        Me.ln_SIC3.Image = CType(resources.GetObject("ln_SIC3.Image"), System.Drawing.Image)
        Me.ln_SIC3.Location = New System.Drawing.Point(97, 163)
        Me.ln_SIC3.Name = "ln_SIC3"
        Me.ln_SIC3.Size = New System.Drawing.Size(19, 15)
        Me.ln_SIC3.TabIndex = 99
        Me.ln_SIC3.TabStop = True
        Me.ln_SIC3.Text = "...."
        '
        'ln_SIC2
        '
        Me.ln_SIC2.AutoSize = True
        Me.ln_SIC2.Image = CType(resources.GetObject("ln_SIC2.Image"), System.Drawing.Image)
        Me.ln_SIC2.Location = New System.Drawing.Point(97, 86)
        Me.ln_SIC2.Name = "ln_SIC2"
        Me.ln_SIC2.Size = New System.Drawing.Size(19, 13)
        Me.ln_SIC2.TabIndex = 96
        Me.ln_SIC2.TabStop = True
        Me.ln_SIC2.Text = "...."
        '
        'ln_SIC1
        '
        Me.ln_SIC1.AutoSize = True
        Me.ln_SIC1.Image = CType(resources.GetObject("ln_SIC1.Image"), System.Drawing.Image)
        Me.ln_SIC1.Location = New System.Drawing.Point(97, 9)
        Me.ln_SIC1.Name = "ln_SIC1"
        Me.ln_SIC1.Size = New System.Drawing.Size(19, 13)
        Me.ln_SIC1.TabIndex = 93
        Me.ln_SIC1.TabStop = True
        Me.ln_SIC1.Text = "...."
        '
        'tb_SIC2
        '
        Me.tb_SIC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC2.Location = New System.Drawing.Point(39, 83)
        Me.tb_SIC2.Mask = "00000"
        Me.tb_SIC2.Name = "tb_SIC2"
        Me.tb_SIC2.Size = New System.Drawing.Size(52, 20)
        Me.tb_SIC2.TabIndex = 95
        Me.tb_SIC2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC2.ValidatingType = GetType(Integer)
        '
        'tb_SIC4
        '
        Me.tb_SIC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC4.Location = New System.Drawing.Point(39, 237)
        Me.tb_SIC4.Mask = "00000"
        Me.tb_SIC4.Name = "tb_SIC4"
        Me.tb_SIC4.Size = New System.Drawing.Size(52, 20)
        Me.tb_SIC4.TabIndex = 101
        Me.tb_SIC4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC4.ValidatingType = GetType(Integer)
        '
        'tb_SIC3
        '
        Me.tb_SIC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC3.Location = New System.Drawing.Point(39, 160)
        Me.tb_SIC3.Mask = "00000"
        Me.tb_SIC3.Name = "tb_SIC3"
        Me.tb_SIC3.Size = New System.Drawing.Size(52, 20)
        Me.tb_SIC3.TabIndex = 98
        Me.tb_SIC3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC3.ValidatingType = GetType(Integer)
        '
        'tb_SIC1
        '
        Me.tb_SIC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_SIC1.Location = New System.Drawing.Point(39, 6)
        Me.tb_SIC1.Mask = "00000"
        Me.tb_SIC1.Name = "tb_SIC1"
        Me.tb_SIC1.Size = New System.Drawing.Size(52, 20)
        Me.tb_SIC1.TabIndex = 92
        Me.tb_SIC1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.tb_SIC1.ValidatingType = GetType(Integer)
        '
        'lb_SIC4
        '
        Me.lb_SIC4.AutoSize = True
        Me.lb_SIC4.BackColor = System.Drawing.Color.Transparent
        Me.lb_SIC4.Location = New System.Drawing.Point(11, 240)
        Me.lb_SIC4.Name = "lb_SIC4"
        Me.lb_SIC4.Size = New System.Drawing.Size(16, 13)
        Me.lb_SIC4.TabIndex = 107
        Me.lb_SIC4.Text = "4."
        Me.lb_SIC4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "2."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_SIC3
        '
        Me.lb_SIC3.AutoSize = True
        Me.lb_SIC3.BackColor = System.Drawing.Color.Transparent
        Me.lb_SIC3.Location = New System.Drawing.Point(12, 163)
        Me.lb_SIC3.Name = "lb_SIC3"
        Me.lb_SIC3.Size = New System.Drawing.Size(16, 13)
        Me.lb_SIC3.TabIndex = 106
        Me.lb_SIC3.Text = "3."
        Me.lb_SIC3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_SIC1
        '
        Me.lb_SIC1.AutoSize = True
        Me.lb_SIC1.BackColor = System.Drawing.Color.Transparent
        Me.lb_SIC1.Location = New System.Drawing.Point(12, 9)
        Me.lb_SIC1.Name = "lb_SIC1"
        Me.lb_SIC1.Size = New System.Drawing.Size(16, 13)
        Me.lb_SIC1.TabIndex = 104
        Me.lb_SIC1.Text = "1."
        Me.lb_SIC1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ep_SIC
        '
        Me.ep_SIC.ContainerControl = Me
        '
        'frmPreviousSIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 390)
        Me.Controls.Add(Me.tb_SIC4_DESC)
        Me.Controls.Add(Me.tb_SIC3_DESC)
        Me.Controls.Add(Me.tb_SIC2_DESC)
        Me.Controls.Add(Me.tb_SIC1_DESC)
        Me.Controls.Add(Me.ln_SIC4)
        Me.Controls.Add(Me.ln_SIC3)
        Me.Controls.Add(Me.ln_SIC2)
        Me.Controls.Add(Me.ln_SIC1)
        Me.Controls.Add(Me.tb_SIC2)
        Me.Controls.Add(Me.tb_SIC4)
        Me.Controls.Add(Me.tb_SIC3)
        Me.Controls.Add(Me.tb_SIC1)
        Me.Controls.Add(Me.lb_SIC4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lb_SIC3)
        Me.Controls.Add(Me.lb_SIC1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreviousSIC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Previous SIC Codes"
        Me.Panel1.ResumeLayout(False)
        CType(Me.ep_SIC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents tb_SIC4_DESC As System.Windows.Forms.TextBox
    Friend WithEvents tb_SIC3_DESC As System.Windows.Forms.TextBox
    Friend WithEvents tb_SIC2_DESC As System.Windows.Forms.TextBox
    Friend WithEvents tb_SIC1_DESC As System.Windows.Forms.TextBox
    Friend WithEvents ln_SIC4 As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_SIC3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_SIC2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ln_SIC1 As System.Windows.Forms.LinkLabel
    Friend WithEvents tb_SIC2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tb_SIC4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tb_SIC3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tb_SIC1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lb_SIC4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lb_SIC3 As System.Windows.Forms.Label
    Friend WithEvents lb_SIC1 As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents ep_SIC As System.Windows.Forms.ErrorProvider
End Class
