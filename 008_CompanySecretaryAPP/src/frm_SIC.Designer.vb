<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SIC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SIC))
        Me.dg_SIC = New System.Windows.Forms.DataGridView
        Me.bt_Search = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bt_Select = New System.Windows.Forms.Button
        Me.bt_View_All = New System.Windows.Forms.Button
        Me.lb_Search = New System.Windows.Forms.Label
        Me.tb_Search = New System.Windows.Forms.TextBox
        Me.bt_Close = New System.Windows.Forms.Button
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        CType(Me.dg_SIC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        '
        'Split_main.Panel1
        '
        Me.Split_main.Panel1.Controls.Add(Me.dg_SIC)
        '
        'Split_main.Panel2
        '
        Me.Split_main.Panel2.Controls.Add(Me.Panel1)
        Me.Split_main.Size = New System.Drawing.Size(664, 352)
        Me.Split_main.SplitterDistance = 290
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(664, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(664, 25)
        Me.lb_Title.Text = "Trade Classifications - SIC 2007"
        '
        'dg_SIC
        '
        Me.dg_SIC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_SIC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_SIC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg_SIC.Location = New System.Drawing.Point(0, 0)
        Me.dg_SIC.Name = "dg_SIC"
        Me.dg_SIC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_SIC.Size = New System.Drawing.Size(662, 288)
        Me.dg_SIC.TabIndex = 0
        '
        'bt_Search
        '
        Me.bt_Search.Location = New System.Drawing.Point(294, 21)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(53, 25)
        Me.bt_Search.TabIndex = 2
        Me.bt_Search.Text = "Search"
        Me.ToolTip1.SetToolTip(Me.bt_Search, "Exit from this form without saving any of the above changes.")
        Me.bt_Search.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.bt_Select)
        Me.Panel1.Controls.Add(Me.bt_View_All)
        Me.Panel1.Controls.Add(Me.lb_Search)
        Me.Panel1.Controls.Add(Me.tb_Search)
        Me.Panel1.Controls.Add(Me.bt_Close)
        Me.Panel1.Controls.Add(Me.bt_Search)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(662, 59)
        Me.Panel1.TabIndex = 1
        '
        'bt_Select
        '
        Me.bt_Select.Location = New System.Drawing.Point(412, 21)
        Me.bt_Select.Name = "bt_Select"
        Me.bt_Select.Size = New System.Drawing.Size(90, 25)
        Me.bt_Select.TabIndex = 8
        Me.bt_Select.Text = "Select"
        Me.ToolTip1.SetToolTip(Me.bt_Select, "Cancel this exit request and return to editting the form. The above changes will " & _
                "not be saved now.")
        Me.bt_Select.UseVisualStyleBackColor = True
        '
        'bt_View_All
        '
        Me.bt_View_All.Location = New System.Drawing.Point(353, 21)
        Me.bt_View_All.Name = "bt_View_All"
        Me.bt_View_All.Size = New System.Drawing.Size(53, 25)
        Me.bt_View_All.TabIndex = 7
        Me.bt_View_All.Text = "View All"
        Me.ToolTip1.SetToolTip(Me.bt_View_All, "Exit from this form without saving any of the above changes.")
        Me.bt_View_All.UseVisualStyleBackColor = True
        '
        'lb_Search
        '
        Me.lb_Search.AutoSize = True
        Me.lb_Search.Location = New System.Drawing.Point(10, 27)
        Me.lb_Search.Name = "lb_Search"
        Me.lb_Search.Size = New System.Drawing.Size(59, 13)
        Me.lb_Search.TabIndex = 6
        Me.lb_Search.Text = "Search for:"
        '
        'tb_Search
        '
        Me.tb_Search.Location = New System.Drawing.Point(75, 23)
        Me.tb_Search.Name = "tb_Search"
        Me.tb_Search.Size = New System.Drawing.Size(213, 20)
        Me.tb_Search.TabIndex = 5
        '
        'bt_Close
        '
        Me.bt_Close.Location = New System.Drawing.Point(556, 20)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(90, 25)
        Me.bt_Close.TabIndex = 4
        Me.bt_Close.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.bt_Close, "Cancel this exit request and return to editting the form. The above changes will " & _
                "not be saved now.")
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'frm_SIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.bForm_CenterScreen = True
        Me.bForm_Fixed_Height = 435
        Me.bForm_Fixed_Width = 680
        Me.bForm_ScreenSize = CompanySecretary_APP.frm_Master_Parent.ScreenSize.FIXED
        Me.ClientSize = New System.Drawing.Size(674, 407)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_SIC"
        Me.Text = "Lanviria Company Secretarial - "
        Me.Split_main.Panel1.ResumeLayout(False)
        Me.Split_main.Panel2.ResumeLayout(False)
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        CType(Me.dg_SIC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_SIC As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents lb_Search As System.Windows.Forms.Label
    Friend WithEvents tb_Search As System.Windows.Forms.TextBox
    Friend WithEvents bt_Select As System.Windows.Forms.Button
    Friend WithEvents bt_View_All As System.Windows.Forms.Button
End Class
