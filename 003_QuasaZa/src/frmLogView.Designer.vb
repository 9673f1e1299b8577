<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogView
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
        Dim grd_Log_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogView))
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btn_View = New System.Windows.Forms.Button()
        Me.btn_Update = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.bwk_GetStaus = New System.ComponentModel.BackgroundWorker()
        Me.pnlMessage = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grd_Log = New Janus.Windows.GridEX.GridEX()
        Me.pnlButtons.SuspendLayout()
        Me.pnlMessage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grd_Log, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlButtons.Controls.Add(Me.btn_View)
        Me.pnlButtons.Controls.Add(Me.btn_Update)
        Me.pnlButtons.Controls.Add(Me.btn_Close)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 426)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(994, 52)
        Me.pnlButtons.TabIndex = 6
        '
        'btn_View
        '
        Me.btn_View.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_View.Location = New System.Drawing.Point(745, 17)
        Me.btn_View.Name = "btn_View"
        Me.btn_View.Size = New System.Drawing.Size(75, 23)
        Me.btn_View.TabIndex = 7
        Me.btn_View.Text = "View"
        Me.btn_View.UseVisualStyleBackColor = False
        '
        'btn_Update
        '
        Me.btn_Update.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_Update.Location = New System.Drawing.Point(826, 17)
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.Size = New System.Drawing.Size(75, 23)
        Me.btn_Update.TabIndex = 2
        Me.btn_Update.Text = "Update"
        Me.btn_Update.UseVisualStyleBackColor = False
        '
        'btn_Close
        '
        Me.btn_Close.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_Close.Location = New System.Drawing.Point(907, 17)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = False
        '
        'bwk_GetStaus
        '
        Me.bwk_GetStaus.WorkerReportsProgress = True
        '
        'pnlMessage
        '
        Me.pnlMessage.BackColor = System.Drawing.Color.MistyRose
        Me.pnlMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMessage.Controls.Add(Me.Label1)
        Me.pnlMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMessage.Location = New System.Drawing.Point(0, 0)
        Me.pnlMessage.Name = "pnlMessage"
        Me.pnlMessage.Size = New System.Drawing.Size(994, 44)
        Me.pnlMessage.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(992, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grd_Log)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(994, 382)
        Me.Panel1.TabIndex = 9
        '
        'grd_Log
        '
        Me.grd_Log.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grd_Log.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_Log.ColumnAutoResize = True
        grd_Log_DesignTimeLayout.LayoutString = resources.GetString("grd_Log_DesignTimeLayout.LayoutString")
        Me.grd_Log.DesignTimeLayout = grd_Log_DesignTimeLayout
        Me.grd_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Log.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grd_Log.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grd_Log.Location = New System.Drawing.Point(0, 0)
        Me.grd_Log.Name = "grd_Log"
        Me.grd_Log.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
        Me.grd_Log.Size = New System.Drawing.Size(994, 382)
        Me.grd_Log.TabIndex = 8
        '
        'frmLogView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 478)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlMessage)
        Me.Controls.Add(Me.pnlButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BRAROZO OpenSpace Log"
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlMessage.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.grd_Log, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btn_View As System.Windows.Forms.Button
    Friend WithEvents btn_Update As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents bwk_GetStaus As System.ComponentModel.BackgroundWorker
    Friend WithEvents pnlMessage As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grd_Log As Janus.Windows.GridEX.GridEX
End Class
