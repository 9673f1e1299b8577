<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EventLog
    Inherits frm_Master_BottomSplit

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
        Me.dg_EventLog = New System.Windows.Forms.DataGridView()
        Me.bt_View = New System.Windows.Forms.Button()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.bt_Delete = New System.Windows.Forms.Button()
        Me.bt_AddComment = New System.Windows.Forms.Button()
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_main.Panel1.SuspendLayout()
        Me.Split_main.Panel2.SuspendLayout()
        Me.Split_main.SuspendLayout()
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_Header.Panel2.SuspendLayout()
        Me.Split_Header.SuspendLayout()
        CType(Me.dg_EventLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Split_main
        '
        Me.Split_main.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Split_main.Panel1.Controls.Add(Me.dg_EventLog)
        Me.Split_main.Panel2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Split_main.Panel2.Controls.Add(Me.bt_AddComment)
        Me.Split_main.Panel2.Controls.Add(Me.bt_View)
        Me.Split_main.Panel2.Controls.Add(Me.bt_Close)
        Me.Split_main.Panel2.Controls.Add(Me.bt_Delete)
        Me.Split_main.Size = New System.Drawing.Size(839, 439)
        Me.Split_main.SplitterDistance = 386
        '
        'Split_Header
        '
        Me.Split_Header.Panel1Collapsed = True
        Me.Split_Header.Size = New System.Drawing.Size(839, 25)
        '
        'lb_Title
        '
        Me.lb_Title.Size = New System.Drawing.Size(839, 25)
        Me.lb_Title.Text = "Event Log"
        '
        'dg_EventLog
        '
        Me.dg_EventLog.AllowUserToAddRows = False
        Me.dg_EventLog.AllowUserToDeleteRows = False
        Me.dg_EventLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_EventLog.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dg_EventLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_EventLog.Location = New System.Drawing.Point(1, 1)
        Me.dg_EventLog.MultiSelect = False
        Me.dg_EventLog.Name = "dg_EventLog"
        Me.dg_EventLog.ReadOnly = True
        Me.dg_EventLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_EventLog.Size = New System.Drawing.Size(835, 380)
        Me.dg_EventLog.TabIndex = 1
        '
        'bt_View
        '
        Me.bt_View.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_View.AutoSize = True
        Me.bt_View.Location = New System.Drawing.Point(32, 14)
        Me.bt_View.Name = "bt_View"
        Me.bt_View.Size = New System.Drawing.Size(75, 23)
        Me.bt_View.TabIndex = 11
        Me.bt_View.Text = "View"
        Me.ToolTip1.SetToolTip(Me.bt_View, "View the document associated with this event")
        Me.bt_View.UseVisualStyleBackColor = True
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.AutoSize = True
        Me.bt_Close.Location = New System.Drawing.Point(730, 14)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(75, 23)
        Me.bt_Close.TabIndex = 10
        Me.bt_Close.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.bt_Close, "Close this window")
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'bt_Delete
        '
        Me.bt_Delete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Delete.AutoSize = True
        Me.bt_Delete.Location = New System.Drawing.Point(649, 14)
        Me.bt_Delete.Name = "bt_Delete"
        Me.bt_Delete.Size = New System.Drawing.Size(75, 23)
        Me.bt_Delete.TabIndex = 9
        Me.bt_Delete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.bt_Delete, "Delete the highlighted event ")
        Me.bt_Delete.UseVisualStyleBackColor = True
        Me.bt_Delete.Visible = False
        '
        'bt_AddComment
        '
        Me.bt_AddComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_AddComment.AutoSize = True
        Me.bt_AddComment.Location = New System.Drawing.Point(113, 14)
        Me.bt_AddComment.Name = "bt_AddComment"
        Me.bt_AddComment.Size = New System.Drawing.Size(106, 23)
        Me.bt_AddComment.TabIndex = 17
        Me.bt_AddComment.Text = "Add Comments"
        Me.ToolTip1.SetToolTip(Me.bt_AddComment, "Add a new comment or change the current status of the highlighed event")
        Me.bt_AddComment.UseVisualStyleBackColor = True
        '
        'frm_EventLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(849, 494)
        Me.Name = "frm_EventLog"
        Me.Text = "Lanviria Company Secretarial - "
        Me.Split_main.Panel1.ResumeLayout(False)
        Me.Split_main.Panel2.ResumeLayout(False)
        Me.Split_main.Panel2.PerformLayout()
        CType(Me.Split_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_main.ResumeLayout(False)
        Me.Split_Header.Panel2.ResumeLayout(False)
        CType(Me.Split_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_Header.ResumeLayout(False)
        CType(Me.dg_EventLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_EventLog As System.Windows.Forms.DataGridView
    Friend WithEvents bt_View As System.Windows.Forms.Button
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_Delete As System.Windows.Forms.Button
    Friend WithEvents bt_AddComment As System.Windows.Forms.Button
End Class
