<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirmationStatementCNC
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
    Dim GridEX1_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfirmationStatementCNC))
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.btn_Close = New System.Windows.Forms.Button()
    Me.lbl_Warn = New System.Windows.Forms.Label()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cb_IncludeSOC = New System.Windows.Forms.CheckBox()
    Me.cb_IncludeSICCodes = New System.Windows.Forms.CheckBox()
    Me.cc_DateOfCS = New Janus.Windows.CalendarCombo.CalendarCombo()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cb_FullyPaid = New System.Windows.Forms.CheckBox()
    Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
    Me.ep_CSSetup = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.btn_OK = New System.Windows.Forms.Button()
    Me.Panel1.SuspendLayout()
    Me.Panel2.SuspendLayout()
    CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ep_CSSetup, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
    Me.Panel1.Controls.Add(Me.btn_OK)
    Me.Panel1.Controls.Add(Me.btn_Close)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel1.Location = New System.Drawing.Point(0, 556)
    Me.Panel1.Margin = New System.Windows.Forms.Padding(7, 3, 7, 3)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(1018, 56)
    Me.Panel1.TabIndex = 6
    '
    'btn_Close
    '
    Me.btn_Close.Location = New System.Drawing.Point(923, 17)
    Me.btn_Close.Name = "btn_Close"
    Me.btn_Close.Size = New System.Drawing.Size(83, 23)
    Me.btn_Close.TabIndex = 0
    Me.btn_Close.Text = "Close"
    Me.btn_Close.UseVisualStyleBackColor = True
    '
    'lbl_Warn
    '
    Me.lbl_Warn.BackColor = System.Drawing.Color.MistyRose
    Me.lbl_Warn.Dock = System.Windows.Forms.DockStyle.Top
    Me.lbl_Warn.ForeColor = System.Drawing.Color.DarkRed
    Me.lbl_Warn.Location = New System.Drawing.Point(0, 0)
    Me.lbl_Warn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.lbl_Warn.Name = "lbl_Warn"
    Me.lbl_Warn.Size = New System.Drawing.Size(1018, 45)
    Me.lbl_Warn.TabIndex = 7
    Me.lbl_Warn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.lbl_Warn.Visible = False
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Transparent
    Me.Panel2.Controls.Add(Me.Label2)
    Me.Panel2.Controls.Add(Me.cb_IncludeSOC)
    Me.Panel2.Controls.Add(Me.cb_IncludeSICCodes)
    Me.Panel2.Controls.Add(Me.cc_DateOfCS)
    Me.Panel2.Controls.Add(Me.Label1)
    Me.Panel2.Controls.Add(Me.cb_FullyPaid)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
    Me.Panel2.Location = New System.Drawing.Point(0, 45)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(447, 511)
    Me.Panel2.TabIndex = 8
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(12, 26)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(227, 14)
    Me.Label2.TabIndex = 10
    Me.Label2.Text = "With this Confirmation Statement"
    '
    'cb_IncludeSOC
    '
    Me.cb_IncludeSOC.Location = New System.Drawing.Point(12, 105)
    Me.cb_IncludeSOC.Name = "cb_IncludeSOC"
    Me.cb_IncludeSOC.Size = New System.Drawing.Size(426, 36)
    Me.cb_IncludeSOC.TabIndex = 6
    Me.cb_IncludeSOC.Text = "Include the statement of capital"
    Me.cb_IncludeSOC.UseVisualStyleBackColor = True
    '
    'cb_IncludeSICCodes
    '
    Me.cb_IncludeSICCodes.Location = New System.Drawing.Point(12, 147)
    Me.cb_IncludeSICCodes.Name = "cb_IncludeSICCodes"
    Me.cb_IncludeSICCodes.Size = New System.Drawing.Size(426, 36)
    Me.cb_IncludeSICCodes.TabIndex = 7
    Me.cb_IncludeSICCodes.Text = "Include SIC Codes"
    Me.cb_IncludeSICCodes.UseVisualStyleBackColor = True
    '
    'cc_DateOfCS
    '
    Me.cc_DateOfCS.Location = New System.Drawing.Point(310, 194)
    Me.cc_DateOfCS.Name = "cc_DateOfCS"
    Me.cc_DateOfCS.Size = New System.Drawing.Size(119, 22)
    Me.cc_DateOfCS.TabIndex = 8
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(9, 198)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(234, 14)
    Me.Label1.TabIndex = 9
    Me.Label1.Text = "Date of this Confirmation Statement"
    '
    'cb_FullyPaid
    '
    Me.cb_FullyPaid.Location = New System.Drawing.Point(12, 63)
    Me.cb_FullyPaid.Name = "cb_FullyPaid"
    Me.cb_FullyPaid.Size = New System.Drawing.Size(426, 36)
    Me.cb_FullyPaid.TabIndex = 5
    Me.cb_FullyPaid.Text = "Treat share transactions without payable values as ""fully paid"""
    Me.cb_FullyPaid.UseVisualStyleBackColor = True
    '
    'GridEX1
    '
    Me.GridEX1.ColumnAutoResize = True
    GridEX1_DesignTimeLayout.LayoutString = resources.GetString("GridEX1_DesignTimeLayout.LayoutString")
    Me.GridEX1.DesignTimeLayout = GridEX1_DesignTimeLayout
    Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GridEX1.GroupByBoxVisible = False
    Me.GridEX1.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseControlStyle
    Me.GridEX1.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
    Me.GridEX1.Hierarchical = True
    Me.GridEX1.Location = New System.Drawing.Point(447, 45)
    Me.GridEX1.Name = "GridEX1"
    Me.GridEX1.ScrollBars = Janus.Windows.GridEX.ScrollBars.Both
    Me.GridEX1.Size = New System.Drawing.Size(571, 511)
    Me.GridEX1.TabIndex = 9
    '
    'ep_CSSetup
    '
    Me.ep_CSSetup.ContainerControl = Me
    '
    'btn_OK
    '
    Me.btn_OK.Location = New System.Drawing.Point(834, 17)
    Me.btn_OK.Name = "btn_OK"
    Me.btn_OK.Size = New System.Drawing.Size(83, 23)
    Me.btn_OK.TabIndex = 1
    Me.btn_OK.Text = "OK"
    Me.btn_OK.UseVisualStyleBackColor = True
    '
    'frmConfirmationStatementCNC
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1018, 612)
    Me.Controls.Add(Me.GridEX1)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.lbl_Warn)
    Me.Controls.Add(Me.Panel1)
    Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmConfirmationStatementCNC"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Confirmation Statement Check and Compare"
    Me.Panel1.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ep_CSSetup, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents lbl_Warn As System.Windows.Forms.Label
  Friend WithEvents btn_Close As System.Windows.Forms.Button
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cb_IncludeSOC As System.Windows.Forms.CheckBox
  Friend WithEvents cb_IncludeSICCodes As System.Windows.Forms.CheckBox
  Friend WithEvents cc_DateOfCS As Janus.Windows.CalendarCombo.CalendarCombo
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cb_FullyPaid As System.Windows.Forms.CheckBox
  Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
  Friend WithEvents ep_CSSetup As System.Windows.Forms.ErrorProvider
  Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
