<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogHistory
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
        Me.dg_LogHistory = New System.Windows.Forms.DataGridView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.bt_ReSubmit = New System.Windows.Forms.Button()
        CType(Me.dg_LogHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_LogHistory
        '
        Me.dg_LogHistory.AllowUserToAddRows = False
        Me.dg_LogHistory.AllowUserToDeleteRows = False
        Me.dg_LogHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_LogHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_LogHistory.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg_LogHistory.Location = New System.Drawing.Point(0, 0)
        Me.dg_LogHistory.MultiSelect = False
        Me.dg_LogHistory.Name = "dg_LogHistory"
        Me.dg_LogHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_LogHistory.Size = New System.Drawing.Size(789, 504)
        Me.dg_LogHistory.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 1)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.bt_ReSubmit)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg_LogHistory)
        Me.SplitContainer1.Size = New System.Drawing.Size(789, 533)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.TabIndex = 7
        '
        'bt_ReSubmit
        '
        Me.bt_ReSubmit.Location = New System.Drawing.Point(12, 7)
        Me.bt_ReSubmit.Name = "bt_ReSubmit"
        Me.bt_ReSubmit.Size = New System.Drawing.Size(94, 10)
        Me.bt_ReSubmit.TabIndex = 0
        Me.bt_ReSubmit.Text = "Re-Submit Log "
        Me.bt_ReSubmit.UseVisualStyleBackColor = True
        Me.bt_ReSubmit.Visible = False
        '
        'FrmLogHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(799, 557)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "FrmLogHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lanviria Company Secretarial"
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        CType(Me.dg_LogHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_LogHistory As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents bt_ReSubmit As System.Windows.Forms.Button
End Class
