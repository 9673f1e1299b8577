Partial Class frmReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Client Listing Summary")
        Dim TreeNode91 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Client Listing Detailed")
        Dim TreeNode92 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Jobs per Client")
        Dim TreeNode93 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Client", New System.Windows.Forms.TreeNode() {TreeNode90, TreeNode91, TreeNode92})
        Dim TreeNode94 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Communication Summary")
        Dim TreeNode95 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Communication Details")
        Dim TreeNode96 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Communications", New System.Windows.Forms.TreeNode() {TreeNode94, TreeNode95})
        Dim TreeNode97 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Both")
        Dim TreeNode98 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Complete")
        Dim TreeNode99 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Incomplete")
        Dim TreeNode100 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tasks per Staff", New System.Windows.Forms.TreeNode() {TreeNode97, TreeNode98, TreeNode99})
        Dim TreeNode101 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Both")
        Dim TreeNode102 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Complete")
        Dim TreeNode103 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Incomplete")
        Dim TreeNode104 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tasks per Client", New System.Windows.Forms.TreeNode() {TreeNode101, TreeNode102, TreeNode103})
        Dim TreeNode105 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tasks", New System.Windows.Forms.TreeNode() {TreeNode100, TreeNode104})
        Dim TreeNode106 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Non chargeable")
        Dim TreeNode107 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Chargeable")
        Dim TreeNode108 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Timesheets", New System.Windows.Forms.TreeNode() {TreeNode106, TreeNode107})
        Dim TreeNode109 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Client WIP/Billing Decisions")
        Dim TreeNode110 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Both")
        Dim TreeNode111 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Passed")
        Dim TreeNode112 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Not passed")
        Dim TreeNode113 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WIP Summary by Client", New System.Windows.Forms.TreeNode() {TreeNode110, TreeNode111, TreeNode112})
        Dim TreeNode114 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WIP Summary by Job")
        Dim TreeNode115 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WIP", New System.Windows.Forms.TreeNode() {TreeNode109, TreeNode113, TreeNode114})
        Dim TreeNode116 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Invoice Listing by Client")
        Dim TreeNode117 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Invoice Listing by Invoice No")
        Dim TreeNode118 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Invoice Profit/Loss Detailed")
        Dim TreeNode119 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Invoice Profit/Loss Summary")
        Dim TreeNode120 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Invoices", New System.Windows.Forms.TreeNode() {TreeNode116, TreeNode117, TreeNode118, TreeNode119})
        Dim TreeNode121 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Both")
        Dim TreeNode122 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Completed Job Stages")
        Dim TreeNode123 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Incomplete Job Stages")
        Dim TreeNode124 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Job Profile", New System.Windows.Forms.TreeNode() {TreeNode121, TreeNode122, TreeNode123})
        Dim TreeNode125 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Jobs", New System.Windows.Forms.TreeNode() {TreeNode124})
        Dim TreeNode126 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PSCs")
        Dim TreeNode127 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Registers", New System.Windows.Forms.TreeNode() {TreeNode126})
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReports))
        Me.reportsViewLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_ShowReport = New Janus.Windows.EditControls.UIButton()
        Me.btn_PrintReport = New Janus.Windows.EditControls.UIButton()
        Me.mnu1 = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.cmdMgr = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.cmd_Print = New Janus.Windows.UI.CommandBars.UICommand("cmd_Print")
        Me.cmd_Export = New Janus.Windows.UI.CommandBars.UICommand("cmd_Export")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.cmd_Print1 = New Janus.Windows.UI.CommandBars.UICommand("cmd_Print")
        Me.cmd_Export2 = New Janus.Windows.UI.CommandBars.UICommand("cmd_Export")
        Me.pnlTaxYear = New System.Windows.Forms.Panel()
        Me.intTaxYear = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.lbl_TaxYear = New System.Windows.Forms.Label()
        Me.reportCategoryLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.tvReports = New System.Windows.Forms.TreeView()
        Me.Reports = New System.Windows.Forms.Label()
        Me.chkClosedComms = New Janus.Windows.EditControls.UICheckBox()
        Me.chkIncludeInterimBills = New Janus.Windows.EditControls.UICheckBox()
        Me.chkIncludeTimesheetEntries = New Janus.Windows.EditControls.UICheckBox()
        Me.criteriaLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.pbarClients = New System.Windows.Forms.ProgressBar()
        Me.pnlClientSelect = New System.Windows.Forms.Panel()
        Me.chk_AllClients = New Janus.Windows.EditControls.UICheckBox()
        Me.btn_ClearClients = New Janus.Windows.EditControls.UIButton()
        Me.lbl_ClientSelection = New System.Windows.Forms.Label()
        Me.chk_Associates = New Janus.Windows.EditControls.UICheckBox()
        Me.tb_Clients = New System.Windows.Forms.TextBox()
        Me.btn_GetClient = New Janus.Windows.EditControls.UIButton()
        Me.pnlDateSelect = New System.Windows.Forms.Panel()
        Me.lbl_DateSelection = New System.Windows.Forms.Label()
        Me.chkAllDates = New Janus.Windows.EditControls.UICheckBox()
        Me.ccboEndDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lbl_StartDate = New System.Windows.Forms.Label()
        Me.lbl_EndDate = New System.Windows.Forms.Label()
        Me.ccboStartDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.staffLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.grdStaff = New Janus.Windows.GridEX.GridEX()
        Me.lbl_StaffSelection = New System.Windows.Forms.Label()
        Me.jobsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_JobSelection = New System.Windows.Forms.Label()
        Me.grdJobs = New Janus.Windows.GridEX.GridEX()
        Me.taskTypeLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_TaskSlection = New System.Windows.Forms.Label()
        Me.grdTasks = New Janus.Windows.GridEX.GridEX()
        Me.lbl_PrintTable = New System.Windows.Forms.Label()
        Me.lbl_Criteria = New System.Windows.Forms.Label()
        Me.cryRptViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbgrp_Config = New Janus.Windows.Ribbon.RibbonGroup()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.RibbonTab1 = New Janus.Windows.Ribbon.RibbonTab()
        Me.ribbon_Reports = New Janus.Windows.Ribbon.Ribbon()
        Me.ribTab_Reports = New Janus.Windows.Ribbon.RibbonTab()
        Me.ribOptions = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_Reports = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Criteria = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_PrintReportViewer = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Close = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ribGrp_View = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_CrystalView = New Janus.Windows.Ribbon.ButtonCommand()
        Me.bwkrPrintTable = New System.ComponentModel.BackgroundWorker()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.reportsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.reportsViewLayoutPanel.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.mnu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMgr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTaxYear.SuspendLayout()
        Me.reportCategoryLayoutPanel.SuspendLayout()
        Me.criteriaLayoutPanel.SuspendLayout()
        Me.pnlClientSelect.SuspendLayout()
        Me.pnlDateSelect.SuspendLayout()
        Me.staffLayoutPanel.SuspendLayout()
        CType(Me.grdStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.jobsLayoutPanel.SuspendLayout()
        CType(Me.grdJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.taskTypeLayoutPanel.SuspendLayout()
        CType(Me.grdTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribbon_Reports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.reportsLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'reportsViewLayoutPanel
        '
        Me.reportsViewLayoutPanel.ColumnCount = 1
        Me.reportsViewLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.reportsViewLayoutPanel.Controls.Add(Me.TableLayoutPanel5, 0, 5)
        Me.reportsViewLayoutPanel.Controls.Add(Me.pnlTaxYear, 0, 4)
        Me.reportsViewLayoutPanel.Controls.Add(Me.reportCategoryLayoutPanel, 0, 0)
        Me.reportsViewLayoutPanel.Controls.Add(Me.chkClosedComms, 0, 3)
        Me.reportsViewLayoutPanel.Controls.Add(Me.chkIncludeInterimBills, 0, 2)
        Me.reportsViewLayoutPanel.Controls.Add(Me.chkIncludeTimesheetEntries, 0, 1)
        Me.reportsViewLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.reportsViewLayoutPanel.Location = New System.Drawing.Point(3, 3)
        Me.reportsViewLayoutPanel.Name = "reportsViewLayoutPanel"
        Me.reportsViewLayoutPanel.RowCount = 6
        Me.reportsViewLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.reportsViewLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.reportsViewLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.reportsViewLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.reportsViewLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.reportsViewLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.reportsViewLayoutPanel.Size = New System.Drawing.Size(219, 458)
        Me.reportsViewLayoutPanel.TabIndex = 1
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btn_ShowReport, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_PrintReport, 1, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 415)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(213, 40)
        Me.TableLayoutPanel5.TabIndex = 8
        '
        'btn_ShowReport
        '
        Me.btn_ShowReport.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ShowReport.Location = New System.Drawing.Point(3, 3)
        Me.btn_ShowReport.Name = "btn_ShowReport"
        Me.btn_ShowReport.Size = New System.Drawing.Size(100, 34)
        Me.btn_ShowReport.TabIndex = 0
        Me.btn_ShowReport.Text = "&View Report"
        Me.ToolTip1.SetToolTip(Me.btn_ShowReport, "Display the report")
        '
        'btn_PrintReport
        '
        Me.btn_PrintReport.DropDownContextMenu = Me.mnu1
        Me.btn_PrintReport.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PrintReport.Location = New System.Drawing.Point(109, 3)
        Me.btn_PrintReport.Name = "btn_PrintReport"
        Me.btn_PrintReport.Size = New System.Drawing.Size(101, 34)
        Me.btn_PrintReport.TabIndex = 1
        Me.btn_PrintReport.Text = "&Output Report"
        '
        'mnu1
        '
        Me.mnu1.CommandManager = Me.cmdMgr
        Me.mnu1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmd_Print1, Me.cmd_Export2})
        Me.mnu1.Key = "mnu1"
        Me.mnu1.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.mnu1.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'cmdMgr
        '
        Me.cmdMgr.BottomRebar = Me.BottomRebar1
        Me.cmdMgr.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmd_Print, Me.cmd_Export})
        Me.cmdMgr.ContainerControl = Me
        Me.cmdMgr.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.mnu1})
        Me.cmdMgr.EditContextMenu.Key = ""
        Me.cmdMgr.Id = New System.Guid("7336553b-aacc-43c8-a5ba-57acc025e188")
        Me.cmdMgr.LeftRebar = Me.LeftRebar1
        Me.cmdMgr.RightRebar = Me.RightRebar1
        Me.cmdMgr.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.cmdMgr
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 609)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(1057, 0)
        '
        'cmd_Print
        '
        Me.cmd_Print.Key = "cmd_Print"
        Me.cmd_Print.Name = "cmd_Print"
        Me.cmd_Print.Text = "Print Report"
        '
        'cmd_Export
        '
        Me.cmd_Export.Key = "cmd_Export"
        Me.cmd_Export.Name = "cmd_Export"
        Me.cmd_Export.Text = "Export PDF"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.cmdMgr
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 609)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.cmdMgr
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(1057, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 609)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.cmdMgr
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(1057, 0)
        '
        'cmd_Print1
        '
        Me.cmd_Print1.Key = "cmd_Print"
        Me.cmd_Print1.Name = "cmd_Print1"
        '
        'cmd_Export2
        '
        Me.cmd_Export2.Key = "cmd_Export"
        Me.cmd_Export2.Name = "cmd_Export2"
        '
        'pnlTaxYear
        '
        Me.pnlTaxYear.Controls.Add(Me.intTaxYear)
        Me.pnlTaxYear.Controls.Add(Me.lbl_TaxYear)
        Me.pnlTaxYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTaxYear.Location = New System.Drawing.Point(3, 372)
        Me.pnlTaxYear.Name = "pnlTaxYear"
        Me.pnlTaxYear.Size = New System.Drawing.Size(213, 37)
        Me.pnlTaxYear.TabIndex = 9
        '
        'intTaxYear
        '
        Me.intTaxYear.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.intTaxYear.Location = New System.Drawing.Point(97, 3)
        Me.intTaxYear.Maximum = 9999
        Me.intTaxYear.Minimum = 1900
        Me.intTaxYear.Name = "intTaxYear"
        Me.intTaxYear.Size = New System.Drawing.Size(77, 22)
        Me.intTaxYear.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.intTaxYear, "Up or down to select tax year")
        Me.intTaxYear.Value = 2015
        '
        'lbl_TaxYear
        '
        Me.lbl_TaxYear.AutoSize = True
        Me.lbl_TaxYear.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TaxYear.Location = New System.Drawing.Point(30, 6)
        Me.lbl_TaxYear.Name = "lbl_TaxYear"
        Me.lbl_TaxYear.Size = New System.Drawing.Size(61, 14)
        Me.lbl_TaxYear.TabIndex = 0
        Me.lbl_TaxYear.Text = "Tax Year"
        '
        'reportCategoryLayoutPanel
        '
        Me.reportCategoryLayoutPanel.ColumnCount = 1
        Me.reportCategoryLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.reportCategoryLayoutPanel.Controls.Add(Me.tvReports, 0, 1)
        Me.reportCategoryLayoutPanel.Controls.Add(Me.Reports, 0, 0)
        Me.reportCategoryLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.reportCategoryLayoutPanel.Location = New System.Drawing.Point(3, 3)
        Me.reportCategoryLayoutPanel.Name = "reportCategoryLayoutPanel"
        Me.reportCategoryLayoutPanel.RowCount = 2
        Me.reportCategoryLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.reportCategoryLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.reportCategoryLayoutPanel.Size = New System.Drawing.Size(213, 276)
        Me.reportCategoryLayoutPanel.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.reportCategoryLayoutPanel, "Select report")
        '
        'tvReports
        '
        Me.tvReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvReports.Location = New System.Drawing.Point(3, 17)
        Me.tvReports.Name = "tvReports"
        TreeNode90.Name = "ndClientListingSummary"
        TreeNode90.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode90.Text = "Client Listing Summary"
        TreeNode91.Name = "ndClientListingDetailed"
        TreeNode91.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode91.Text = "Client Listing Detailed"
        TreeNode92.Name = "ndJobsPerClient"
        TreeNode92.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode92.Text = "Jobs per Client"
        TreeNode93.Name = "ndClientReports"
        TreeNode93.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode93.Text = "Client"
        TreeNode93.ToolTipText = "Client Reports"
        TreeNode94.Name = "ndCommsStaffClient"
        TreeNode94.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode94.Text = "Communication Summary"
        TreeNode95.Name = "ndCommsStaffDetail"
        TreeNode95.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode95.Text = "Communication Details"
        TreeNode96.Name = "ndCommunicationReports"
        TreeNode96.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode96.Text = "Communications"
        TreeNode97.Name = "ndTaskStaffBoth"
        TreeNode97.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode97.Text = "Both"
        TreeNode98.Name = "ndTaskStaffComplete"
        TreeNode98.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode98.Text = "Complete"
        TreeNode99.Name = "ndTaskStaffIncomplete"
        TreeNode99.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode99.Text = "Incomplete"
        TreeNode100.Name = "ndTasksStaff"
        TreeNode100.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode100.Text = "Tasks per Staff"
        TreeNode101.Name = "ndTaskClientBoth"
        TreeNode101.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode101.Text = "Both"
        TreeNode102.Name = "ndTaskClientComplete"
        TreeNode102.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode102.Text = "Complete"
        TreeNode103.Name = "ndTaskClientIncomplete"
        TreeNode103.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode103.Text = "Incomplete"
        TreeNode104.Name = "ndTasksClient"
        TreeNode104.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode104.Text = "Tasks per Client"
        TreeNode105.Name = "ndTasksReport"
        TreeNode105.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode105.Text = "Tasks"
        TreeNode106.Name = "ndNonChargeable"
        TreeNode106.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode106.Text = "Non chargeable"
        TreeNode107.Name = "ndChargeable"
        TreeNode107.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode107.Text = "Chargeable"
        TreeNode108.Name = "ndTimesheetReports"
        TreeNode108.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode108.Text = "Timesheets"
        TreeNode109.Name = "ndClientWIP"
        TreeNode109.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode109.Text = "Client WIP/Billing Decisions"
        TreeNode110.Name = "ndWIPSummaryBoth"
        TreeNode110.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode110.Text = "Both"
        TreeNode111.Name = "ndWIPSummaryPassed"
        TreeNode111.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode111.Text = "Passed"
        TreeNode112.Name = "ndWIPSummaryUnpassed"
        TreeNode112.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode112.Text = "Not passed"
        TreeNode113.Name = "ndWIPSummary"
        TreeNode113.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode113.Text = "WIP Summary by Client"
        TreeNode114.Name = "ndWIPSummaryDetails"
        TreeNode114.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode114.Text = "WIP Summary by Job"
        TreeNode115.Name = "ndWIPReports"
        TreeNode115.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode115.Text = "WIP"
        TreeNode116.Name = "ndInvoiceListingClient"
        TreeNode116.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode116.Text = "Invoice Listing by Client"
        TreeNode117.Name = "ndInvoiceListingInvoiceNo"
        TreeNode117.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode117.Text = "Invoice Listing by Invoice No"
        TreeNode118.Name = "ndInvoiceProfitDetail"
        TreeNode118.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode118.Text = "Invoice Profit/Loss Detailed"
        TreeNode119.Name = "ndInvoiceProfitSummary"
        TreeNode119.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode119.Text = "Invoice Profit/Loss Summary"
        TreeNode120.Name = "ndInvoiceReports"
        TreeNode120.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode120.Text = "Invoices"
        TreeNode121.Name = "ndJobProfileBoth"
        TreeNode121.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode121.Text = "Both"
        TreeNode122.Name = "ndJobProfileCompleted"
        TreeNode122.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode122.Text = "Completed Job Stages"
        TreeNode123.Name = "ndJobProfileIncomplete"
        TreeNode123.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode123.Text = "Incomplete Job Stages"
        TreeNode124.Name = "ndJobProfile"
        TreeNode124.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode124.Text = "Job Profile"
        TreeNode125.Name = "ndJobReports"
        TreeNode125.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode125.Text = "Jobs"
        TreeNode126.Name = "ndPSCRegister"
        TreeNode126.Text = "PSCs"
        TreeNode127.Name = "ndRegisterReports"
        TreeNode127.NodeFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode127.Text = "Registers"
        Me.tvReports.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode93, TreeNode96, TreeNode105, TreeNode108, TreeNode115, TreeNode120, TreeNode125, TreeNode127})
        Me.tvReports.Size = New System.Drawing.Size(207, 256)
        Me.tvReports.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.tvReports, "Select a report from the categories")
        '
        'Reports
        '
        Me.Reports.AutoSize = True
        Me.Reports.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reports.Location = New System.Drawing.Point(3, 0)
        Me.Reports.Name = "Reports"
        Me.Reports.Size = New System.Drawing.Size(91, 14)
        Me.Reports.TabIndex = 13
        Me.Reports.Text = "Select Report"
        '
        'chkClosedComms
        '
        Me.chkClosedComms.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClosedComms.Location = New System.Drawing.Point(3, 343)
        Me.chkClosedComms.Name = "chkClosedComms"
        Me.chkClosedComms.Size = New System.Drawing.Size(213, 23)
        Me.chkClosedComms.TabIndex = 0
        Me.chkClosedComms.Text = "Include closed communications"
        Me.chkClosedComms.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'chkIncludeInterimBills
        '
        Me.chkIncludeInterimBills.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeInterimBills.Location = New System.Drawing.Point(3, 314)
        Me.chkIncludeInterimBills.Name = "chkIncludeInterimBills"
        Me.chkIncludeInterimBills.Size = New System.Drawing.Size(210, 23)
        Me.chkIncludeInterimBills.TabIndex = 14
        Me.chkIncludeInterimBills.Text = "Include Interim Bills"
        Me.chkIncludeInterimBills.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'chkIncludeTimesheetEntries
        '
        Me.chkIncludeTimesheetEntries.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeTimesheetEntries.Location = New System.Drawing.Point(3, 285)
        Me.chkIncludeTimesheetEntries.Name = "chkIncludeTimesheetEntries"
        Me.chkIncludeTimesheetEntries.Size = New System.Drawing.Size(213, 23)
        Me.chkIncludeTimesheetEntries.TabIndex = 15
        Me.chkIncludeTimesheetEntries.Text = "Include Timesheet Entries"
        Me.chkIncludeTimesheetEntries.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'criteriaLayoutPanel
        '
        Me.criteriaLayoutPanel.ColumnCount = 1
        Me.criteriaLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.criteriaLayoutPanel.Controls.Add(Me.pbarClients, 0, 7)
        Me.criteriaLayoutPanel.Controls.Add(Me.pnlClientSelect, 0, 2)
        Me.criteriaLayoutPanel.Controls.Add(Me.pnlDateSelect, 0, 1)
        Me.criteriaLayoutPanel.Controls.Add(Me.staffLayoutPanel, 0, 3)
        Me.criteriaLayoutPanel.Controls.Add(Me.jobsLayoutPanel, 0, 4)
        Me.criteriaLayoutPanel.Controls.Add(Me.taskTypeLayoutPanel, 0, 5)
        Me.criteriaLayoutPanel.Controls.Add(Me.lbl_PrintTable, 0, 6)
        Me.criteriaLayoutPanel.Controls.Add(Me.lbl_Criteria, 0, 0)
        Me.criteriaLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.criteriaLayoutPanel.Location = New System.Drawing.Point(228, 3)
        Me.criteriaLayoutPanel.Name = "criteriaLayoutPanel"
        Me.criteriaLayoutPanel.RowCount = 8
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.criteriaLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.criteriaLayoutPanel.Size = New System.Drawing.Size(190, 458)
        Me.criteriaLayoutPanel.TabIndex = 5
        '
        'pbarClients
        '
        Me.pbarClients.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbarClients.Location = New System.Drawing.Point(3, 432)
        Me.pbarClients.Name = "pbarClients"
        Me.pbarClients.Size = New System.Drawing.Size(184, 23)
        Me.pbarClients.TabIndex = 0
        '
        'pnlClientSelect
        '
        Me.pnlClientSelect.Controls.Add(Me.chk_AllClients)
        Me.pnlClientSelect.Controls.Add(Me.btn_ClearClients)
        Me.pnlClientSelect.Controls.Add(Me.lbl_ClientSelection)
        Me.pnlClientSelect.Controls.Add(Me.chk_Associates)
        Me.pnlClientSelect.Controls.Add(Me.tb_Clients)
        Me.pnlClientSelect.Controls.Add(Me.btn_GetClient)
        Me.pnlClientSelect.Location = New System.Drawing.Point(3, 105)
        Me.pnlClientSelect.Name = "pnlClientSelect"
        Me.pnlClientSelect.Size = New System.Drawing.Size(184, 96)
        Me.pnlClientSelect.TabIndex = 1
        '
        'chk_AllClients
        '
        Me.chk_AllClients.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_AllClients.Location = New System.Drawing.Point(93, 15)
        Me.chk_AllClients.Name = "chk_AllClients"
        Me.chk_AllClients.Size = New System.Drawing.Size(78, 23)
        Me.chk_AllClients.TabIndex = 0
        Me.chk_AllClients.Text = "all clients"
        '
        'btn_ClearClients
        '
        Me.btn_ClearClients.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearClients.Image = My.Resources.Resources.Delete
        Me.btn_ClearClients.Location = New System.Drawing.Point(3, 68)
        Me.btn_ClearClients.Name = "btn_ClearClients"
        Me.btn_ClearClients.Size = New System.Drawing.Size(28, 23)
        Me.btn_ClearClients.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btn_ClearClients, "Clear the client selection")
        '
        'lbl_ClientSelection
        '
        Me.lbl_ClientSelection.AutoSize = True
        Me.lbl_ClientSelection.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ClientSelection.Location = New System.Drawing.Point(0, 3)
        Me.lbl_ClientSelection.Name = "lbl_ClientSelection"
        Me.lbl_ClientSelection.Size = New System.Drawing.Size(50, 14)
        Me.lbl_ClientSelection.TabIndex = 4
        Me.lbl_ClientSelection.Text = "Clients"
        '
        'chk_Associates
        '
        Me.chk_Associates.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Associates.Location = New System.Drawing.Point(46, 68)
        Me.chk_Associates.Name = "chk_Associates"
        Me.chk_Associates.Size = New System.Drawing.Size(113, 25)
        Me.chk_Associates.TabIndex = 3
        Me.chk_Associates.Text = "inc. associates"
        Me.chk_Associates.ToolTipText = "Select to include associations"
        '
        'tb_Clients
        '
        Me.tb_Clients.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Clients.Location = New System.Drawing.Point(37, 44)
        Me.tb_Clients.Name = "tb_Clients"
        Me.tb_Clients.ReadOnly = True
        Me.tb_Clients.Size = New System.Drawing.Size(134, 20)
        Me.tb_Clients.TabIndex = 1
        '
        'btn_GetClient
        '
        Me.btn_GetClient.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_GetClient.Image = My.Resources.Resources.preview
        Me.btn_GetClient.Location = New System.Drawing.Point(3, 41)
        Me.btn_GetClient.Name = "btn_GetClient"
        Me.btn_GetClient.Size = New System.Drawing.Size(28, 23)
        Me.btn_GetClient.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btn_GetClient, "Select clients form list")
        '
        'pnlDateSelect
        '
        Me.pnlDateSelect.Controls.Add(Me.lbl_DateSelection)
        Me.pnlDateSelect.Controls.Add(Me.chkAllDates)
        Me.pnlDateSelect.Controls.Add(Me.ccboEndDate)
        Me.pnlDateSelect.Controls.Add(Me.lbl_StartDate)
        Me.pnlDateSelect.Controls.Add(Me.lbl_EndDate)
        Me.pnlDateSelect.Controls.Add(Me.ccboStartDate)
        Me.pnlDateSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDateSelect.Location = New System.Drawing.Point(3, 17)
        Me.pnlDateSelect.Name = "pnlDateSelect"
        Me.pnlDateSelect.Size = New System.Drawing.Size(184, 82)
        Me.pnlDateSelect.TabIndex = 6
        '
        'lbl_DateSelection
        '
        Me.lbl_DateSelection.AutoSize = True
        Me.lbl_DateSelection.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DateSelection.Location = New System.Drawing.Point(4, 4)
        Me.lbl_DateSelection.Name = "lbl_DateSelection"
        Me.lbl_DateSelection.Size = New System.Drawing.Size(44, 14)
        Me.lbl_DateSelection.TabIndex = 5
        Me.lbl_DateSelection.Text = "Dates"
        '
        'chkAllDates
        '
        Me.chkAllDates.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllDates.Location = New System.Drawing.Point(93, 4)
        Me.chkAllDates.Name = "chkAllDates"
        Me.chkAllDates.Size = New System.Drawing.Size(75, 23)
        Me.chkAllDates.TabIndex = 4
        Me.chkAllDates.Text = "all dates"
        Me.ToolTip1.SetToolTip(Me.chkAllDates, "Select to choose your date selection")
        '
        'ccboEndDate
        '
        Me.ccboEndDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccboEndDate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboEndDate.Location = New System.Drawing.Point(49, 57)
        Me.ccboEndDate.Name = "ccboEndDate"
        Me.ccboEndDate.Size = New System.Drawing.Size(107, 22)
        Me.ccboEndDate.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ccboEndDate, "Select end date")
        '
        'lbl_StartDate
        '
        Me.lbl_StartDate.AutoSize = True
        Me.lbl_StartDate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StartDate.Location = New System.Drawing.Point(8, 36)
        Me.lbl_StartDate.Name = "lbl_StartDate"
        Me.lbl_StartDate.Size = New System.Drawing.Size(35, 14)
        Me.lbl_StartDate.TabIndex = 2
        Me.lbl_StartDate.Text = "from"
        '
        'lbl_EndDate
        '
        Me.lbl_EndDate.AutoSize = True
        Me.lbl_EndDate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EndDate.Location = New System.Drawing.Point(23, 59)
        Me.lbl_EndDate.Name = "lbl_EndDate"
        Me.lbl_EndDate.Size = New System.Drawing.Size(20, 14)
        Me.lbl_EndDate.TabIndex = 3
        Me.lbl_EndDate.Text = "to"
        '
        'ccboStartDate
        '
        Me.ccboStartDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccboStartDate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboStartDate.Location = New System.Drawing.Point(49, 33)
        Me.ccboStartDate.Name = "ccboStartDate"
        Me.ccboStartDate.Size = New System.Drawing.Size(107, 22)
        Me.ccboStartDate.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ccboStartDate, "Select start date")
        '
        'staffLayoutPanel
        '
        Me.staffLayoutPanel.ColumnCount = 1
        Me.staffLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.staffLayoutPanel.Controls.Add(Me.grdStaff, 0, 1)
        Me.staffLayoutPanel.Controls.Add(Me.lbl_StaffSelection, 0, 0)
        Me.staffLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.staffLayoutPanel.Location = New System.Drawing.Point(3, 207)
        Me.staffLayoutPanel.Name = "staffLayoutPanel"
        Me.staffLayoutPanel.RowCount = 2
        Me.staffLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.staffLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.staffLayoutPanel.Size = New System.Drawing.Size(184, 64)
        Me.staffLayoutPanel.TabIndex = 7
        '
        'grdStaff
        '
        Me.grdStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdStaff.GroupByBoxVisible = False
        Me.grdStaff.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdStaff.Location = New System.Drawing.Point(3, 17)
        Me.grdStaff.Name = "grdStaff"
        Me.grdStaff.Size = New System.Drawing.Size(178, 44)
        Me.grdStaff.TabIndex = 0
        Me.grdStaff.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.ToolTip1.SetToolTip(Me.grdStaff, "Select staff member")
        '
        'lbl_StaffSelection
        '
        Me.lbl_StaffSelection.AutoSize = True
        Me.lbl_StaffSelection.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StaffSelection.Location = New System.Drawing.Point(3, 0)
        Me.lbl_StaffSelection.Name = "lbl_StaffSelection"
        Me.lbl_StaffSelection.Size = New System.Drawing.Size(97, 14)
        Me.lbl_StaffSelection.TabIndex = 1
        Me.lbl_StaffSelection.Text = "Staff Members"
        '
        'jobsLayoutPanel
        '
        Me.jobsLayoutPanel.ColumnCount = 1
        Me.jobsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.jobsLayoutPanel.Controls.Add(Me.lbl_JobSelection, 0, 0)
        Me.jobsLayoutPanel.Controls.Add(Me.grdJobs, 0, 1)
        Me.jobsLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.jobsLayoutPanel.Location = New System.Drawing.Point(3, 277)
        Me.jobsLayoutPanel.Name = "jobsLayoutPanel"
        Me.jobsLayoutPanel.RowCount = 2
        Me.jobsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.jobsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.jobsLayoutPanel.Size = New System.Drawing.Size(184, 64)
        Me.jobsLayoutPanel.TabIndex = 8
        '
        'lbl_JobSelection
        '
        Me.lbl_JobSelection.AutoSize = True
        Me.lbl_JobSelection.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_JobSelection.Location = New System.Drawing.Point(3, 0)
        Me.lbl_JobSelection.Name = "lbl_JobSelection"
        Me.lbl_JobSelection.Size = New System.Drawing.Size(69, 14)
        Me.lbl_JobSelection.TabIndex = 1
        Me.lbl_JobSelection.Text = "Job Types"
        '
        'grdJobs
        '
        Me.grdJobs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdJobs.GroupByBoxVisible = False
        Me.grdJobs.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdJobs.Location = New System.Drawing.Point(3, 17)
        Me.grdJobs.Name = "grdJobs"
        Me.grdJobs.Size = New System.Drawing.Size(178, 44)
        Me.grdJobs.TabIndex = 0
        Me.grdJobs.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.ToolTip1.SetToolTip(Me.grdJobs, "Select job type")
        '
        'taskTypeLayoutPanel
        '
        Me.taskTypeLayoutPanel.ColumnCount = 1
        Me.taskTypeLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.taskTypeLayoutPanel.Controls.Add(Me.lbl_TaskSlection, 0, 0)
        Me.taskTypeLayoutPanel.Controls.Add(Me.grdTasks, 0, 1)
        Me.taskTypeLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.taskTypeLayoutPanel.Location = New System.Drawing.Point(3, 347)
        Me.taskTypeLayoutPanel.Name = "taskTypeLayoutPanel"
        Me.taskTypeLayoutPanel.RowCount = 2
        Me.taskTypeLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.taskTypeLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.taskTypeLayoutPanel.Size = New System.Drawing.Size(184, 64)
        Me.taskTypeLayoutPanel.TabIndex = 9
        '
        'lbl_TaskSlection
        '
        Me.lbl_TaskSlection.AutoSize = True
        Me.lbl_TaskSlection.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TaskSlection.Location = New System.Drawing.Point(3, 0)
        Me.lbl_TaskSlection.Name = "lbl_TaskSlection"
        Me.lbl_TaskSlection.Size = New System.Drawing.Size(77, 14)
        Me.lbl_TaskSlection.TabIndex = 0
        Me.lbl_TaskSlection.Text = "Task Types"
        '
        'grdTasks
        '
        Me.grdTasks.AllowColumnDrag = False
        Me.grdTasks.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        GridEXLayout1.LayoutString = resources.GetString("grdTasks_DesignTimeLayout.LayoutString")
        Me.grdTasks.DesignTimeLayout = GridEXLayout1
        Me.grdTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTasks.GroupByBoxVisible = False
        Me.grdTasks.Location = New System.Drawing.Point(3, 17)
        Me.grdTasks.Name = "grdTasks"
        Me.grdTasks.Size = New System.Drawing.Size(178, 44)
        Me.grdTasks.TabIndex = 1
        Me.grdTasks.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.ToolTip1.SetToolTip(Me.grdTasks, "Select task type")
        '
        'lbl_PrintTable
        '
        Me.lbl_PrintTable.AutoSize = True
        Me.lbl_PrintTable.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PrintTable.Location = New System.Drawing.Point(3, 414)
        Me.lbl_PrintTable.Name = "lbl_PrintTable"
        Me.lbl_PrintTable.Size = New System.Drawing.Size(119, 14)
        Me.lbl_PrintTable.TabIndex = 2
        Me.lbl_PrintTable.Text = "Processing clients"
        '
        'lbl_Criteria
        '
        Me.lbl_Criteria.AutoSize = True
        Me.lbl_Criteria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Criteria.Location = New System.Drawing.Point(3, 0)
        Me.lbl_Criteria.Name = "lbl_Criteria"
        Me.lbl_Criteria.Size = New System.Drawing.Size(95, 14)
        Me.lbl_Criteria.TabIndex = 1
        Me.lbl_Criteria.Text = "Select Criteria"
        '
        'cryRptViewer
        '
        Me.cryRptViewer.ActiveViewIndex = -1
        Me.cryRptViewer.AutoScroll = True
        Me.cryRptViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cryRptViewer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cryRptViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cryRptViewer.EnableDrillDown = False
        Me.cryRptViewer.Location = New System.Drawing.Point(424, 3)
        Me.cryRptViewer.Name = "cryRptViewer"
        Me.cryRptViewer.ReuseParameterValuesOnRefresh = True
        Me.cryRptViewer.ShowCloseButton = False
        Me.cryRptViewer.ShowGroupTreeButton = False
        Me.cryRptViewer.ShowParameterPanelButton = False
        Me.cryRptViewer.Size = New System.Drawing.Size(630, 458)
        Me.cryRptViewer.TabIndex = 0
        Me.cryRptViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'rbgrp_Config
        '
        Me.rbgrp_Config.DialogButtonSuperTipSettings.ImageListProvider = Me.rbgrp_Config
        Me.rbgrp_Config.Key = ""
        Me.rbgrp_Config.Name = "rbgrp_Config"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.Key = ""
        Me.RibbonGroup1.Name = "RibbonGroup1"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Key = "RibbonTab1"
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "Tab 2"
        '
        'ribbon_Reports
        '
        Me.ribbon_Reports.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Tex" & _
    "t>File</Text></BackstageMenu>"
        Me.ribbon_Reports.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.TabsAndControlBox
        Me.ribbon_Reports.FirstTabOffset = 0
        Me.ribbon_Reports.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ribbon_Reports.HelpButton.Image = CType(resources.GetObject("ribbon_Reports.HelpButton.Image"), System.Drawing.Image)
        Me.ribbon_Reports.HelpButton.Key = "HelpButton"
        Me.ribbon_Reports.Location = New System.Drawing.Point(0, 0)
        Me.ribbon_Reports.Name = "ribbon_Reports"
        Me.ribbon_Reports.Size = New System.Drawing.Size(1057, 145)
        Me.ribbon_Reports.SuperTipComponent.AutoPopDelay = 2000
        Me.ribbon_Reports.SuperTipComponent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ribbon_Reports.SuperTipComponent.ImageList = Nothing
        Me.ribbon_Reports.TabIndex = 1
        Me.ribbon_Reports.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.ribTab_Reports})
        Me.ribbon_Reports.Text = ""
        Me.ribbon_Reports.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'ribTab_Reports
        '
        Me.ribTab_Reports.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.ribOptions, Me.ribGrp_View})
        Me.ribTab_Reports.Key = "keyReports"
        Me.ribTab_Reports.Name = "ribTab_Reports"
        Me.ribTab_Reports.Text = "Reports"
        '
        'ribOptions
        '
        Me.ribOptions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Reports, Me.btn_Criteria, Me.btn_PrintReportViewer, Me.btn_Close})
        Me.ribOptions.DialogButtonSuperTipSettings.ImageListProvider = Me.ribOptions
        Me.ribOptions.Key = "RibbonGroup2"
        Me.ribOptions.Name = "ribOptions"
        Me.ribOptions.Text = "Report Options"
        '
        'btn_Reports
        '
        Me.btn_Reports.Icon = CType(resources.GetObject("btn_Reports.Icon"), System.Drawing.Icon)
        Me.btn_Reports.Key = "btn_reports"
        Me.btn_Reports.Name = "btn_Reports"
        Me.btn_Reports.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.btn_Reports.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Standard
        Me.btn_Reports.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Show or Hi" & _
    "de Report Templates (Ctrl + R)</HeaderText><Text>Shows or hides the report templ" & _
    "ates window.</Text></SupertipSettings>"
        Me.btn_Reports.Text = "Show Categories"
        '
        'btn_Criteria
        '
        Me.btn_Criteria.Image = CType(resources.GetObject("btn_Criteria.Image"), System.Drawing.Image)
        Me.btn_Criteria.Key = "btn_criteria"
        Me.btn_Criteria.Name = "btn_Criteria"
        Me.btn_Criteria.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.btn_Criteria.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Show or Hi" & _
    "de Report Criteria (Ctrl + I)</HeaderText><Text>Shows or hides the report criter" & _
    "ia window.</Text></SupertipSettings>"
        Me.btn_Criteria.Text = "Show Criteria"
        '
        'btn_PrintReportViewer
        '
        Me.btn_PrintReportViewer.Icon = CType(resources.GetObject("btn_PrintReportViewer.Icon"), System.Drawing.Icon)
        Me.btn_PrintReportViewer.Key = "btn_PrintReportViewer"
        Me.btn_PrintReportViewer.Name = "btn_PrintReportViewer"
        Me.btn_PrintReportViewer.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Standard
        Me.btn_PrintReportViewer.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.btn_PrintReportViewer.Text = "Print"
        '
        'btn_Close
        '
        Me.btn_Close.Image = CType(resources.GetObject("btn_Close.Image"), System.Drawing.Image)
        Me.btn_Close.Key = "btn_close"
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Standard
        Me.btn_Close.Text = "Close"
        '
        'ribGrp_View
        '
        Me.ribGrp_View.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_CrystalView})
        Me.ribGrp_View.DialogButtonSuperTipSettings.ImageListProvider = Me.ribGrp_View
        Me.ribGrp_View.Key = "ribGrp_CrystalView"
        Me.ribGrp_View.Name = "ribGrp_View"
        Me.ribGrp_View.Text = "View Report"
        '
        'btn_CrystalView
        '
        Me.btn_CrystalView.Icon = CType(resources.GetObject("btn_CrystalView.Icon"), System.Drawing.Icon)
        Me.btn_CrystalView.Key = "btn_crystalreportview"
        Me.btn_CrystalView.Name = "btn_CrystalView"
        Me.btn_CrystalView.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Standard
        Me.btn_CrystalView.Style = Janus.Windows.Ribbon.CommandStyle.Text
        Me.btn_CrystalView.Text = "Full Size"
        '
        'bwkrPrintTable
        '
        Me.bwkrPrintTable.WorkerReportsProgress = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'reportsLayoutPanel
        '
        Me.reportsLayoutPanel.ColumnCount = 3
        Me.reportsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.reportsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.reportsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.reportsLayoutPanel.Controls.Add(Me.cryRptViewer, 2, 0)
        Me.reportsLayoutPanel.Controls.Add(Me.criteriaLayoutPanel, 1, 0)
        Me.reportsLayoutPanel.Controls.Add(Me.reportsViewLayoutPanel, 0, 0)
        Me.reportsLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.reportsLayoutPanel.Location = New System.Drawing.Point(0, 145)
        Me.reportsLayoutPanel.Name = "reportsLayoutPanel"
        Me.reportsLayoutPanel.RowCount = 1
        Me.reportsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.reportsLayoutPanel.Size = New System.Drawing.Size(1057, 464)
        Me.reportsLayoutPanel.TabIndex = 2
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Excel files|*.xls|All files|*.*"
        Me.SaveFileDialog1.Title = "Save Report"
        '
        'frmReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1057, 609)
        Me.Controls.Add(Me.reportsLayoutPanel)
        Me.Controls.Add(Me.ribbon_Reports)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReports"
        Me.Text = "Reports"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.reportsViewLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.mnu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMgr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTaxYear.ResumeLayout(False)
        Me.pnlTaxYear.PerformLayout()
        Me.reportCategoryLayoutPanel.ResumeLayout(False)
        Me.reportCategoryLayoutPanel.PerformLayout()
        Me.criteriaLayoutPanel.ResumeLayout(False)
        Me.criteriaLayoutPanel.PerformLayout()
        Me.pnlClientSelect.ResumeLayout(False)
        Me.pnlClientSelect.PerformLayout()
        Me.pnlDateSelect.ResumeLayout(False)
        Me.pnlDateSelect.PerformLayout()
        Me.staffLayoutPanel.ResumeLayout(False)
        Me.staffLayoutPanel.PerformLayout()
        CType(Me.grdStaff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.jobsLayoutPanel.ResumeLayout(False)
        Me.jobsLayoutPanel.PerformLayout()
        CType(Me.grdJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.taskTypeLayoutPanel.ResumeLayout(False)
        Me.taskTypeLayoutPanel.PerformLayout()
        CType(Me.grdTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribbon_Reports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.reportsLayoutPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
