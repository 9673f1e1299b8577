<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHistory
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHistory))
        Me.BtnFilter = New System.Windows.Forms.Button()
        Me.cboFilter = New System.Windows.Forms.ComboBox()
        Me.ChkHidenon = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DBGrdHistory = New System.Windows.Forms.DataGridView()
        CType(Me.DBGrdHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnFilter
        '
        Me.BtnFilter.Image = My.Resources.Resources.preview
        Me.BtnFilter.Location = New System.Drawing.Point(566, 13)
        Me.BtnFilter.Name = "BtnFilter"
        Me.BtnFilter.Size = New System.Drawing.Size(33, 22)
        Me.BtnFilter.TabIndex = 24
        Me.BtnFilter.UseVisualStyleBackColor = True
        '
        'cboFilter
        '
        Me.cboFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilter.FormattingEnabled = True
        Me.cboFilter.Items.AddRange(New Object() {"ALL", "ACCEPT", "PENDING", "ERROR"})
        Me.cboFilter.Location = New System.Drawing.Point(434, 14)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(135, 21)
        Me.cboFilter.TabIndex = 23
        '
        'ChkHidenon
        '
        Me.ChkHidenon.AutoSize = True
        Me.ChkHidenon.Location = New System.Drawing.Point(296, 17)
        Me.ChkHidenon.Name = "ChkHidenon"
        Me.ChkHidenon.Size = New System.Drawing.Size(117, 17)
        Me.ChkHidenon.TabIndex = 22
        Me.ChkHidenon.Text = "Hide status checks"
        Me.ChkHidenon.UseVisualStyleBackColor = True
        Me.ChkHidenon.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Green
        Me.Label12.Location = New System.Drawing.Point(12, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(193, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Double click a row  for more information"
        '
        'DBGrdHistory
        '
        Me.DBGrdHistory.AllowUserToAddRows = False
        Me.DBGrdHistory.AllowUserToDeleteRows = False
        Me.DBGrdHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBGrdHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DBGrdHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.PaleTurquoise
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DBGrdHistory.DefaultCellStyle = DataGridViewCellStyle10
        Me.DBGrdHistory.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DBGrdHistory.Location = New System.Drawing.Point(12, 37)
        Me.DBGrdHistory.MultiSelect = False
        Me.DBGrdHistory.Name = "DBGrdHistory"
        Me.DBGrdHistory.ReadOnly = True
        Me.DBGrdHistory.RowHeadersVisible = False
        Me.DBGrdHistory.ShowEditingIcon = False
        Me.DBGrdHistory.Size = New System.Drawing.Size(635, 422)
        Me.DBGrdHistory.TabIndex = 25
        '
        'FrmHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 471)
        Me.Controls.Add(Me.BtnFilter)
        Me.Controls.Add(Me.cboFilter)
        Me.Controls.Add(Me.ChkHidenon)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DBGrdHistory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHistory"
        Me.Text = "History"
        CType(Me.DBGrdHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnFilter As System.Windows.Forms.Button
    Friend WithEvents cboFilter As System.Windows.Forms.ComboBox
    Friend WithEvents ChkHidenon As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DBGrdHistory As System.Windows.Forms.DataGridView
End Class
