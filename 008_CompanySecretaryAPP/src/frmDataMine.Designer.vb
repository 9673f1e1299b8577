<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataMine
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataMine))
        Dim grd_Data_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grd_HiddenOutput_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim grd_Output_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.rib_Main = New Janus.Windows.Ribbon.Ribbon()
        Me.iml_DataMine = New System.Windows.Forms.ImageList(Me.components)
        Me.rtab_Main = New Janus.Windows.Ribbon.RibbonTab()
        Me.rgrp_Filters = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbtn_New = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_Open = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbtn_Save = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rddc_SaveSaveAs = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_Save = New Janus.Windows.Ribbon.DropDownCommand()
        Me.dd_SaveAs = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rbtn_Apply = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rgrp_Columns = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rddc_ShowHide = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rbtn_FieldChooser = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Archive = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Distinct = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_ResetFilter = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_ShowInvisiblePersons = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rgrp_Output = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbtn_Distribution = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rddc_Communication = New Janus.Windows.Ribbon.DropDownCommand()
        Me.ddcLetter = New Janus.Windows.Ribbon.DropDownCommand()
        Me.ddcEmail = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rbtn_Export = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_Close = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grd_Data = New Janus.Windows.GridEX.GridEX()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.fe_DataMine = New Janus.Windows.FilterEditor.FilterEditor()
        Me.grd_HiddenOutput = New Janus.Windows.GridEX.GridEX()
        Me.grd_Output = New Janus.Windows.GridEX.GridEX()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lbl_DataMiningStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbar_Fields = New System.Windows.Forms.ToolStripProgressBar()
        Me.grdExporter = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.sfdDatamine = New System.Windows.Forms.SaveFileDialog()
        Me.bgrwrkr_DataMine = New System.ComponentModel.BackgroundWorker()
        CType(Me.rib_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.grd_Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_HiddenOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_Output, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rib_Main
        '
        Me.rib_Main.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>" & _
    "File</Text></BackstageMenu>"
        Me.rib_Main.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.MinimizeBox
        Me.rib_Main.FirstTabOffset = 0
        Me.rib_Main.HelpButton.Image = CType(resources.GetObject("rib_Main.HelpButton.Image"), System.Drawing.Image)
        Me.rib_Main.HelpButton.Key = "HelpButton"
        Me.rib_Main.ImageList = Me.iml_DataMine
        Me.rib_Main.Location = New System.Drawing.Point(0, 0)
        Me.rib_Main.Name = "rib_Main"
        Me.rib_Main.Size = New System.Drawing.Size(1054, 145)
        Me.rib_Main.SuperTipComponent.AutoPopDelay = 2000
        Me.rib_Main.SuperTipComponent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rib_Main.SuperTipComponent.ImageList = Me.iml_DataMine
        Me.rib_Main.TabIndex = 0
        Me.rib_Main.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtab_Main})
        Me.rib_Main.Text = ""
        Me.rib_Main.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'iml_DataMine
        '
        Me.iml_DataMine.ImageStream = CType(resources.GetObject("iml_DataMine.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_DataMine.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_DataMine.Images.SetKeyName(0, "Letter")
        Me.iml_DataMine.Images.SetKeyName(1, "Email")
        Me.iml_DataMine.Images.SetKeyName(2, "view_tree.png")
        Me.iml_DataMine.Images.SetKeyName(3, "Dist")
        Me.iml_DataMine.Images.SetKeyName(4, "Standard")
        Me.iml_DataMine.Images.SetKeyName(5, "Columns")
        Me.iml_DataMine.Images.SetKeyName(6, "down.ico")
        Me.iml_DataMine.Images.SetKeyName(7, "up.ico")
        Me.iml_DataMine.Images.SetKeyName(8, "images.jpg")
        Me.iml_DataMine.Images.SetKeyName(9, "note2_add.png")
        Me.iml_DataMine.Images.SetKeyName(10, "note_edit.png")
        Me.iml_DataMine.Images.SetKeyName(11, "note3_delete.png")
        Me.iml_DataMine.Images.SetKeyName(12, "note_accept.png")
        Me.iml_DataMine.Images.SetKeyName(13, "archive.png")
        Me.iml_DataMine.Images.SetKeyName(14, "preview.png")
        Me.iml_DataMine.Images.SetKeyName(15, "bt_Close.Image.png")
        Me.iml_DataMine.Images.SetKeyName(16, "excel_alt_1.png")
        Me.iml_DataMine.Images.SetKeyName(17, "speech_bubble_add.png")
        Me.iml_DataMine.Images.SetKeyName(18, "user_group.png")
        Me.iml_DataMine.Images.SetKeyName(19, "filterApply.png")
        Me.iml_DataMine.Images.SetKeyName(20, "filter.png")
        '
        'rtab_Main
        '
        Me.rtab_Main.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rgrp_Filters, Me.rgrp_Columns, Me.rgrp_Output, Me.RibbonGroup1})
        Me.rtab_Main.Key = "rtab_Main"
        Me.rtab_Main.Name = "rtab_Main"
        Me.rtab_Main.Text = "Main"
        '
        'rgrp_Filters
        '
        Me.rgrp_Filters.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_New, Me.rbtn_Open, Me.rbtn_Save, Me.rddc_SaveSaveAs, Me.rbtn_Apply})
        Me.rgrp_Filters.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Filters
        Me.rgrp_Filters.Key = "rgrp_Filters"
        Me.rgrp_Filters.Name = "rgrp_Filters"
        Me.rgrp_Filters.Text = "Query"
        '
        'rbtn_New
        '
        Me.rbtn_New.ImageIndex = 9
        Me.rbtn_New.Key = "rbtn_New"
        Me.rbtn_New.Name = "rbtn_New"
        Me.rbtn_New.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.rbtn_New.Text = "New"
        '
        'rbtn_Open
        '
        Me.rbtn_Open.ImageIndex = 10
        Me.rbtn_Open.Key = "rgrp_Open"
        Me.rbtn_Open.Name = "rbtn_Open"
        Me.rbtn_Open.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.rbtn_Open.Text = "Open"
        '
        'rbtn_Save
        '
        Me.rbtn_Save.ImageIndex = 12
        Me.rbtn_Save.Key = "rbtn_Save"
        Me.rbtn_Save.Name = "rbtn_Save"
        Me.rbtn_Save.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.rbtn_Save.Text = "Save"
        '
        'rddc_SaveSaveAs
        '
        Me.rddc_SaveSaveAs.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.dd_Save, Me.dd_SaveAs})
        Me.rddc_SaveSaveAs.ImageIndex = 12
        Me.rddc_SaveSaveAs.Key = "rddc_SaveSaveAs"
        Me.rddc_SaveSaveAs.Name = "rddc_SaveSaveAs"
        Me.rddc_SaveSaveAs.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.rddc_SaveSaveAs.Text = "Save"
        '
        'dd_Save
        '
        Me.dd_Save.Key = "dd_Save"
        Me.dd_Save.Name = "dd_Save"
        Me.dd_Save.Text = "Save"
        '
        'dd_SaveAs
        '
        Me.dd_SaveAs.Key = "dd_SaveAs"
        Me.dd_SaveAs.Name = "dd_SaveAs"
        Me.dd_SaveAs.Text = "Save As"
        '
        'rbtn_Apply
        '
        Me.rbtn_Apply.ImageIndex = 0
        Me.rbtn_Apply.Key = "rbtn_Apply"
        Me.rbtn_Apply.Name = "rbtn_Apply"
        Me.rbtn_Apply.Text = "Apply"
        Me.rbtn_Apply.Visible = False
        '
        'rgrp_Columns
        '
        Me.rgrp_Columns.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rddc_ShowHide, Me.rbtn_FieldChooser, Me.btn_Archive, Me.btn_Distinct, Me.btn_ResetFilter, Me.btn_ShowInvisiblePersons})
        Me.rgrp_Columns.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Columns
        Me.rgrp_Columns.Key = "rgrp_Columns"
        Me.rgrp_Columns.Name = "rgrp_Columns"
        Me.rgrp_Columns.Text = "Fields"
        '
        'rddc_ShowHide
        '
        Me.rddc_ShowHide.ImageIndex = 4
        Me.rddc_ShowHide.Key = "rddc_ShowHide"
        Me.rddc_ShowHide.Name = "rddc_ShowHide"
        Me.rddc_ShowHide.Text = "Show/Hide"
        '
        'rbtn_FieldChooser
        '
        Me.rbtn_FieldChooser.ImageIndex = 2
        Me.rbtn_FieldChooser.Key = "rbtn_FieldChooser"
        Me.rbtn_FieldChooser.Name = "rbtn_FieldChooser"
        Me.rbtn_FieldChooser.Text = "Select"
        '
        'btn_Archive
        '
        Me.btn_Archive.CheckOnClick = True
        Me.btn_Archive.ImageIndex = 13
        Me.btn_Archive.Key = "btn_archive"
        Me.btn_Archive.Name = "btn_Archive"
        Me.btn_Archive.Text = "Show Archived"
        '
        'btn_Distinct
        '
        Me.btn_Distinct.CheckOnClick = True
        Me.btn_Distinct.ImageIndex = 19
        Me.btn_Distinct.Key = "btn_Distinct"
        Me.btn_Distinct.Name = "btn_Distinct"
        Me.btn_Distinct.Text = "Distinct"
        '
        'btn_ResetFilter
        '
        Me.btn_ResetFilter.ImageIndex = 20
        Me.btn_ResetFilter.Key = "bt_ResetFilter"
        Me.btn_ResetFilter.Name = "btn_ResetFilter"
        Me.btn_ResetFilter.Text = "Reset Filter"
        '
        'btn_ShowInvisiblePersons
        '
        Me.btn_ShowInvisiblePersons.CheckOnClick = True
        Me.btn_ShowInvisiblePersons.ImageIndex = 14
        Me.btn_ShowInvisiblePersons.Key = "btn_ShowInvisiblePersons"
        Me.btn_ShowInvisiblePersons.Name = "btn_ShowInvisiblePersons"
        Me.btn_ShowInvisiblePersons.Text = "Include non-client records"
        '
        'rgrp_Output
        '
        Me.rgrp_Output.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rbtn_Distribution, Me.rddc_Communication, Me.rbtn_Export})
        Me.rgrp_Output.DialogButtonSuperTipSettings.ImageListProvider = Me.rgrp_Output
        Me.rgrp_Output.Key = "rgrp_Output"
        Me.rgrp_Output.Name = "rgrp_Output"
        Me.rgrp_Output.Text = "Output"
        '
        'rbtn_Distribution
        '
        Me.rbtn_Distribution.ImageIndex = 18
        Me.rbtn_Distribution.Key = "rbtn_Distribution"
        Me.rbtn_Distribution.Name = "rbtn_Distribution"
        Me.rbtn_Distribution.Text = "Distribution Groups"
        '
        'rddc_Communication
        '
        Me.rddc_Communication.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ddcLetter, Me.ddcEmail})
        Me.rddc_Communication.ImageIndex = 17
        Me.rddc_Communication.Key = "rddc_Communication"
        Me.rddc_Communication.Name = "rddc_Communication"
        Me.rddc_Communication.Text = "Communication"
        '
        'ddcLetter
        '
        Me.ddcLetter.ImageIndex = 2
        Me.ddcLetter.Key = "ddcLetter"
        Me.ddcLetter.Name = "ddcLetter"
        Me.ddcLetter.Text = "Letter"
        '
        'ddcEmail
        '
        Me.ddcEmail.ImageIndex = 3
        Me.ddcEmail.Key = "ddcEmail"
        Me.ddcEmail.Name = "ddcEmail"
        Me.ddcEmail.Text = "Email"
        '
        'rbtn_Export
        '
        Me.rbtn_Export.ImageIndex = 16
        Me.rbtn_Export.Key = "rbtn_Export"
        Me.rbtn_Export.Name = "rbtn_Export"
        Me.rbtn_Export.Text = "Export"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Close})
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.Name = "RibbonGroup1"
        '
        'btn_Close
        '
        Me.btn_Close.ImageIndex = 15
        Me.btn_Close.Key = "btn_close"
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Text = "Close"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 145)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grd_Data)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblMessage)
        Me.SplitContainer1.Panel1.Controls.Add(Me.fe_DataMine)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grd_HiddenOutput)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grd_Output)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StatusStrip1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1054, 565)
        Me.SplitContainer1.SplitterDistance = 275
        Me.SplitContainer1.TabIndex = 1
        '
        'grd_Data
        '
        grd_Data_DesignTimeLayout.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition /></RootTable></GridEXLayoutData>"
        Me.grd_Data.DesignTimeLayout = grd_Data_DesignTimeLayout
        Me.grd_Data.Location = New System.Drawing.Point(704, 51)
        Me.grd_Data.Name = "grd_Data"
        Me.grd_Data.Size = New System.Drawing.Size(288, 204)
        Me.grd_Data.TabIndex = 0
        Me.grd_Data.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.lblMessage.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Black
        Me.lblMessage.Location = New System.Drawing.Point(360, 13)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(596, 14)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.Text = "Click 'New' or 'Select' field to create a new query. Click 'Open' to open an exis" & _
    "ting query."
        '
        'fe_DataMine
        '
        Me.fe_DataMine.AllowFilterByFieldValue = True
        Me.fe_DataMine.AllowNegateRootCondition = True
        Me.fe_DataMine.AutoApply = True
        Me.fe_DataMine.AutomaticHeightResize = True
        Me.fe_DataMine.BackColor = System.Drawing.Color.Transparent
        Me.fe_DataMine.EditControlWidth = 300
        Me.fe_DataMine.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.fe_DataMine.Location = New System.Drawing.Point(0, 0)
        Me.fe_DataMine.MinSize = New System.Drawing.Size(16, 45)
        Me.fe_DataMine.Name = "fe_DataMine"
        Me.fe_DataMine.ScrollMode = Janus.Windows.UI.Dock.ScrollMode.AutoHide
        Me.fe_DataMine.ScrollStep = 15
        Me.fe_DataMine.Size = New System.Drawing.Size(986, 45)
        Me.fe_DataMine.SourceControl = Me.grd_HiddenOutput
        Me.fe_DataMine.VisualStyle = Janus.Windows.Common.VisualStyle.Office2010
        '
        'grd_HiddenOutput
        '
        Me.grd_HiddenOutput.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        grd_HiddenOutput_DesignTimeLayout.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition /></RootTable></GridEXLayoutData>"
        Me.grd_HiddenOutput.DesignTimeLayout = grd_HiddenOutput_DesignTimeLayout
        Me.grd_HiddenOutput.DynamicFiltering = True
        Me.grd_HiddenOutput.Location = New System.Drawing.Point(415, 51)
        Me.grd_HiddenOutput.Name = "grd_HiddenOutput"
        Me.grd_HiddenOutput.Size = New System.Drawing.Size(283, 204)
        Me.grd_HiddenOutput.TabIndex = 2
        Me.grd_HiddenOutput.Visible = False
        '
        'grd_Output
        '
        grd_Output_DesignTimeLayout.LayoutString = resources.GetString("grd_Output_DesignTimeLayout.LayoutString")
        Me.grd_Output.DesignTimeLayout = grd_Output_DesignTimeLayout
        Me.grd_Output.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Output.DynamicFiltering = True
        Me.grd_Output.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grd_Output.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grd_Output.Location = New System.Drawing.Point(0, 0)
        Me.grd_Output.Name = "grd_Output"
        Me.grd_Output.RecordNavigator = True
        Me.grd_Output.Size = New System.Drawing.Size(1054, 264)
        Me.grd_Output.TabIndex = 0
        Me.grd_Output.TableHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_DataMiningStatus, Me.pbar_Fields})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 264)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1054, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbl_DataMiningStatus
        '
        Me.lbl_DataMiningStatus.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DataMiningStatus.Name = "lbl_DataMiningStatus"
        Me.lbl_DataMiningStatus.Size = New System.Drawing.Size(48, 17)
        Me.lbl_DataMiningStatus.Text = "Status"
        '
        'pbar_Fields
        '
        Me.pbar_Fields.Name = "pbar_Fields"
        Me.pbar_Fields.Size = New System.Drawing.Size(100, 16)
        '
        'bgrwrkr_DataMine
        '
        Me.bgrwrkr_DataMine.WorkerReportsProgress = True
        '
        'frmDataMine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1054, 710)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.rib_Main)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MinimizeBox = False
        Me.Name = "frmDataMine"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Mining"
        CType(Me.rib_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.grd_Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_HiddenOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_Output, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rib_Main As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rtab_Main As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents fe_DataMine As Janus.Windows.FilterEditor.FilterEditor
    Friend WithEvents grd_Data As Janus.Windows.GridEX.GridEX
    Friend WithEvents grd_Output As Janus.Windows.GridEX.GridEX
    Friend WithEvents rgrp_Output As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_Distribution As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rddc_Communication As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rbtn_Export As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rgrp_Columns As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rddc_ShowHide As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rgrp_Filters As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_Open As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_New As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Save As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Apply As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents iml_DataMine As System.Windows.Forms.ImageList
    Friend WithEvents grdExporter As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents ddcLetter As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddcEmail As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rbtn_FieldChooser As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents sfdDatamine As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grd_HiddenOutput As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents rddc_SaveSaveAs As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_Save As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_SaveAs As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_Close As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbl_DataMiningStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btn_Archive As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Distinct As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_ResetFilter As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_ShowInvisiblePersons As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents pbar_Fields As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents bgrwrkr_DataMine As System.ComponentModel.BackgroundWorker

End Class
