<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataViewerRecord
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataViewerRecord))
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.btn_Close = New System.Windows.Forms.Button
    Me.grdRecord = New Janus.Windows.GridEX.GridEX
    Me.Panel1.SuspendLayout()
    CType(Me.grdRecord, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
    Me.Panel1.Controls.Add(Me.btn_Close)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel1.Location = New System.Drawing.Point(0, 439)
    Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(615, 65)
    Me.Panel1.TabIndex = 6
    '
    'btn_Close
    '
    Me.btn_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btn_Close.Location = New System.Drawing.Point(501, 19)
    Me.btn_Close.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
    Me.btn_Close.Name = "btn_Close"
    Me.btn_Close.Size = New System.Drawing.Size(100, 25)
    Me.btn_Close.TabIndex = 1
    Me.btn_Close.Text = "&Close"
    Me.btn_Close.UseVisualStyleBackColor = True
    '
    'grdRecord
    '
    Me.grdRecord.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
    Me.grdRecord.ColumnAutoResize = True
    GridEXLayout1.LayoutString = resources.GetString("grdRecord_DesignTimeLayout.LayoutString")
    Me.grdRecord.DesignTimeLayout = GridEXLayout1
    Me.grdRecord.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grdRecord.GroupByBoxVisible = False
    Me.grdRecord.Location = New System.Drawing.Point(0, 0)
    Me.grdRecord.Name = "grdRecord"
    Me.grdRecord.Size = New System.Drawing.Size(615, 439)
    Me.grdRecord.TabIndex = 7
    '
    'frmDataViewerRecord
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(615, 504)
    Me.Controls.Add(Me.grdRecord)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmDataViewerRecord"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Record"
    Me.Panel1.ResumeLayout(False)
    CType(Me.grdRecord, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents btn_Close As System.Windows.Forms.Button
  Friend WithEvents grdRecord As Janus.Windows.GridEX.GridEX
End Class
