<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayrollList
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
        Dim grdEmployees_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayrollList))
        Me.grdEmployees = New Janus.Windows.GridEX.GridEX()
        Me.btn_GridReset = New Janus.Windows.EditControls.UIButton()
        Me.btn_StageOnly = New Janus.Windows.EditControls.UIButton()
        CType(Me.grdEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdEmployees
        '
        Me.grdEmployees.ColumnAutoResize = True
        grdEmployees_DesignTimeLayout.LayoutString = resources.GetString("grdEmployees_DesignTimeLayout.LayoutString")
        Me.grdEmployees.DesignTimeLayout = grdEmployees_DesignTimeLayout
        Me.grdEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEmployees.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEmployees.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdEmployees.Location = New System.Drawing.Point(0, 0)
        Me.grdEmployees.Name = "grdEmployees"
        Me.grdEmployees.Size = New System.Drawing.Size(907, 461)
        Me.grdEmployees.TabIndex = 0
        '
        'btn_GridReset
        '
        Me.btn_GridReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_GridReset.Location = New System.Drawing.Point(803, 6)
        Me.btn_GridReset.Name = "btn_GridReset"
        Me.btn_GridReset.Size = New System.Drawing.Size(75, 22)
        Me.btn_GridReset.TabIndex = 1
        Me.btn_GridReset.Text = "&Reset"
        Me.btn_GridReset.ToolTipText = "Reset the grid filters and groupings"
        '
        'btn_StageOnly
        '
        Me.btn_StageOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_StageOnly.Location = New System.Drawing.Point(722, 6)
        Me.btn_StageOnly.Name = "btn_StageOnly"
        Me.btn_StageOnly.Size = New System.Drawing.Size(75, 22)
        Me.btn_StageOnly.TabIndex = 2
        Me.btn_StageOnly.Text = "Stage Only"
        Me.btn_StageOnly.ToolTipText = "Reset the grid filters and groupings"
        '
        'frmPayrollList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(907, 461)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_StageOnly)
        Me.Controls.Add(Me.btn_GridReset)
        Me.Controls.Add(Me.grdEmployees)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPayrollList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company Name"
        CType(Me.grdEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdEmployees As Janus.Windows.GridEX.GridEX
    Friend WithEvents btn_GridReset As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_StageOnly As Janus.Windows.EditControls.UIButton
End Class
