Partial Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Layout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim Layout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim Layout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim Layout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimesheetGridView))
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim Layout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.grdTimesheets = New Janus.Windows.GridEX.GridEX()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTotalAmt = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNonChargeableAmt = New System.Windows.Forms.Label()
        Me.lblChargeableAmt = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblWorkSummary = New System.Windows.Forms.Label()
        Me.ribTimesheets = New Janus.Windows.Ribbon.Ribbon()
        Me.pnlDates = New System.Windows.Forms.Panel()
        Me.calStartDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblEndTime = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.calEndDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.rbtTimesheets = New Janus.Windows.Ribbon.RibbonTab()
        Me.grpEdit = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_NewEntry = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnDeleteTimesheet = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnUnpassTimesheets = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnPassTimesheets = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_RefreshGrid = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnDisbursementEntry = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnSave = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnChargeableEntry = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnNonChargeable = New Janus.Windows.Ribbon.ButtonCommand()
        Me.grpDateRange = New Janus.Windows.Ribbon.RibbonGroup()
        Me.contDates = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.ribView = New Janus.Windows.Ribbon.RibbonGroup()
        Me.cboView = New Janus.Windows.Ribbon.ComboBoxCommand()
        Me.cboWeekNos = New Janus.Windows.Ribbon.ComboBoxCommand()
        Me.cboYears = New Janus.Windows.Ribbon.ComboBoxCommand()
        Me.grpFilter = New Janus.Windows.Ribbon.RibbonGroup()
        Me.lbl_StaffFilter = New Janus.Windows.Ribbon.LabelCommand()
        Me.cboStaff = New Janus.Windows.Ribbon.ComboBoxCommand()
        Me.grpLayout = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_ResetGridLayout = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_UpdateLayout = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_SaveLayout = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_LoadLayout = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_SetLayout = New Janus.Windows.Ribbon.ButtonCommand()
        Me.cboLayoutView = New Janus.Windows.Ribbon.ComboBoxCommand()
        Me.grpPrint = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_PrintWeekly = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_WIPReport = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_PrintPreview = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Export = New Janus.Windows.Ribbon.ButtonCommand()
        Me.grdDailyBreakdown = New Janus.Windows.GridEX.GridEX()
        Me.lblTotalUserTime = New System.Windows.Forms.Label()
        Me.lblMaxTime = New System.Windows.Forms.Label()
        Me.Label_Recs = New System.Windows.Forms.Label()
        Me.lbl_NumRecs = New System.Windows.Forms.Label()
        Me.lblTotalUserRemaining = New System.Windows.Forms.Label()
        Me.lblTimeRemaining = New System.Windows.Forms.Label()
        Me.lbl_StaffName = New System.Windows.Forms.Label()
        Me.lblChargeableAmount = New System.Windows.Forms.Label()
        Me.lbl_NumberOfUnits = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.lblUnits = New System.Windows.Forms.Label()
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.pnlDateRange = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboWeekly2 = New Janus.Windows.Ribbon.ComboBoxCommand()
        Me.chkWeeklyTimesheets2 = New Janus.Windows.Ribbon.CheckBoxCommand()
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.frmSaveTimesheets = New System.Windows.Forms.SaveFileDialog()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.pnlSummary = New System.Windows.Forms.TableLayoutPanel()
        Me.bwkrTimesheets = New System.ComponentModel.BackgroundWorker()
        CType(Me.grdTimesheets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribTimesheets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ribTimesheets.SuspendLayout()
        Me.pnlDates.SuspendLayout()
        CType(Me.grdDailyBreakdown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdTimesheets
        '
        Me.grdTimesheets.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdTimesheets.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdTimesheets.AlternatingColors = True
        Me.grdTimesheets.AlternatingRowFormatStyle.ForeColor = System.Drawing.Color.Black
        Me.grdTimesheets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTimesheets.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.grdTimesheets.FilterMode = Janus.Windows.GridEX.FilterMode.[Automatic]
        Me.grdTimesheets.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdTimesheets.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.grdTimesheets.ImageList = Me.ImageList1
        Layout1.Description = "BasicLayout"
        Layout1.Key = "layout1"
        Layout1.LayoutString = resources.GetString("grdTimesheets_Layout_0.LayoutString")
        Layout1.Tag = "a"
        Layout2.Description = "EnhancedLayout"
        Layout2.IsCurrentLayout = True
        Layout2.Key = "layout2"
        Layout2.LayoutString = resources.GetString("grdTimesheets_Layout_1.LayoutString")
        Layout2.Tag = "b"
        Layout3.Description = "Summary Layout"
        Layout3.Key = "layoutsummary"
        Layout3.LayoutString = resources.GetString("grdTimesheets_Layout_2.LayoutString")
        Layout3.Tag = "c"
        Layout4.Description = "Timesheet Manager Layout"
        Layout4.Key = "layouttimemanager"
        Layout4.LayoutString = resources.GetString("grdTimesheets_Layout_3.LayoutString")
        Layout4.Tag = "d"
        Me.grdTimesheets.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {Layout1, Layout2, Layout3, Layout4})
        Me.grdTimesheets.Location = New System.Drawing.Point(0, 144)
        Me.grdTimesheets.Name = "grdTimesheets"
        Me.grdTimesheets.NewRowEnterKeyBehavior = Janus.Windows.GridEX.NewRowEnterKeyBehavior.ColumnSelection
        Me.grdTimesheets.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.grdTimesheets.Size = New System.Drawing.Size(1236, 328)
        Me.grdTimesheets.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "people.ico")
        Me.ImageList1.Images.SetKeyName(1, "pinion.ico")
        Me.ImageList1.Images.SetKeyName(2, "calendar.ico")
        Me.ImageList1.Images.SetKeyName(3, "update.ico")
        Me.ImageList1.Images.SetKeyName(4, "add.ico")
        Me.ImageList1.Images.SetKeyName(5, "delete.ico")
        Me.ImageList1.Images.SetKeyName(6, "new.ico")
        Me.ImageList1.Images.SetKeyName(7, "modify.ico")
        Me.ImageList1.Images.SetKeyName(8, "accounts.png")
        Me.ImageList1.Images.SetKeyName(9, "clientmanager_large.png")
        Me.ImageList1.Images.SetKeyName(10, "company_secretary.png")
        Me.ImageList1.Images.SetKeyName(11, "service_large.png")
        Me.ImageList1.Images.SetKeyName(12, "tax.png")
        Me.ImageList1.Images.SetKeyName(13, "timesheet_small.png")
        Me.ImageList1.Images.SetKeyName(14, "tasks_small.png")
        Me.ImageList1.Images.SetKeyName(15, "diary.png")
        Me.ImageList1.Images.SetKeyName(16, "process.png")
        Me.ImageList1.Images.SetKeyName(17, "save.png")
        Me.ImageList1.Images.SetKeyName(18, "download.png")
        Me.ImageList1.Images.SetKeyName(19, "document_print_preview.png")
        Me.ImageList1.Images.SetKeyName(20, "printer.png")
        Me.ImageList1.Images.SetKeyName(21, "free.png")
        Me.ImageList1.Images.SetKeyName(22, "tick.ico")
        Me.ImageList1.Images.SetKeyName(23, "cross.ico")
        Me.ImageList1.Images.SetKeyName(24, "printer_2.ico")
        Me.ImageList1.Images.SetKeyName(25, "emblem_print.ico")
        Me.ImageList1.Images.SetKeyName(26, "gtk_print_preview.ico")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(430, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 14)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Total time -"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalAmt
        '
        Me.lblTotalAmt.AutoSize = True
        Me.lblTotalAmt.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTotalAmt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmt.Location = New System.Drawing.Point(514, 108)
        Me.lblTotalAmt.Name = "lblTotalAmt"
        Me.lblTotalAmt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTotalAmt.Size = New System.Drawing.Size(50, 14)
        Me.lblTotalAmt.TabIndex = 8
        Me.lblTotalAmt.Text = "hh:mm"
        Me.lblTotalAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(327, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(181, 14)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Total non-chargeable time -"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNonChargeableAmt
        '
        Me.lblNonChargeableAmt.AutoSize = True
        Me.lblNonChargeableAmt.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNonChargeableAmt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonChargeableAmt.Location = New System.Drawing.Point(514, 74)
        Me.lblNonChargeableAmt.Name = "lblNonChargeableAmt"
        Me.lblNonChargeableAmt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblNonChargeableAmt.Size = New System.Drawing.Size(50, 14)
        Me.lblNonChargeableAmt.TabIndex = 7
        Me.lblNonChargeableAmt.Text = "hh:mm"
        Me.lblNonChargeableAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblChargeableAmt
        '
        Me.lblChargeableAmt.AutoSize = True
        Me.lblChargeableAmt.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblChargeableAmt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChargeableAmt.Location = New System.Drawing.Point(514, 40)
        Me.lblChargeableAmt.Name = "lblChargeableAmt"
        Me.lblChargeableAmt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblChargeableAmt.Size = New System.Drawing.Size(50, 14)
        Me.lblChargeableAmt.TabIndex = 6
        Me.lblChargeableAmt.Text = "hh:mm"
        Me.lblChargeableAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(356, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 14)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Total chargeable time -"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWorkSummary
        '
        Me.lblWorkSummary.AutoSize = True
        Me.lblWorkSummary.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkSummary.Location = New System.Drawing.Point(3, 0)
        Me.lblWorkSummary.Name = "lblWorkSummary"
        Me.lblWorkSummary.Size = New System.Drawing.Size(115, 14)
        Me.lblWorkSummary.TabIndex = 12
        Me.lblWorkSummary.Text = "Work Summary:"
        '
        'ribTimesheets
        '
        Me.ribTimesheets.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>" & _
    "File</Text></BackstageMenu>"
        Me.ribTimesheets.Controls.Add(Me.pnlDates)
        Me.ribTimesheets.HelpButton.Image = CType(resources.GetObject("ribTimesheets.HelpButton.Image"), System.Drawing.Image)
        Me.ribTimesheets.HelpButton.Key = "HelpButton"
        Me.ribTimesheets.ImageList = Me.ImageList1
        Me.ribTimesheets.Location = New System.Drawing.Point(0, 0)
        Me.ribTimesheets.Name = "ribTimesheets"
        Me.ribTimesheets.ShowShortcutInMenus = True
        Me.ribTimesheets.ShowShortcutInToolTips = True
        Me.ribTimesheets.Size = New System.Drawing.Size(1236, 144)
        Me.ribTimesheets.SuperTipComponent.AutoPopDelay = 2000
        Me.ribTimesheets.SuperTipComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ribTimesheets.SuperTipComponent.ImageList = Me.ImageList1
        Me.ribTimesheets.TabIndex = 2
        Me.ribTimesheets.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rbtTimesheets})
        Me.ribTimesheets.Text = ""
        Me.ribTimesheets.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'pnlDates
        '
        Me.pnlDates.BackColor = System.Drawing.Color.Transparent
        Me.pnlDates.Controls.Add(Me.calStartDate)
        Me.pnlDates.Controls.Add(Me.lblEndTime)
        Me.pnlDates.Controls.Add(Me.lblStartTime)
        Me.pnlDates.Controls.Add(Me.calEndDate)
        Me.pnlDates.Location = New System.Drawing.Point(220, 62)
        Me.pnlDates.Name = "pnlDates"
        Me.pnlDates.Size = New System.Drawing.Size(425, 58)
        Me.pnlDates.TabIndex = 10
        '
        'calStartDate
        '
        Me.calStartDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
        Me.calStartDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.calStartDate.Location = New System.Drawing.Point(43, 17)
        Me.calStartDate.Name = "calStartDate"
        Me.calStartDate.Size = New System.Drawing.Size(119, 20)
        Me.calStartDate.TabIndex = 0
        Me.calStartDate.Value = New Date(2015, 2, 13, 0, 0, 0, 0)
        '
        'lblEndTime
        '
        Me.lblEndTime.AutoSize = True
        Me.lblEndTime.Location = New System.Drawing.Point(169, 21)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(20, 13)
        Me.lblEndTime.TabIndex = 3
        Me.lblEndTime.Text = "To"
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.Location = New System.Drawing.Point(7, 21)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(30, 13)
        Me.lblStartTime.TabIndex = 2
        Me.lblStartTime.Text = "From"
        '
        'calEndDate
        '
        Me.calEndDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
        Me.calEndDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.calEndDate.Location = New System.Drawing.Point(195, 17)
        Me.calEndDate.Name = "calEndDate"
        Me.calEndDate.Size = New System.Drawing.Size(119, 20)
        Me.calEndDate.TabIndex = 1
        Me.calEndDate.Value = New Date(2015, 2, 13, 0, 0, 0, 0)
        '
        'rbtTimesheets
        '
        Me.rbtTimesheets.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.grpEdit, Me.grpDateRange, Me.ribView, Me.grpFilter, Me.grpLayout, Me.grpPrint})
        Me.rbtTimesheets.Key = "lanviRiasheets"
        Me.rbtTimesheets.Name = "rbtTimesheets"
        Me.rbtTimesheets.Text = "Timesheets"
        '
        'grpEdit
        '
        Me.grpEdit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_NewEntry, Me.btnDeleteTimesheet, Me.btnUnpassTimesheets, Me.btnPassTimesheets, Me.btn_RefreshGrid, Me.SeparatorCommand2, Me.btnDisbursementEntry, Me.btnSave, Me.btnChargeableEntry, Me.btnNonChargeable})
        Me.grpEdit.DialogButtonSuperTipSettings.ImageListProvider = Me.grpEdit
        Me.grpEdit.ImageKey = ""
        Me.grpEdit.Key = "grpedit"
        Me.grpEdit.Name = "grpEdit"
        Me.grpEdit.Text = "Actions"
        '
        'btn_NewEntry
        '
        Me.btn_NewEntry.Image = CType(resources.GetObject("btn_NewEntry.Image"), System.Drawing.Image)
        Me.btn_NewEntry.Key = "btn_newentry"
        Me.btn_NewEntry.Name = "btn_NewEntry"
        Me.btn_NewEntry.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.btn_NewEntry.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Add Timesheet" & _
    " (Ctrl + A)</HeaderText><Text>Adds a new timesheet entry to the bottom of the gri" & _
    "d.</Text></SupertipSettings>"
        Me.btn_NewEntry.Text = "Add"
        '
        'btnDeleteTimesheet
        '
        Me.btnDeleteTimesheet.Image = CType(resources.GetObject("btnDeleteTimesheet.Image"), System.Drawing.Image)
        Me.btnDeleteTimesheet.Key = "ButtonCommand1"
        Me.btnDeleteTimesheet.Name = "btnDeleteTimesheet"
        Me.btnDeleteTimesheet.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.btnDeleteTimesheet.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Delete Timesh" & _
    "eet (Ctrl + D)</HeaderText><Text>Deletes the highlighted timesheet entry.</Text><" & _
    "/SupertipSettings>"
        Me.btnDeleteTimesheet.Text = "Delete"
        '
        'btnUnpassTimesheets
        '
        Me.btnUnpassTimesheets.Image = CType(resources.GetObject("btnUnpassTimesheets.Image"), System.Drawing.Image)
        Me.btnUnpassTimesheets.Key = "keyUnpass"
        Me.btnUnpassTimesheets.Name = "btnUnpassTimesheets"
        Me.btnUnpassTimesheets.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.btnUnpassTimesheets.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btnUnpassTimesheets.Style = Janus.Windows.Ribbon.CommandStyle.Image
        Me.btnUnpassTimesheets.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Unpass Time" & _
    "sheets (Ctrl + U)</HeaderText><Text>Unticks the timesheets on the grid.</Text></S" & _
    "upertipSettings>"
        Me.btnUnpassTimesheets.Text = "Unpass All"
        '
        'btnPassTimesheets
        '
        Me.btnPassTimesheets.Image = CType(resources.GetObject("btnPassTimesheets.Image"), System.Drawing.Image)
        Me.btnPassTimesheets.Key = "keyPass"
        Me.btnPassTimesheets.Name = "btnPassTimesheets"
        Me.btnPassTimesheets.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btnPassTimesheets.Style = Janus.Windows.Ribbon.CommandStyle.Image
        Me.btnPassTimesheets.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Pass Timeshee" & _
    "ts (Ctrl + P)</HeaderText><Text>Ticks all the timesheets on the grid.</Text></Sup" & _
    "ertipSettings>"
        Me.btnPassTimesheets.Text = "Pass All"
        '
        'btn_RefreshGrid
        '
        Me.btn_RefreshGrid.Icon = CType(resources.GetObject("btn_RefreshGrid.Icon"), System.Drawing.Icon)
        Me.btn_RefreshGrid.Key = "btn_refreshgrid"
        Me.btn_RefreshGrid.Name = "btn_RefreshGrid"
        Me.btn_RefreshGrid.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal_WithImageAndTextBelow
        Me.btn_RefreshGrid.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Refresh The " & _
    "Grid</HeaderText><Text>Gets timesheets from the database and displays them on th" & _
    "e grid.</Text></SupertipSettings>"
        Me.btn_RefreshGrid.Text = "Refresh"
        '
        'SeparatorCommand2
        '
        Me.SeparatorCommand2.Key = "SeparatorCommand2"
        Me.SeparatorCommand2.Name = "SeparatorCommand2"
        Me.SeparatorCommand2.Visible = False
        '
        'btnDisbursementEntry
        '
        Me.btnDisbursementEntry.ImageIndex = 12
        Me.btnDisbursementEntry.Key = "keyDisbursement"
        Me.btnDisbursementEntry.Name = "btnDisbursementEntry"
        Me.btnDisbursementEntry.Shortcut = System.Windows.Forms.Shortcut.Ctrl3
        Me.btnDisbursementEntry.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btnDisbursementEntry.Style = Janus.Windows.Ribbon.CommandStyle.Image
        Me.btnDisbursementEntry.Text = "New disbursment "
        Me.btnDisbursementEntry.Visible = False
        '
        'btnSave
        '
        Me.btnSave.ImageIndex = 17
        Me.btnSave.Key = "keySave"
        Me.btnSave.Name = "btnSave"
        Me.btnSave.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btnSave.Style = Janus.Windows.Ribbon.CommandStyle.Image
        Me.btnSave.Text = "Save "
        Me.btnSave.Visible = False
        '
        'btnChargeableEntry
        '
        Me.btnChargeableEntry.ImageIndex = 0
        Me.btnChargeableEntry.Key = "keyChargeable"
        Me.btnChargeableEntry.Name = "btnChargeableEntry"
        Me.btnChargeableEntry.Shortcut = System.Windows.Forms.Shortcut.Ctrl1
        Me.btnChargeableEntry.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btnChargeableEntry.Style = Janus.Windows.Ribbon.CommandStyle.Image
        Me.btnChargeableEntry.Text = "New charge"
        Me.btnChargeableEntry.Visible = False
        '
        'btnNonChargeable
        '
        Me.btnNonChargeable.ImageIndex = 21
        Me.btnNonChargeable.Key = "keyNonChargeable"
        Me.btnNonChargeable.Name = "btnNonChargeable"
        Me.btnNonChargeable.Shortcut = System.Windows.Forms.Shortcut.Ctrl2
        Me.btnNonChargeable.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btnNonChargeable.Style = Janus.Windows.Ribbon.CommandStyle.Image
        Me.btnNonChargeable.Text = "New non charge"
        Me.btnNonChargeable.Visible = False
        '
        'grpDateRange
        '
        Me.grpDateRange.CenterItems = True
        Me.grpDateRange.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.contDates})
        Me.grpDateRange.DialogButtonSuperTipSettings.ImageListProvider = Me.grpDateRange
        Me.grpDateRange.ImageKey = ""
        Me.grpDateRange.Key = "ribdaterange"
        Me.grpDateRange.Name = "grpDateRange"
        Me.grpDateRange.Text = "Date Range"
        '
        'contDates
        '
        Me.contDates.Control = Me.pnlDates
        Me.contDates.ControlWidth = 425
        Me.contDates.Key = "ContainerControlCommand3"
        Me.contDates.Name = "contDates"
        '
        'ribView
        '
        Me.ribView.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.cboView, Me.cboWeekNos, Me.cboYears})
        Me.ribView.DialogButtonSuperTipSettings.ImageListProvider = Me.ribView
        Me.ribView.ImageKey = ""
        Me.ribView.Key = "rivview"
        Me.ribView.Name = "ribView"
        Me.ribView.Text = "View"
        '
        'cboView
        '
        Me.cboView.ComboBox.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboView.ComboBox.Location = New System.Drawing.Point(652, 59)
        Me.cboView.ComboBox.Name = ""
        Me.cboView.ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboView.ComboBox.Size = New System.Drawing.Size(150, 20)
        Me.cboView.ComboBox.TabIndex = 11
        Me.cboView.ComboBox.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        Me.cboView.ControlWidth = 150
        Me.cboView.Key = "ComboBoxCommand1"
        Me.cboView.Name = "cboView"
        Me.cboView.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Select Time" & _
    "sheet View</HeaderText><Text>Determines which view is displayed on the grid.</Tex" & _
    "t></SupertipSettings>"
        '
        'cboWeekNos
        '
        Me.cboWeekNos.ComboBox.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboWeekNos.ComboBox.Location = New System.Drawing.Point(652, 81)
        Me.cboWeekNos.ComboBox.Name = ""
        Me.cboWeekNos.ComboBox.Size = New System.Drawing.Size(150, 20)
        Me.cboWeekNos.ComboBox.TabIndex = 12
        Me.cboWeekNos.ComboBox.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        Me.cboWeekNos.ControlWidth = 150
        Me.cboWeekNos.Key = "cboWeekNos"
        Me.cboWeekNos.Name = "cboWeekNos"
        Me.cboWeekNos.SupertipSettingsData = resources.GetString("cboWeekNos.SupertipSettingsData")
        '
        'cboYears
        '
        Me.cboYears.ComboBox.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboYears.ComboBox.Location = New System.Drawing.Point(652, 103)
        Me.cboYears.ComboBox.Name = ""
        Me.cboYears.ComboBox.Size = New System.Drawing.Size(150, 20)
        Me.cboYears.ComboBox.TabIndex = 13
        Me.cboYears.ComboBox.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        Me.cboYears.ControlWidth = 150
        Me.cboYears.Key = "cboyears"
        Me.cboYears.Name = "cboYears"
        Me.cboYears.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Select Year " & _
    "(Ctrl + Y)</HeaderText><Text>Filters the timesheets to display those for the year" & _
    " selected.</Text></SupertipSettings>"
        '
        'grpFilter
        '
        Me.grpFilter.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.lbl_StaffFilter, Me.cboStaff})
        Me.grpFilter.DialogButtonSuperTipSettings.ImageListProvider = Me.grpFilter
        Me.grpFilter.ImageKey = ""
        Me.grpFilter.ItemsSpace = 2
        Me.grpFilter.Key = "grpfilter"
        Me.grpFilter.Name = "grpFilter"
        Me.grpFilter.Text = "Filter"
        '
        'lbl_StaffFilter
        '
        Me.lbl_StaffFilter.Key = "LabelCommand1"
        Me.lbl_StaffFilter.Name = "lbl_StaffFilter"
        Me.lbl_StaffFilter.Text = "Staff "
        '
        'cboStaff
        '
        Me.cboStaff.ComboBox.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboStaff.ComboBox.Location = New System.Drawing.Point(809, 83)
        Me.cboStaff.ComboBox.Name = ""
        Me.cboStaff.ComboBox.Size = New System.Drawing.Size(175, 20)
        Me.cboStaff.ComboBox.TabIndex = 13
        Me.cboStaff.ComboBox.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        Me.cboStaff.ControlWidth = 175
        Me.cboStaff.Key = "cbostaff"
        Me.cboStaff.Name = "cboStaff"
        Me.cboStaff.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Select Staff" & _
    " Member (Ctrl + S)</HeaderText><Text>Filter the timesheets by staff member.</Text>" & _
    "</SupertipSettings>"
        '
        'grpLayout
        '
        Me.grpLayout.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_ResetGridLayout, Me.btn_UpdateLayout, Me.btn_SaveLayout, Me.btn_LoadLayout, Me.btn_SetLayout, Me.cboLayoutView})
        Me.grpLayout.DialogButtonSuperTipSettings.ImageListProvider = Me.grpLayout
        Me.grpLayout.ImageKey = ""
        Me.grpLayout.Key = "grplayout"
        Me.grpLayout.Name = "grpLayout"
        Me.grpLayout.Text = "Layout"
        '
        'btn_ResetGridLayout
        '
        Me.btn_ResetGridLayout.Key = "btn_resetgridlayout"
        Me.btn_ResetGridLayout.LargeImage = CType(resources.GetObject("btn_ResetGridLayout.LargeImage"), System.Drawing.Image)
        Me.btn_ResetGridLayout.Name = "btn_ResetGridLayout"
        Me.btn_ResetGridLayout.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal_WithImageAndTextBelow
        Me.btn_ResetGridLayout.SupertipSettingsData = resources.GetString("btn_ResetGridLayout.SupertipSettingsData")
        Me.btn_ResetGridLayout.Text = "Reset "
        '
        'btn_UpdateLayout
        '
        Me.btn_UpdateLayout.Key = "updatelayout"
        Me.btn_UpdateLayout.Name = "btn_UpdateLayout"
        Me.btn_UpdateLayout.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btn_UpdateLayout.Text = "Update Layout"
        '
        'btn_SaveLayout
        '
        Me.btn_SaveLayout.Key = "savelayout"
        Me.btn_SaveLayout.Name = "btn_SaveLayout"
        Me.btn_SaveLayout.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btn_SaveLayout.Text = "Save Layout"
        '
        'btn_LoadLayout
        '
        Me.btn_LoadLayout.Key = "loadlayout"
        Me.btn_LoadLayout.Name = "btn_LoadLayout"
        Me.btn_LoadLayout.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btn_LoadLayout.Text = "Load Layout"
        '
        'btn_SetLayout
        '
        Me.btn_SetLayout.Key = "setlayout"
        Me.btn_SetLayout.Name = "btn_SetLayout"
        Me.btn_SetLayout.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btn_SetLayout.Text = "Set Layout"
        '
        'cboLayoutView
        '
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Weekly 1"
        UiComboBoxItem1.Value = "wk1"
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Weekly 2"
        UiComboBoxItem2.Value = "wk2"
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Summary"
        UiComboBoxItem3.Value = "sum"
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        UiComboBoxItem4.Text = "Time Manager"
        UiComboBoxItem4.Value = "man"
        Me.cboLayoutView.ComboBox.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2, UiComboBoxItem3, UiComboBoxItem4})
        Me.cboLayoutView.ComboBox.Location = New System.Drawing.Point(1114, 81)
        Me.cboLayoutView.ComboBox.Name = ""
        Me.cboLayoutView.ComboBox.Size = New System.Drawing.Size(100, 20)
        Me.cboLayoutView.ComboBox.TabIndex = 14
        Me.cboLayoutView.ComboBox.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        Me.cboLayoutView.Key = "cbolayoutview"
        Me.cboLayoutView.Name = "cboLayoutView"
        '
        'grpPrint
        '
        Me.grpPrint.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_PrintWeekly, Me.btn_WIPReport, Me.btn_PrintPreview, Me.btn_Export})
        Me.grpPrint.DialogButtonSuperTipSettings.ImageListProvider = Me.grpPrint
        Me.grpPrint.ImageKey = ""
        Me.grpPrint.Key = "keyPrintGroup"
        Me.grpPrint.Name = "grpPrint"
        Me.grpPrint.Text = "Output"
        '
        'btn_PrintWeekly
        '
        Me.btn_PrintWeekly.Image = CType(resources.GetObject("btn_PrintWeekly.Image"), System.Drawing.Image)
        Me.btn_PrintWeekly.Key = "btn_printweekly"
        Me.btn_PrintWeekly.Name = "btn_PrintWeekly"
        Me.btn_PrintWeekly.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal_WithImageAndTextBelow
        Me.btn_PrintWeekly.SupertipSettingsData = resources.GetString("btn_PrintWeekly.SupertipSettingsData")
        Me.btn_PrintWeekly.Text = "Weekly Report"
        '
        'btn_WIPReport
        '
        Me.btn_WIPReport.Image = CType(resources.GetObject("btn_WIPReport.Image"), System.Drawing.Image)
        Me.btn_WIPReport.Key = "ButtonCommand1"
        Me.btn_WIPReport.Name = "btn_WIPReport"
        Me.btn_WIPReport.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btn_WIPReport.Text = "WIP Report"
        '
        'btn_PrintPreview
        '
        Me.btn_PrintPreview.Image = CType(resources.GetObject("btn_PrintPreview.Image"), System.Drawing.Image)
        Me.btn_PrintPreview.Key = "keyPrint"
        Me.btn_PrintPreview.Name = "btn_PrintPreview"
        Me.btn_PrintPreview.Shortcut = System.Windows.Forms.Shortcut.ShiftF1
        Me.btn_PrintPreview.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btn_PrintPreview.Style = Janus.Windows.Ribbon.CommandStyle.Image
        Me.btn_PrintPreview.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Print Previe" & _
    "w The Grid (Shift + F1)</HeaderText><Text>Print previews the grid output.</Text><" & _
    "/SupertipSettings>"
        Me.btn_PrintPreview.Text = "Grid"
        '
        'btn_Export
        '
        Me.btn_Export.Image = CType(resources.GetObject("btn_Export.Image"), System.Drawing.Image)
        Me.btn_Export.Key = "btn_export"
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Shortcut = System.Windows.Forms.Shortcut.ShiftF2
        Me.btn_Export.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Normal
        Me.btn_Export.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Export to E" & _
    "xcel (Shift + F2)</HeaderText><Text>Exports the grid output to excel spreadsheet." & _
    "</Text></SupertipSettings>"
        Me.btn_Export.Text = "Excel"
        '
        'grdDailyBreakdown
        '
        Me.grdDailyBreakdown.ColumnAutoResize = True
        Layout5.LayoutString = resources.GetString("grdDailyBreakdown_DesignTimeLayout.LayoutString")
        Me.grdDailyBreakdown.DesignTimeLayout = Layout5
        Me.grdDailyBreakdown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdDailyBreakdown.Font = New System.Drawing.Font("Arial Narrow", 8.25!)
        Me.grdDailyBreakdown.GroupByBoxVisible = False
        Me.grdDailyBreakdown.Location = New System.Drawing.Point(697, 3)
        Me.grdDailyBreakdown.Name = "grdDailyBreakdown"
        Me.pnlSummary.SetRowSpan(Me.grdDailyBreakdown, 11)
        Me.grdDailyBreakdown.ScrollBars = Janus.Windows.GridEX.ScrollBars.None
        Me.grdDailyBreakdown.Size = New System.Drawing.Size(536, 184)
        Me.grdDailyBreakdown.TabIndex = 13
        Me.grdDailyBreakdown.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        '
        'lblTotalUserTime
        '
        Me.lblTotalUserTime.AutoSize = True
        Me.lblTotalUserTime.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblTotalUserTime.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalUserTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotalUserTime.Location = New System.Drawing.Point(3, 74)
        Me.lblTotalUserTime.Name = "lblTotalUserTime"
        Me.lblTotalUserTime.Size = New System.Drawing.Size(132, 14)
        Me.lblTotalUserTime.TabIndex = 4
        Me.lblTotalUserTime.Text = "Accountable hours -"
        Me.lblTotalUserTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaxTime
        '
        Me.lblMaxTime.AutoSize = True
        Me.lblMaxTime.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblMaxTime.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxTime.Location = New System.Drawing.Point(141, 74)
        Me.lblMaxTime.Name = "lblMaxTime"
        Me.lblMaxTime.Size = New System.Drawing.Size(50, 14)
        Me.lblMaxTime.TabIndex = 10
        Me.lblMaxTime.Text = "hh:mm"
        Me.lblMaxTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Recs
        '
        Me.Label_Recs.AutoSize = True
        Me.Label_Recs.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label_Recs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Recs.Location = New System.Drawing.Point(3, 142)
        Me.Label_Recs.Name = "Label_Recs"
        Me.Label_Recs.Size = New System.Drawing.Size(132, 14)
        Me.Label_Recs.TabIndex = 19
        Me.Label_Recs.Text = "Number of records -"
        '
        'lbl_NumRecs
        '
        Me.lbl_NumRecs.AutoSize = True
        Me.lbl_NumRecs.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_NumRecs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NumRecs.Location = New System.Drawing.Point(141, 142)
        Me.lbl_NumRecs.Name = "lbl_NumRecs"
        Me.lbl_NumRecs.Size = New System.Drawing.Size(15, 14)
        Me.lbl_NumRecs.TabIndex = 20
        Me.lbl_NumRecs.Text = "0"
        Me.lbl_NumRecs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalUserRemaining
        '
        Me.lblTotalUserRemaining.AutoSize = True
        Me.lblTotalUserRemaining.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblTotalUserRemaining.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalUserRemaining.Location = New System.Drawing.Point(24, 108)
        Me.lblTotalUserRemaining.Name = "lblTotalUserRemaining"
        Me.lblTotalUserRemaining.Size = New System.Drawing.Size(111, 14)
        Me.lblTotalUserRemaining.TabIndex = 11
        Me.lblTotalUserRemaining.Text = "Time remaining -"
        Me.lblTotalUserRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTimeRemaining
        '
        Me.lblTimeRemaining.AutoSize = True
        Me.lblTimeRemaining.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTimeRemaining.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeRemaining.Location = New System.Drawing.Point(141, 108)
        Me.lblTimeRemaining.Name = "lblTimeRemaining"
        Me.lblTimeRemaining.Size = New System.Drawing.Size(15, 14)
        Me.lblTimeRemaining.TabIndex = 18
        Me.lblTimeRemaining.Text = "0"
        Me.lblTimeRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_StaffName
        '
        Me.lbl_StaffName.AutoSize = True
        Me.lbl_StaffName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_StaffName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StaffName.Location = New System.Drawing.Point(141, 40)
        Me.lbl_StaffName.Name = "lbl_StaffName"
        Me.lbl_StaffName.Size = New System.Drawing.Size(42, 14)
        Me.lbl_StaffName.TabIndex = 20
        Me.lbl_StaffName.Text = "name"
        '
        'lblChargeableAmount
        '
        Me.lblChargeableAmount.AutoSize = True
        Me.lblChargeableAmount.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblChargeableAmount.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChargeableAmount.Location = New System.Drawing.Point(514, 176)
        Me.lblChargeableAmount.MaximumSize = New System.Drawing.Size(100, 0)
        Me.lblChargeableAmount.Name = "lblChargeableAmount"
        Me.lblChargeableAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblChargeableAmount.Size = New System.Drawing.Size(59, 14)
        Me.lblChargeableAmount.TabIndex = 24
        Me.lblChargeableAmount.Text = "0.00      "
        Me.lblChargeableAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_NumberOfUnits
        '
        Me.lbl_NumberOfUnits.AutoSize = True
        Me.lbl_NumberOfUnits.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_NumberOfUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NumberOfUnits.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NumberOfUnits.Location = New System.Drawing.Point(514, 142)
        Me.lbl_NumberOfUnits.MaximumSize = New System.Drawing.Size(100, 0)
        Me.lbl_NumberOfUnits.Name = "lbl_NumberOfUnits"
        Me.lbl_NumberOfUnits.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_NumberOfUnits.Size = New System.Drawing.Size(59, 14)
        Me.lbl_NumberOfUnits.TabIndex = 23
        Me.lbl_NumberOfUnits.Text = "0           "
        Me.lbl_NumberOfUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAmount.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(414, 176)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(94, 14)
        Me.lblAmount.TabIndex = 25
        Me.lblAmount.Text = "Total charge -"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnits
        '
        Me.lblUnits.AutoSize = True
        Me.lblUnits.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblUnits.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnits.Location = New System.Drawing.Point(426, 142)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(82, 14)
        Me.lblUnits.TabIndex = 22
        Me.lblUnits.Text = "Total units -"
        Me.lblUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.GridEX = Me.grdTimesheets
        Me.GridEXPrintDocument1.PrintCollapsedRows = False
        Me.GridEXPrintDocument1.PrintHierarchical = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.GridEXPrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'pnlDateRange
        '
        Me.pnlDateRange.Location = New System.Drawing.Point(505, 60)
        Me.pnlDateRange.Name = "pnlDateRange"
        Me.pnlDateRange.Size = New System.Drawing.Size(100, 22)
        Me.pnlDateRange.TabIndex = 10
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DateTimePicker2)
        Me.Panel3.Controls.Add(Me.DateTimePicker1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(495, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(100, 44)
        Me.Panel3.TabIndex = 10
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(81, 43)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(104, 20)
        Me.DateTimePicker2.TabIndex = 3
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(81, 15)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(104, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Start Time:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "End Time: "
        '
        'cboWeekly2
        '
        Me.cboWeekly2.ComboBox.Location = New System.Drawing.Point(830, 83)
        Me.cboWeekly2.ComboBox.Name = ""
        Me.cboWeekly2.ComboBox.Size = New System.Drawing.Size(100, 20)
        Me.cboWeekly2.ComboBox.TabIndex = 12
        Me.cboWeekly2.ComboBox.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.cboWeekly2.Key = "keyCboWeekly"
        Me.cboWeekly2.Name = "cboWeekly2"
        '
        'chkWeeklyTimesheets2
        '
        Me.chkWeeklyTimesheets2.CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.chkWeeklyTimesheets2.CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkWeeklyTimesheets2.CheckBox.Location = New System.Drawing.Point(830, 60)
        Me.chkWeeklyTimesheets2.CheckBox.Name = ""
        Me.chkWeeklyTimesheets2.CheckBox.ShowFocusRectangle = False
        Me.chkWeeklyTimesheets2.CheckBox.Size = New System.Drawing.Size(100, 22)
        Me.chkWeeklyTimesheets2.CheckBox.TabIndex = 11
        Me.chkWeeklyTimesheets2.CheckBox.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.chkWeeklyTimesheets2.Key = "keyChkWeekly"
        Me.chkWeeklyTimesheets2.Name = "chkWeeklyTimesheets2"
        Me.chkWeeklyTimesheets2.Text = "Weekly Timesheets"
        '
        'GridEXExporter1
        '
        Me.GridEXExporter1.GridEX = Me.grdTimesheets
        '
        'Label_Name
        '
        Me.Label_Name.AutoSize = True
        Me.Label_Name.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label_Name.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Name.Location = New System.Drawing.Point(83, 40)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(52, 14)
        Me.Label_Name.TabIndex = 21
        Me.Label_Name.Text = "Name -"
        '
        'pnlSummary
        '
        Me.pnlSummary.ColumnCount = 6
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.10721!))
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.75656!))
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.13623!))
        Me.pnlSummary.Controls.Add(Me.lblChargeableAmt, 3, 2)
        Me.pnlSummary.Controls.Add(Me.lblWorkSummary, 0, 0)
        Me.pnlSummary.Controls.Add(Me.Label7, 2, 2)
        Me.pnlSummary.Controls.Add(Me.grdDailyBreakdown, 5, 0)
        Me.pnlSummary.Controls.Add(Me.lblAmount, 2, 10)
        Me.pnlSummary.Controls.Add(Me.lblChargeableAmount, 3, 10)
        Me.pnlSummary.Controls.Add(Me.lblUnits, 2, 8)
        Me.pnlSummary.Controls.Add(Me.lbl_NumberOfUnits, 3, 8)
        Me.pnlSummary.Controls.Add(Me.Label5, 2, 6)
        Me.pnlSummary.Controls.Add(Me.lblTotalAmt, 3, 6)
        Me.pnlSummary.Controls.Add(Me.Label6, 2, 4)
        Me.pnlSummary.Controls.Add(Me.lblNonChargeableAmt, 3, 4)
        Me.pnlSummary.Controls.Add(Me.Label_Name, 0, 2)
        Me.pnlSummary.Controls.Add(Me.lbl_StaffName, 1, 2)
        Me.pnlSummary.Controls.Add(Me.lblTotalUserTime, 0, 4)
        Me.pnlSummary.Controls.Add(Me.lblTotalUserRemaining, 0, 6)
        Me.pnlSummary.Controls.Add(Me.lblMaxTime, 1, 4)
        Me.pnlSummary.Controls.Add(Me.lblTimeRemaining, 1, 6)
        Me.pnlSummary.Controls.Add(Me.lbl_NumRecs, 1, 8)
        Me.pnlSummary.Controls.Add(Me.Label_Recs, 0, 8)
        Me.pnlSummary.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSummary.Location = New System.Drawing.Point(0, 472)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.RowCount = 11
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlSummary.Size = New System.Drawing.Size(1236, 190)
        Me.pnlSummary.TabIndex = 14
        '
        'frmTimesheetGridView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1236, 662)
        Me.Controls.Add(Me.grdTimesheets)
        Me.Controls.Add(Me.pnlSummary)
        Me.Controls.Add(Me.ribTimesheets)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimesheetGridView"
        Me.Text = "Timesheets"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdTimesheets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribTimesheets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ribTimesheets.ResumeLayout(False)
        Me.pnlDates.ResumeLayout(False)
        Me.pnlDates.PerformLayout()
        CType(Me.grdDailyBreakdown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlSummary.ResumeLayout(False)
        Me.pnlSummary.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
