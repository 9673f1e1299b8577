<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanviriaSystemIntegration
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
        Dim grd_ClientTypes_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.btn_Import = New System.Windows.Forms.Button()
        Me.cb_SA100Import = New System.Windows.Forms.CheckBox()
        Me.cb_SA800Import = New System.Windows.Forms.CheckBox()
        Me.tb_Results = New System.Windows.Forms.TextBox()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.cb_CT600Import = New System.Windows.Forms.CheckBox()
        Me.pbar_Import = New Janus.Windows.EditControls.UIProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cb_SA900Import = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cb_CreateDeadlines = New System.Windows.Forms.CheckBox()
        Me.lbl_CreateWarning = New System.Windows.Forms.Label()
        Me.cb_APImport = New System.Windows.Forms.CheckBox()
        Me.grd_ClientTypes = New Janus.Windows.GridEX.GridEX()
        Me.Panel1.SuspendLayout()
        CType(Me.grd_ClientTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Import
        '
        Me.btn_Import.Location = New System.Drawing.Point(274, 17)
        Me.btn_Import.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Import.Name = "btn_Import"
        Me.btn_Import.Size = New System.Drawing.Size(97, 25)
        Me.btn_Import.TabIndex = 0
        Me.btn_Import.Text = "Import"
        Me.btn_Import.UseVisualStyleBackColor = True
        '
        'cb_SA100Import
        '
        Me.cb_SA100Import.AutoSize = True
        Me.cb_SA100Import.BackColor = System.Drawing.Color.Transparent
        Me.cb_SA100Import.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_SA100Import.Location = New System.Drawing.Point(30, 62)
        Me.cb_SA100Import.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_SA100Import.Name = "cb_SA100Import"
        Me.cb_SA100Import.Size = New System.Drawing.Size(66, 18)
        Me.cb_SA100Import.TabIndex = 1
        Me.cb_SA100Import.Text = "SA100"
        Me.cb_SA100Import.UseVisualStyleBackColor = False
        '
        'cb_SA800Import
        '
        Me.cb_SA800Import.AutoSize = True
        Me.cb_SA800Import.BackColor = System.Drawing.Color.Transparent
        Me.cb_SA800Import.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_SA800Import.Location = New System.Drawing.Point(117, 62)
        Me.cb_SA800Import.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_SA800Import.Name = "cb_SA800Import"
        Me.cb_SA800Import.Size = New System.Drawing.Size(66, 18)
        Me.cb_SA800Import.TabIndex = 2
        Me.cb_SA800Import.Text = "SA800"
        Me.cb_SA800Import.UseVisualStyleBackColor = False
        '
        'tb_Results
        '
        Me.tb_Results.BackColor = System.Drawing.SystemColors.Window
        Me.tb_Results.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tb_Results.Location = New System.Drawing.Point(-3, 220)
        Me.tb_Results.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Results.Multiline = True
        Me.tb_Results.Name = "tb_Results"
        Me.tb_Results.ReadOnly = True
        Me.tb_Results.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_Results.Size = New System.Drawing.Size(491, 79)
        Me.tb_Results.TabIndex = 3
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(379, 17)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(97, 25)
        Me.btn_Close.TabIndex = 4
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'cb_CT600Import
        '
        Me.cb_CT600Import.AutoSize = True
        Me.cb_CT600Import.BackColor = System.Drawing.Color.Transparent
        Me.cb_CT600Import.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_CT600Import.Location = New System.Drawing.Point(117, 86)
        Me.cb_CT600Import.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_CT600Import.Name = "cb_CT600Import"
        Me.cb_CT600Import.Size = New System.Drawing.Size(66, 18)
        Me.cb_CT600Import.TabIndex = 5
        Me.cb_CT600Import.Text = "CT600"
        Me.cb_CT600Import.UseVisualStyleBackColor = False
        '
        'pbar_Import
        '
        Me.pbar_Import.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.pbar_Import.FlatBorderColor = System.Drawing.SystemColors.Control
        Me.pbar_Import.Location = New System.Drawing.Point(0, 305)
        Me.pbar_Import.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pbar_Import.Name = "pbar_Import"
        Me.pbar_Import.ProgressFormatStyle.BackColorGradient = System.Drawing.Color.Transparent
        Me.pbar_Import.ProgressFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        Me.pbar_Import.ProgressFormatStyle.BackgroundImageDrawMode = Janus.Windows.UI.BackgroundImageDrawMode.Stretch
        Me.pbar_Import.ProgressFormatStyle.ForeColor = System.Drawing.Color.Black
        Me.pbar_Import.ShowPercentage = True
        Me.pbar_Import.Size = New System.Drawing.Size(491, 25)
        Me.pbar_Import.TabIndex = 6
        Me.pbar_Import.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Controls.Add(Me.btn_Import)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 334)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(491, 57)
        Me.Panel1.TabIndex = 169
        '
        'cb_SA900Import
        '
        Me.cb_SA900Import.AutoSize = True
        Me.cb_SA900Import.BackColor = System.Drawing.Color.Transparent
        Me.cb_SA900Import.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_SA900Import.Location = New System.Drawing.Point(30, 86)
        Me.cb_SA900Import.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_SA900Import.Name = "cb_SA900Import"
        Me.cb_SA900Import.Size = New System.Drawing.Size(66, 18)
        Me.cb_SA900Import.TabIndex = 170
        Me.cb_SA900Import.Text = "SA900"
        Me.cb_SA900Import.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(370, 14)
        Me.Label1.TabIndex = 171
        Me.Label1.Text = "Please select the source for import into Practice Manager."
        '
        'cb_CreateDeadlines
        '
        Me.cb_CreateDeadlines.AutoSize = True
        Me.cb_CreateDeadlines.BackColor = System.Drawing.Color.Transparent
        Me.cb_CreateDeadlines.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_CreateDeadlines.Location = New System.Drawing.Point(11, 110)
        Me.cb_CreateDeadlines.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_CreateDeadlines.Name = "cb_CreateDeadlines"
        Me.cb_CreateDeadlines.Size = New System.Drawing.Size(172, 18)
        Me.cb_CreateDeadlines.TabIndex = 172
        Me.cb_CreateDeadlines.Text = "Create Fixed Deadlines"
        Me.cb_CreateDeadlines.UseVisualStyleBackColor = False
        '
        'lbl_CreateWarning
        '
        Me.lbl_CreateWarning.ForeColor = System.Drawing.Color.Green
        Me.lbl_CreateWarning.Location = New System.Drawing.Point(13, 136)
        Me.lbl_CreateWarning.Name = "lbl_CreateWarning"
        Me.lbl_CreateWarning.Size = New System.Drawing.Size(170, 81)
        Me.lbl_CreateWarning.TabIndex = 173
        Me.lbl_CreateWarning.Text = "Create Fixed Deadlines imports ONLY deadlines for the CURRENT job -eg: Filing Dea" & _
    "dline for 2017 in the Year 2017."
        '
        'cb_APImport
        '
        Me.cb_APImport.AutoSize = True
        Me.cb_APImport.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_APImport.Location = New System.Drawing.Point(141, 38)
        Me.cb_APImport.Name = "cb_APImport"
        Me.cb_APImport.Size = New System.Drawing.Size(42, 18)
        Me.cb_APImport.TabIndex = 174
        Me.cb_APImport.Text = "AP"
        Me.cb_APImport.UseVisualStyleBackColor = True
        '
        'grd_ClientTypes
        '
        grd_ClientTypes_Layout_0.LayoutString = "<GridEXLayoutData><RootTable><Caption>Import Client Types</Caption><GroupCo" & _
    "ndition /></RootTable></GridEXLayoutData>"
        Me.grd_ClientTypes.DesignTimeLayout = grd_ClientTypes_Layout_0
        Me.grd_ClientTypes.GroupByBoxVisible = False
        Me.grd_ClientTypes.Location = New System.Drawing.Point(205, 38)
        Me.grd_ClientTypes.Name = "grd_ClientTypes"
        Me.grd_ClientTypes.Size = New System.Drawing.Size(271, 166)
        Me.grd_ClientTypes.TabIndex = 178
        '
        'frmLanviriaSystemIntegration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(491, 391)
        Me.Controls.Add(Me.grd_ClientTypes)
        Me.Controls.Add(Me.cb_APImport)
        Me.Controls.Add(Me.lbl_CreateWarning)
        Me.Controls.Add(Me.cb_CreateDeadlines)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cb_SA900Import)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbar_Import)
        Me.Controls.Add(Me.cb_CT600Import)
        Me.Controls.Add(Me.tb_Results)
        Me.Controls.Add(Me.cb_SA800Import)
        Me.Controls.Add(Me.cb_SA100Import)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLanviriaSystemIntegration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lanviria Module Import"
        Me.Panel1.ResumeLayout(False)
        CType(Me.grd_ClientTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Import As System.Windows.Forms.Button
    Friend WithEvents cb_SA100Import As System.Windows.Forms.CheckBox
    Friend WithEvents cb_SA800Import As System.Windows.Forms.CheckBox
    Friend WithEvents tb_Results As System.Windows.Forms.TextBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents cb_CT600Import As System.Windows.Forms.CheckBox
    Friend WithEvents pbar_Import As Janus.Windows.EditControls.UIProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cb_SA900Import As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cb_CreateDeadlines As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_CreateWarning As System.Windows.Forms.Label
    Friend WithEvents cb_APImport As System.Windows.Forms.CheckBox
    Friend WithEvents grd_ClientTypes As Janus.Windows.GridEX.GridEX
End Class
