<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataViewer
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
    Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.btn_View = New System.Windows.Forms.Button
    Me.btn_Close = New System.Windows.Forms.Button
    Me.grdData = New Janus.Windows.GridEX.GridEX
    Me.Panel1.SuspendLayout()
    CType(Me.grdData, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
    Me.Panel1.Controls.Add(Me.btn_View)
    Me.Panel1.Controls.Add(Me.btn_Close)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel1.Location = New System.Drawing.Point(0, 485)
    Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(1086, 65)
    Me.Panel1.TabIndex = 6
    '
    'btn_View
    '
    Me.btn_View.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_View.Location = New System.Drawing.Point(862, 19)
    Me.btn_View.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
    Me.btn_View.Name = "btn_View"
    Me.btn_View.Size = New System.Drawing.Size(100, 25)
    Me.btn_View.TabIndex = 0
    Me.btn_View.Text = "&View"
    Me.btn_View.UseVisualStyleBackColor = True
    '
    'btn_Close
    '
    Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btn_Close.Location = New System.Drawing.Point(972, 19)
    Me.btn_Close.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
    Me.btn_Close.Name = "btn_Close"
    Me.btn_Close.Size = New System.Drawing.Size(100, 25)
    Me.btn_Close.TabIndex = 1
    Me.btn_Close.Text = "&Close"
    Me.btn_Close.UseVisualStyleBackColor = True
    '
    'grdData
    '
    Me.grdData.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
    GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><DataMember /><GroupCondition /></RootTable></GridEXL" & _
        "ayoutData>"
    Me.grdData.DesignTimeLayout = GridEXLayout1
    Me.grdData.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grdData.KeepRowSettings = True
    Me.grdData.Location = New System.Drawing.Point(0, 0)
    Me.grdData.Name = "grdData"
    Me.grdData.Size = New System.Drawing.Size(1086, 485)
    Me.grdData.TabIndex = 7
    '
    'frmDataViewer
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1086, 550)
    Me.Controls.Add(Me.grdData)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Name = "frmDataViewer"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Data Viewer"
    Me.Panel1.ResumeLayout(False)
    CType(Me.grdData, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents btn_View As System.Windows.Forms.Button
  Friend WithEvents btn_Close As System.Windows.Forms.Button
  Friend WithEvents grdData As Janus.Windows.GridEX.GridEX
End Class
