<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReg))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.AxRegControl1 = New AxRegisterControl.AxRegControl()
        Me.Panel1.SuspendLayout()
        CType(Me.AxRegControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel1.Controls.Add(Me.bt_Close)
        Me.Panel1.Location = New System.Drawing.Point(4, 436)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(791, 67)
        Me.Panel1.TabIndex = 141
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.AutoSize = True
        Me.bt_Close.Location = New System.Drawing.Point(608, 19)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(93, 26)
        Me.bt_Close.TabIndex = 16
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'AxRegControl1
        '
        Me.AxRegControl1.Enabled = True
        Me.AxRegControl1.Location = New System.Drawing.Point(4, -2)
        Me.AxRegControl1.Name = "AxRegControl1"
        Me.AxRegControl1.OcxState = CType(resources.GetObject("AxRegControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxRegControl1.Size = New System.Drawing.Size(728, 432)
        Me.AxRegControl1.TabIndex = 142
        '
        'FrmReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 493)
        Me.Controls.Add(Me.AxRegControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmReg"
        Me.Text = "Register"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.AxRegControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents AxRegControl1 As AxRegisterControl.AxRegControl
End Class
