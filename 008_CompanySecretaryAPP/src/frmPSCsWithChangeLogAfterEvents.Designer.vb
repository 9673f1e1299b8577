<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPSCsWithChangeLogAfterEvents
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
        Dim grdData_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPSCsWithChangeLogAfterEvents))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_View = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.lbl_Warn = New System.Windows.Forms.Label()
        Me.grdData = New Janus.Windows.GridEX.GridEX()
        Me.jst_Changes = New Janus.Windows.Common.JanusSuperTip(Me.components)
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
        Me.Panel1.Location = New System.Drawing.Point(0, 352)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(7, 3, 7, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(755, 56)
        Me.Panel1.TabIndex = 7
        '
        'btn_View
        '
        Me.btn_View.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_View.Location = New System.Drawing.Point(566, 17)
        Me.btn_View.Name = "btn_View"
        Me.btn_View.Size = New System.Drawing.Size(83, 23)
        Me.btn_View.TabIndex = 1
        Me.btn_View.Text = "View"
        Me.btn_View.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_Close.Location = New System.Drawing.Point(655, 17)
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
        Me.lbl_Warn.Size = New System.Drawing.Size(755, 45)
        Me.lbl_Warn.TabIndex = 8
        Me.lbl_Warn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Warn.Visible = False
        '
        'grdData
        '
        Me.grdData.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.grdData.ColumnAutoResize = True
        Me.grdData.DataMember = "Main"
        grdData_DesignTimeLayout.LayoutString = resources.GetString("grdData_DesignTimeLayout.LayoutString")
        Me.grdData.DesignTimeLayout = grdData_DesignTimeLayout
        Me.grdData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdData.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseSelectedFormattingStyle
        Me.grdData.GroupByBoxVisible = False
        Me.grdData.HideSelection = Janus.Windows.GridEX.HideSelection.[False]
        Me.grdData.Hierarchical = True
        Me.grdData.KeepRowSettings = True
        Me.grdData.Location = New System.Drawing.Point(0, 45)
        Me.grdData.Name = "grdData"
        Me.grdData.RepeatHeaders = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.grdData.RowFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grdData.RowHeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grdData.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdData.Size = New System.Drawing.Size(755, 307)
        Me.grdData.TabIndex = 9
        Me.grdData.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.grdData.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'jst_Changes
        '
        Me.jst_Changes.AutoPopDelay = 2000
        Me.jst_Changes.ImageList = Nothing
        '
        'frmPSCsWithChangeLogAfterEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 408)
        Me.Controls.Add(Me.grdData)
        Me.Controls.Add(Me.lbl_Warn)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPSCsWithChangeLogAfterEvents"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PSC register entries occuring after "
        Me.Panel1.ResumeLayout(False)
        CType(Me.grdData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents lbl_Warn As System.Windows.Forms.Label
    Friend WithEvents grdData As Janus.Windows.GridEX.GridEX
    Friend WithEvents jst_Changes As Janus.Windows.Common.JanusSuperTip
    Friend WithEvents btn_View As System.Windows.Forms.Button
End Class
