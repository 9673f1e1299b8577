<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelection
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
        Dim GRDSelection_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelection))
        Dim grdFilter_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.bt_AddCorporatePerson = New System.Windows.Forms.Button()
        Me.bt_AddHumanPerson = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_CancelDelete = New System.Windows.Forms.Button()
        Me.btn_DeleteBulkClient = New System.Windows.Forms.Button()
        Me.lbl_HistoricalData = New System.Windows.Forms.Label()
        Me.cc_DeleteHistoricalDataFrom = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.btn_BulkDelete = New System.Windows.Forms.Button()
        Me.btn_SelectAll = New System.Windows.Forms.Button()
        Me.bt_OutstandingForms = New System.Windows.Forms.Button()
        Me.bt_Select = New System.Windows.Forms.Button()
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btn_AdvancedFilter = New System.Windows.Forms.Button()
        Me.btreset = New System.Windows.Forms.Button()
        Me.GRDSelection = New Janus.Windows.GridEX.GridEX()
        Me.grdFilter = New Janus.Windows.GridEX.GridEX()
        Me.FilterEditor1 = New Janus.Windows.FilterEditor.FilterEditor()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pb_BulkDelete = New System.Windows.Forms.ToolStripProgressBar()
        Me.lbl_BulkDelete = New System.Windows.Forms.ToolStripStatusLabel()
        Me.bwkr_BulkDelete = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.GRDSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bt_AddCorporatePerson
        '
        Me.bt_AddCorporatePerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_AddCorporatePerson.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_AddCorporatePerson.Location = New System.Drawing.Point(464, 18)
        Me.bt_AddCorporatePerson.Name = "bt_AddCorporatePerson"
        Me.bt_AddCorporatePerson.Size = New System.Drawing.Size(189, 25)
        Me.bt_AddCorporatePerson.TabIndex = 95
        Me.bt_AddCorporatePerson.Text = "Create a new Corporate Person"
        Me.bt_AddCorporatePerson.UseVisualStyleBackColor = True
        '
        'bt_AddHumanPerson
        '
        Me.bt_AddHumanPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_AddHumanPerson.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_AddHumanPerson.Location = New System.Drawing.Point(659, 18)
        Me.bt_AddHumanPerson.Name = "bt_AddHumanPerson"
        Me.bt_AddHumanPerson.Size = New System.Drawing.Size(189, 25)
        Me.bt_AddHumanPerson.TabIndex = 15
        Me.bt_AddHumanPerson.Text = "Create a new Individual Person"
        Me.bt_AddHumanPerson.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btn_CancelDelete)
        Me.Panel1.Controls.Add(Me.btn_DeleteBulkClient)
        Me.Panel1.Controls.Add(Me.lbl_HistoricalData)
        Me.Panel1.Controls.Add(Me.cc_DeleteHistoricalDataFrom)
        Me.Panel1.Controls.Add(Me.btn_BulkDelete)
        Me.Panel1.Controls.Add(Me.btn_SelectAll)
        Me.Panel1.Controls.Add(Me.bt_OutstandingForms)
        Me.Panel1.Controls.Add(Me.bt_AddCorporatePerson)
        Me.Panel1.Controls.Add(Me.bt_Select)
        Me.Panel1.Controls.Add(Me.bt_AddHumanPerson)
        Me.Panel1.Controls.Add(Me.bt_Close)
        Me.Panel1.Location = New System.Drawing.Point(0, 476)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1060, 59)
        Me.Panel1.TabIndex = 2
        '
        'btn_CancelDelete
        '
        Me.btn_CancelDelete.Location = New System.Drawing.Point(393, 18)
        Me.btn_CancelDelete.Name = "btn_CancelDelete"
        Me.btn_CancelDelete.Size = New System.Drawing.Size(92, 23)
        Me.btn_CancelDelete.TabIndex = 103
        Me.btn_CancelDelete.Text = "Cancel Delete"
        Me.btn_CancelDelete.UseVisualStyleBackColor = True
        '
        'btn_DeleteBulkClient
        '
        Me.btn_DeleteBulkClient.Location = New System.Drawing.Point(11, 18)
        Me.btn_DeleteBulkClient.Name = "btn_DeleteBulkClient"
        Me.btn_DeleteBulkClient.Size = New System.Drawing.Size(124, 23)
        Me.btn_DeleteBulkClient.TabIndex = 102
        Me.btn_DeleteBulkClient.Text = "Delete Client"
        Me.btn_DeleteBulkClient.UseVisualStyleBackColor = True
        '
        'lbl_HistoricalData
        '
        Me.lbl_HistoricalData.AutoSize = True
        Me.lbl_HistoricalData.Location = New System.Drawing.Point(268, 0)
        Me.lbl_HistoricalData.Name = "lbl_HistoricalData"
        Me.lbl_HistoricalData.Size = New System.Drawing.Size(103, 13)
        Me.lbl_HistoricalData.TabIndex = 101
        Me.lbl_HistoricalData.Text = "Delete Data Prior to:"
        '
        'cc_DeleteHistoricalDataFrom
        '
        Me.cc_DeleteHistoricalDataFrom.Location = New System.Drawing.Point(271, 19)
        Me.cc_DeleteHistoricalDataFrom.Name = "cc_DeleteHistoricalDataFrom"
        Me.cc_DeleteHistoricalDataFrom.Size = New System.Drawing.Size(116, 20)
        Me.cc_DeleteHistoricalDataFrom.TabIndex = 100
        '
        'btn_BulkDelete
        '
        Me.btn_BulkDelete.Location = New System.Drawing.Point(141, 18)
        Me.btn_BulkDelete.Name = "btn_BulkDelete"
        Me.btn_BulkDelete.Size = New System.Drawing.Size(124, 23)
        Me.btn_BulkDelete.TabIndex = 99
        Me.btn_BulkDelete.Text = "Delete Historical Data"
        Me.btn_BulkDelete.UseVisualStyleBackColor = True
        '
        'btn_SelectAll
        '
        Me.btn_SelectAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SelectAll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_SelectAll.Location = New System.Drawing.Point(854, 18)
        Me.btn_SelectAll.Name = "btn_SelectAll"
        Me.btn_SelectAll.Size = New System.Drawing.Size(61, 25)
        Me.btn_SelectAll.TabIndex = 97
        Me.btn_SelectAll.Text = "Select All"
        Me.btn_SelectAll.UseVisualStyleBackColor = True
        Me.btn_SelectAll.Visible = False
        '
        'bt_OutstandingForms
        '
        Me.bt_OutstandingForms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_OutstandingForms.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_OutstandingForms.Location = New System.Drawing.Point(311, 18)
        Me.bt_OutstandingForms.Name = "bt_OutstandingForms"
        Me.bt_OutstandingForms.Size = New System.Drawing.Size(147, 25)
        Me.bt_OutstandingForms.TabIndex = 96
        Me.bt_OutstandingForms.Text = "View All Actions - All Clients"
        Me.bt_OutstandingForms.UseVisualStyleBackColor = True
        Me.bt_OutstandingForms.Visible = False
        '
        'bt_Select
        '
        Me.bt_Select.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Select.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_Select.Location = New System.Drawing.Point(921, 18)
        Me.bt_Select.Name = "bt_Select"
        Me.bt_Select.Size = New System.Drawing.Size(59, 25)
        Me.bt_Select.TabIndex = 18
        Me.bt_Select.Text = "Select"
        Me.bt_Select.UseVisualStyleBackColor = True
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_Close.Location = New System.Drawing.Point(986, 18)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(59, 25)
        Me.bt_Close.TabIndex = 4
        Me.bt_Close.Text = "Close"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btn_AdvancedFilter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btreset)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GRDSelection)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdFilter)
        Me.SplitContainer1.Panel2.Controls.Add(Me.FilterEditor1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1060, 472)
        Me.SplitContainer1.SplitterDistance = 650
        Me.SplitContainer1.TabIndex = 3
        '
        'btn_AdvancedFilter
        '
        Me.btn_AdvancedFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AdvancedFilter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_AdvancedFilter.Location = New System.Drawing.Point(550, 3)
        Me.btn_AdvancedFilter.Name = "btn_AdvancedFilter"
        Me.btn_AdvancedFilter.Size = New System.Drawing.Size(71, 23)
        Me.btn_AdvancedFilter.TabIndex = 19
        Me.btn_AdvancedFilter.Text = "Advanced"
        Me.btn_AdvancedFilter.UseVisualStyleBackColor = True
        '
        'btreset
        '
        Me.btreset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btreset.Location = New System.Drawing.Point(485, 3)
        Me.btreset.MaximumSize = New System.Drawing.Size(59, 23)
        Me.btreset.Name = "btreset"
        Me.btreset.Size = New System.Drawing.Size(59, 23)
        Me.btreset.TabIndex = 21
        Me.btreset.Text = "Reset"
        Me.btreset.UseVisualStyleBackColor = True
        '
        'GRDSelection
        '
        Me.GRDSelection.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        GRDSelection_DesignTimeLayout.LayoutString = resources.GetString("GRDSelection_DesignTimeLayout.LayoutString")
        Me.GRDSelection.DesignTimeLayout = GRDSelection_DesignTimeLayout
        Me.GRDSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRDSelection.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.GRDSelection.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.GRDSelection.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.VisualStudio2005
        Me.GRDSelection.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.GRDSelection.Location = New System.Drawing.Point(0, 0)
        Me.GRDSelection.Name = "GRDSelection"
        Me.GRDSelection.Size = New System.Drawing.Size(650, 472)
        Me.GRDSelection.TabIndex = 20
        '
        'grdFilter
        '
        grdFilter_DesignTimeLayout.LayoutString = resources.GetString("grdFilter_DesignTimeLayout.LayoutString")
        Me.grdFilter.DesignTimeLayout = grdFilter_DesignTimeLayout
        Me.grdFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdFilter.Location = New System.Drawing.Point(0, 0)
        Me.grdFilter.Name = "grdFilter"
        Me.grdFilter.Size = New System.Drawing.Size(406, 472)
        Me.grdFilter.TabIndex = 1
        Me.grdFilter.Visible = False
        '
        'FilterEditor1
        '
        Me.FilterEditor1.AllowFilterByFieldValue = True
        Me.FilterEditor1.AutoApply = True
        Me.FilterEditor1.BackColor = System.Drawing.Color.Transparent
        Me.FilterEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterEditor1.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseTabPageColor
        Me.FilterEditor1.Location = New System.Drawing.Point(0, 0)
        Me.FilterEditor1.MinSize = New System.Drawing.Size(16, 45)
        Me.FilterEditor1.Name = "FilterEditor1"
        Me.FilterEditor1.ScrollMode = Janus.Windows.UI.Dock.ScrollMode.Auto
        Me.FilterEditor1.ScrollStep = 15
        Me.FilterEditor1.Size = New System.Drawing.Size(406, 472)
        Me.FilterEditor1.SourceControl = Me.grdFilter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pb_BulkDelete, Me.lbl_BulkDelete})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1060, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pb_BulkDelete
        '
        Me.pb_BulkDelete.Name = "pb_BulkDelete"
        Me.pb_BulkDelete.Size = New System.Drawing.Size(100, 16)
        '
        'lbl_BulkDelete
        '
        Me.lbl_BulkDelete.Name = "lbl_BulkDelete"
        Me.lbl_BulkDelete.Size = New System.Drawing.Size(101, 17)
        Me.lbl_BulkDelete.Text = "Bulk Delete Status"
        '
        'bwkr_BulkDelete
        '
        Me.bwkr_BulkDelete.WorkerReportsProgress = True
        Me.bwkr_BulkDelete.WorkerSupportsCancellation = True
        '
        'FrmSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 559)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelection"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.GRDSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bt_AddCorporatePerson As System.Windows.Forms.Button
    Friend WithEvents bt_AddHumanPerson As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_OutstandingForms As System.Windows.Forms.Button
    Friend WithEvents bt_Select As System.Windows.Forms.Button
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btreset As System.Windows.Forms.Button
    Friend WithEvents GRDSelection As Janus.Windows.GridEX.GridEX
    Friend WithEvents FilterEditor1 As Janus.Windows.FilterEditor.FilterEditor
    Friend WithEvents grdFilter As Janus.Windows.GridEX.GridEX
    Friend WithEvents btn_AdvancedFilter As System.Windows.Forms.Button
    Friend WithEvents btn_SelectAll As System.Windows.Forms.Button
    Friend WithEvents btn_BulkDelete As System.Windows.Forms.Button
    Friend WithEvents cc_DeleteHistoricalDataFrom As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lbl_HistoricalData As System.Windows.Forms.Label
    Friend WithEvents btn_DeleteBulkClient As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pb_BulkDelete As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents bwkr_BulkDelete As System.ComponentModel.BackgroundWorker
    Friend WithEvents lbl_BulkDelete As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btn_CancelDelete As System.Windows.Forms.Button
End Class
