<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ViewData
    Inherits CompanySecretary_APP.frm_Master_BottomSplit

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ViewData))
        Me.dg_ViewData = New System.Windows.Forms.DataGridView()
        Me.bt_Cancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        CType(Me.dg_ViewData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Split_main.Panel1.Controls.Add(Me.dg_ViewData)
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Size = New System.Drawing.Size(434, 263)
        Me.Split_main.SplitterDistance = 201
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(434, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(434, 25)
        Me.lb_Title.Text = "View Data"
        '
        'dg_ViewData
        '
        Me.dg_ViewData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_ViewData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_ViewData.Location = New System.Drawing.Point(0, 0)
        Me.dg_ViewData.Name = "dg_ViewData"
        Me.dg_ViewData.Size = New System.Drawing.Size(432, 199)
        Me.dg_ViewData.TabIndex = 0
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(168, 18)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(90, 25)
        Me.bt_Cancel.TabIndex = 2
        Me.bt_Cancel.Text = "Close"
        Me.bt_Cancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_Cancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 59)
        Me.Panel1.TabIndex = 1
        '
        'frm_ViewData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 350
        Me.bForm_Fixed_Width = 450
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(444, 318)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_ViewData"
        Me.Text = "Lanviria Practice Manager - "
        Me.Split_main.Panel1.ResumeLayout(False)
        Me.Split_main.Panel2.ResumeLayout(False)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        CType(Me.dg_ViewData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_ViewData As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
End Class
