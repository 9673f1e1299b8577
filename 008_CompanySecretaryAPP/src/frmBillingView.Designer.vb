<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBillingView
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
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBillingView))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblInvoiceType = New System.Windows.Forms.Label()
        Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage()
        Me.grpBoxSessionReport = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton()
        Me.rb_InvoiceProfitsSummary = New Janus.Windows.EditControls.UIRadioButton()
        Me.rb_InvoiceTimesheets = New Janus.Windows.EditControls.UIRadioButton()
        Me.rb_InvoiceListingByRef = New Janus.Windows.EditControls.UIRadioButton()
        Me.rb_InvoiceListingByClient = New Janus.Windows.EditControls.UIRadioButton()
        Me.cboReportType = New Janus.Windows.EditControls.UIComboBox()
        Me.ccboEndDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccboStartDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ribBilling = New Janus.Windows.Ribbon.Ribbon()
        Me.rbtBilling = New Janus.Windows.Ribbon.RibbonTab()
        Me.grpBill = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_AddBill = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_ClearBill = New Janus.Windows.Ribbon.ButtonCommand()
        Me.grpSession = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btn_Suspend = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btn_Finish = New Janus.Windows.Ribbon.ButtonCommand()
        Me.lblBlank = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tblLayoutClientBill = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlClientDetail = New System.Windows.Forms.Panel()
        Me.lblClientID = New System.Windows.Forms.Label()
        Me.lblClientDetails = New System.Windows.Forms.Label()
        Me.tb_Client = New System.Windows.Forms.TextBox()
        Me.tabBilling = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.tblLayoutBilling = New System.Windows.Forms.TableLayoutPanel()
        Me.grdInvoices = New Janus.Windows.GridEX.GridEX()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlBillDetails = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_InvoiceType = New System.Windows.Forms.Label()
        Me.bt_Next = New Janus.Windows.EditControls.UIButton()
        Me.bt_ConfirmInvoice = New Janus.Windows.EditControls.UIButton()
        Me.ccboBillDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.tb_TimesheetTotal = New System.Windows.Forms.TextBox()
        Me.tb_BillTotal = New System.Windows.Forms.TextBox()
        Me.tb_InterimTotal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_BillNo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tb_Profit = New System.Windows.Forms.TextBox()
        Me.tb_BillNumber = New System.Windows.Forms.TextBox()
        Me.tb_Narrative = New System.Windows.Forms.TextBox()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.tblWIPLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.grdInterimInvoices = New Janus.Windows.GridEX.GridEX()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grdWIP = New Janus.Windows.GridEX.GridEX()
        Me.pnlAddWIPConfirm = New System.Windows.Forms.Panel()
        Me.bt_Back = New Janus.Windows.EditControls.UIButton()
        Me.cmdAddWIP = New Janus.Windows.EditControls.UIButton()
        Me.bt_ConfirmFinal = New Janus.Windows.EditControls.UIButton()
        Me.pnlWIPTotal = New System.Windows.Forms.Panel()
        Me.btn_SelectAll = New Janus.Windows.EditControls.UIButton()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.UiTabPage3.SuspendLayout()
        CType(Me.grpBoxSessionReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxSessionReport.SuspendLayout()
        CType(Me.ribBilling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblLayoutClientBill.SuspendLayout()
        Me.pnlClientDetail.SuspendLayout()
        CType(Me.tabBilling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabBilling.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        Me.tblLayoutBilling.SuspendLayout()
        CType(Me.grdInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBillDetails.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        Me.tblWIPLayout.SuspendLayout()
        CType(Me.grdInterimInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdWIP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddWIPConfirm.SuspendLayout()
        Me.pnlWIPTotal.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(104, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInvoiceType
        '
        Me.lblInvoiceType.AutoSize = True
        Me.lblInvoiceType.Location = New System.Drawing.Point(104, 81)
        Me.lblInvoiceType.Name = "lblInvoiceType"
        Me.lblInvoiceType.Size = New System.Drawing.Size(69, 13)
        Me.lblInvoiceType.TabIndex = 19
        Me.lblInvoiceType.Text = "Invoice Type"
        '
        'UiTabPage3
        '
        Me.UiTabPage3.Controls.Add(Me.grpBoxSessionReport)
        Me.UiTabPage3.Key = "keyReport"
        Me.UiTabPage3.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage3.Name = "UiTabPage3"
        Me.UiTabPage3.Size = New System.Drawing.Size(929, 480)
        Me.UiTabPage3.TabStop = True
        Me.UiTabPage3.Text = "Session Report"
        '
        'grpBoxSessionReport
        '
        Me.grpBoxSessionReport.BackColor = System.Drawing.Color.Transparent
        Me.grpBoxSessionReport.Controls.Add(Me.UiButton1)
        Me.grpBoxSessionReport.Controls.Add(Me.rb_InvoiceProfitsSummary)
        Me.grpBoxSessionReport.Controls.Add(Me.rb_InvoiceTimesheets)
        Me.grpBoxSessionReport.Controls.Add(Me.rb_InvoiceListingByRef)
        Me.grpBoxSessionReport.Controls.Add(Me.rb_InvoiceListingByClient)
        Me.grpBoxSessionReport.Controls.Add(Me.cboReportType)
        Me.grpBoxSessionReport.Controls.Add(Me.ccboEndDate)
        Me.grpBoxSessionReport.Controls.Add(Me.ccboStartDate)
        Me.grpBoxSessionReport.Location = New System.Drawing.Point(317, 82)
        Me.grpBoxSessionReport.Name = "grpBoxSessionReport"
        Me.grpBoxSessionReport.Size = New System.Drawing.Size(328, 322)
        Me.grpBoxSessionReport.TabIndex = 0
        Me.grpBoxSessionReport.Text = "Session Details"
        Me.grpBoxSessionReport.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'UiButton1
        '
        Me.UiButton1.Location = New System.Drawing.Point(89, 277)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(75, 23)
        Me.UiButton1.TabIndex = 7
        Me.UiButton1.Text = "Print"
        Me.UiButton1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rb_InvoiceProfitsSummary
        '
        Me.rb_InvoiceProfitsSummary.Location = New System.Drawing.Point(89, 234)
        Me.rb_InvoiceProfitsSummary.Name = "rb_InvoiceProfitsSummary"
        Me.rb_InvoiceProfitsSummary.Size = New System.Drawing.Size(212, 23)
        Me.rb_InvoiceProfitsSummary.TabIndex = 6
        Me.rb_InvoiceProfitsSummary.Text = "Invoice Profits / Loss (summary)"
        Me.rb_InvoiceProfitsSummary.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rb_InvoiceTimesheets
        '
        Me.rb_InvoiceTimesheets.Location = New System.Drawing.Point(89, 205)
        Me.rb_InvoiceTimesheets.Name = "rb_InvoiceTimesheets"
        Me.rb_InvoiceTimesheets.Size = New System.Drawing.Size(195, 23)
        Me.rb_InvoiceTimesheets.TabIndex = 5
        Me.rb_InvoiceTimesheets.Text = "Invoice Profit / Loss (detailed)"
        Me.rb_InvoiceTimesheets.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rb_InvoiceListingByRef
        '
        Me.rb_InvoiceListingByRef.Location = New System.Drawing.Point(89, 176)
        Me.rb_InvoiceListingByRef.Name = "rb_InvoiceListingByRef"
        Me.rb_InvoiceListingByRef.Size = New System.Drawing.Size(177, 23)
        Me.rb_InvoiceListingByRef.TabIndex = 4
        Me.rb_InvoiceListingByRef.Text = "Invoice Listing By Reference"
        Me.rb_InvoiceListingByRef.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rb_InvoiceListingByClient
        '
        Me.rb_InvoiceListingByClient.Checked = True
        Me.rb_InvoiceListingByClient.Location = New System.Drawing.Point(89, 146)
        Me.rb_InvoiceListingByClient.Name = "rb_InvoiceListingByClient"
        Me.rb_InvoiceListingByClient.Size = New System.Drawing.Size(177, 23)
        Me.rb_InvoiceListingByClient.TabIndex = 3
        Me.rb_InvoiceListingByClient.TabStop = True
        Me.rb_InvoiceListingByClient.Text = "Invoice Listing By Client"
        Me.rb_InvoiceListingByClient.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cboReportType
        '
        Me.cboReportType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.ImageKey = "keyPreview"
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Preview"
        UiComboBoxItem1.Value = CType(0, SByte)
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Print"
        UiComboBoxItem2.Value = CType(1, SByte)
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Excel"
        UiComboBoxItem3.Value = CType(2, SByte)
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        UiComboBoxItem4.Text = "Word"
        UiComboBoxItem4.Value = CType(3, SByte)
        UiComboBoxItem5.FormatStyle.Alpha = 0
        UiComboBoxItem5.IsSeparator = False
        UiComboBoxItem5.Text = "PDF"
        UiComboBoxItem5.Value = CType(4, SByte)
        Me.cboReportType.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2, UiComboBoxItem3, UiComboBoxItem4, UiComboBoxItem5})
        Me.cboReportType.Location = New System.Drawing.Point(89, 94)
        Me.cboReportType.Name = "cboReportType"
        Me.cboReportType.Size = New System.Drawing.Size(103, 20)
        Me.cboReportType.TabIndex = 2
        Me.cboReportType.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'ccboEndDate
        '
        Me.ccboEndDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.TabbedOffice2003
        Me.ccboEndDate.Location = New System.Drawing.Point(89, 68)
        Me.ccboEndDate.Name = "ccboEndDate"
        Me.ccboEndDate.Size = New System.Drawing.Size(103, 20)
        Me.ccboEndDate.TabIndex = 1
        Me.ccboEndDate.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.TabbedOffice2003
        '
        'ccboStartDate
        '
        Me.ccboStartDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.TabbedOffice2003
        Me.ccboStartDate.Location = New System.Drawing.Point(89, 41)
        Me.ccboStartDate.Name = "ccboStartDate"
        Me.ccboStartDate.Size = New System.Drawing.Size(103, 20)
        Me.ccboStartDate.TabIndex = 0
        Me.ccboStartDate.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.TabbedOffice2003
        '
        'ribBilling
        '
        Me.ribBilling.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>" & _
            "File</Text></BackstageMenu>"
        Me.ribBilling.HelpButton.Image = CType(resources.GetObject("ribBilling.HelpButton.Image"), System.Drawing.Image)
        Me.ribBilling.HelpButton.Key = "HelpButton"
        Me.ribBilling.Location = New System.Drawing.Point(0, 0)
        Me.ribBilling.Name = "ribBilling"
        Me.ribBilling.ShowShortcutInMenus = True
        Me.ribBilling.ShowShortcutInToolTips = True
        Me.ribBilling.Size = New System.Drawing.Size(1214, 144)
        Me.ribBilling.SuperTipComponent.AutoPopDelay = 2000
        Me.ribBilling.SuperTipComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ribBilling.SuperTipComponent.ImageList = Nothing
        Me.ribBilling.TabIndex = 0
        Me.ribBilling.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rbtBilling})
        Me.ribBilling.Text = ""
        Me.ribBilling.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'rbtBilling
        '
        Me.rbtBilling.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.grpBill, Me.grpSession})
        Me.rbtBilling.Key = "keyBilling"
        Me.rbtBilling.Name = "rbtBilling"
        Me.rbtBilling.Text = "Billing"
        '
        'grpBill
        '
        Me.grpBill.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_AddBill, Me.btn_ClearBill})
        Me.grpBill.DialogButtonSuperTipSettings.ImageListProvider = CType(Me.grpBill, Janus.Windows.Common.IImageListProvider)
        Me.grpBill.Key = "grpbill"
        Me.grpBill.Name = "grpBill"
        Me.grpBill.Text = "Edit"
        '
        'btn_AddBill
        '
        Me.btn_AddBill.Image = CType(resources.GetObject("btn_AddBill.Image"), System.Drawing.Image)
        Me.btn_AddBill.Key = "btn_addbill"
        Me.btn_AddBill.Name = "btn_AddBill"
        Me.btn_AddBill.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.btn_AddBill.SupertipSettingsData = resources.GetString("btn_AddBill.SupertipSettingsData")
        Me.btn_AddBill.Text = "Add"
        '
        'btn_ClearBill
        '
        Me.btn_ClearBill.Image = CType(resources.GetObject("btn_ClearBill.Image"), System.Drawing.Image)
        Me.btn_ClearBill.Key = "btn_clearbill"
        Me.btn_ClearBill.Name = "btn_ClearBill"
        Me.btn_ClearBill.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.btn_ClearBill.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Cancel " & _
            "Bill (Ctrl + C)</HeaderText><Text>Clears the details from the bill.</Text></Super" & _
            "tipSettings>"
        Me.btn_ClearBill.Text = "Cancel"
        '
        'grpSession
        '
        Me.grpSession.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btn_Suspend, Me.btn_Finish})
        Me.grpSession.DialogButtonSuperTipSettings.ImageListProvider = CType(Me.grpSession, Janus.Windows.Common.IImageListProvider)
        Me.grpSession.Key = "grpSession"
        Me.grpSession.Name = "grpSession"
        Me.grpSession.Text = "Session"
        '
        'btn_Suspend
        '
        Me.btn_Suspend.Icon = CType(resources.GetObject("btn_Suspend.Icon"), System.Drawing.Icon)
        Me.btn_Suspend.Key = "btn_Suspend"
        Me.btn_Suspend.Name = "btn_Suspend"
        Me.btn_Suspend.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.btn_Suspend.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Suspend " & _
            "Billing Session  (Ctrl + S)</HeaderText><Text>Saves the bills in the current sess" & _
            "ion.</Text></SupertipSettings>"
        Me.btn_Suspend.Text = "Suspend"
        '
        'btn_Finish
        '
        Me.btn_Finish.Icon = CType(resources.GetObject("btn_Finish.Icon"), System.Drawing.Icon)
        Me.btn_Finish.Key = "btn_Finish"
        Me.btn_Finish.Name = "btn_Finish"
        Me.btn_Finish.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.btn_Finish.Style = Janus.Windows.Ribbon.CommandStyle.Default
        Me.btn_Finish.SupertipSettingsData = "<?xml version=""1.0"" encoding=""utf-8""?><SupertipSettings><HeaderText>Clear B" & _
            "illing Session (Ctrl + X)</HeaderText><Text>Clears the bills in the current sess" & _
            "ion.</Text></SupertipSettings>"
        Me.btn_Finish.Text = "Clear"
        '
        'lblBlank
        '
        Me.lblBlank.AutoSize = True
        Me.lblBlank.BackColor = System.Drawing.Color.Transparent
        Me.lblBlank.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBlank.Location = New System.Drawing.Point(0, 0)
        Me.lblBlank.Name = "lblBlank"
        Me.lblBlank.Size = New System.Drawing.Size(67, 13)
        Me.lblBlank.TabIndex = 1
        Me.lblBlank.Text = "                    "
        '
        'tblLayoutClientBill
        '
        Me.tblLayoutClientBill.ColumnCount = 1
        Me.tblLayoutClientBill.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLayoutClientBill.Controls.Add(Me.pnlClientDetail, 0, 0)
        Me.tblLayoutClientBill.Controls.Add(Me.tabBilling, 0, 1)
        Me.tblLayoutClientBill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLayoutClientBill.Location = New System.Drawing.Point(0, 144)
        Me.tblLayoutClientBill.Name = "tblLayoutClientBill"
        Me.tblLayoutClientBill.RowCount = 2
        Me.tblLayoutClientBill.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutClientBill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLayoutClientBill.Size = New System.Drawing.Size(1214, 491)
        Me.tblLayoutClientBill.TabIndex = 1
        '
        'pnlClientDetail
        '
        Me.pnlClientDetail.Controls.Add(Me.lblClientID)
        Me.pnlClientDetail.Controls.Add(Me.lblClientDetails)
        Me.pnlClientDetail.Controls.Add(Me.tb_Client)
        Me.pnlClientDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlClientDetail.Location = New System.Drawing.Point(3, 3)
        Me.pnlClientDetail.Name = "pnlClientDetail"
        Me.pnlClientDetail.Size = New System.Drawing.Size(1208, 47)
        Me.pnlClientDetail.TabIndex = 1
        '
        'lblClientID
        '
        Me.lblClientID.AutoSize = True
        Me.lblClientID.Location = New System.Drawing.Point(41, 15)
        Me.lblClientID.Name = "lblClientID"
        Me.lblClientID.Size = New System.Drawing.Size(47, 13)
        Me.lblClientID.TabIndex = 3
        Me.lblClientID.Text = "Client ID"
        '
        'lblClientDetails
        '
        Me.lblClientDetails.AutoSize = True
        Me.lblClientDetails.Location = New System.Drawing.Point(226, 15)
        Me.lblClientDetails.Name = "lblClientDetails"
        Me.lblClientDetails.Size = New System.Drawing.Size(68, 13)
        Me.lblClientDetails.TabIndex = 1
        Me.lblClientDetails.Text = "Client Details"
        '
        'tb_Client
        '
        Me.tb_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Client.Location = New System.Drawing.Point(102, 13)
        Me.tb_Client.Name = "tb_Client"
        Me.tb_Client.Size = New System.Drawing.Size(91, 20)
        Me.tb_Client.TabIndex = 0
        '
        'tabBilling
        '
        Me.tabBilling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabBilling.Location = New System.Drawing.Point(3, 56)
        Me.tabBilling.Name = "tabBilling"
        Me.tabBilling.Size = New System.Drawing.Size(1208, 432)
        Me.tabBilling.TabIndex = 2
        Me.tabBilling.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2})
        Me.tabBilling.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2010
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.tblLayoutBilling)
        Me.UiTabPage1.Key = "keybill"
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(1204, 408)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Bill Details"
        '
        'tblLayoutBilling
        '
        Me.tblLayoutBilling.ColumnCount = 1
        Me.tblLayoutBilling.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLayoutBilling.Controls.Add(Me.grdInvoices, 0, 2)
        Me.tblLayoutBilling.Controls.Add(Me.Label9, 0, 1)
        Me.tblLayoutBilling.Controls.Add(Me.pnlBillDetails, 0, 0)
        Me.tblLayoutBilling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLayoutBilling.Location = New System.Drawing.Point(0, 0)
        Me.tblLayoutBilling.Name = "tblLayoutBilling"
        Me.tblLayoutBilling.RowCount = 3
        Me.tblLayoutBilling.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutBilling.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutBilling.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLayoutBilling.Size = New System.Drawing.Size(1204, 408)
        Me.tblLayoutBilling.TabIndex = 1
        '
        'grdInvoices
        '
        Me.grdInvoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdInvoices.GroupByBoxVisible = False
        GridEXLayout1.Description = "Session Invoices"
        GridEXLayout1.IsCurrentLayout = True
        GridEXLayout1.Key = "Layout1"
        GridEXLayout1.LayoutString = resources.GetString("grdInvoices_Layout_0.LayoutString")
        Me.grdInvoices.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout1})
        Me.grdInvoices.Location = New System.Drawing.Point(3, 245)
        Me.grdInvoices.Name = "grdInvoices"
        Me.grdInvoices.Size = New System.Drawing.Size(1198, 160)
        Me.grdInvoices.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(3, 229)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Bills in current session"
        '
        'pnlBillDetails
        '
        Me.pnlBillDetails.Controls.Add(Me.Label11)
        Me.pnlBillDetails.Controls.Add(Me.lbl_InvoiceType)
        Me.pnlBillDetails.Controls.Add(Me.bt_Next)
        Me.pnlBillDetails.Controls.Add(Me.bt_ConfirmInvoice)
        Me.pnlBillDetails.Controls.Add(Me.ccboBillDate)
        Me.pnlBillDetails.Controls.Add(Me.tb_TimesheetTotal)
        Me.pnlBillDetails.Controls.Add(Me.tb_BillTotal)
        Me.pnlBillDetails.Controls.Add(Me.tb_InterimTotal)
        Me.pnlBillDetails.Controls.Add(Me.Label2)
        Me.pnlBillDetails.Controls.Add(Me.lbl_BillNo)
        Me.pnlBillDetails.Controls.Add(Me.Label3)
        Me.pnlBillDetails.Controls.Add(Me.Label6)
        Me.pnlBillDetails.Controls.Add(Me.Label4)
        Me.pnlBillDetails.Controls.Add(Me.Label5)
        Me.pnlBillDetails.Controls.Add(Me.tb_Profit)
        Me.pnlBillDetails.Controls.Add(Me.tb_BillNumber)
        Me.pnlBillDetails.Controls.Add(Me.tb_Narrative)
        Me.pnlBillDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBillDetails.Location = New System.Drawing.Point(3, 3)
        Me.pnlBillDetails.Name = "pnlBillDetails"
        Me.pnlBillDetails.Size = New System.Drawing.Size(1198, 223)
        Me.pnlBillDetails.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(62, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Date"
        '
        'lbl_InvoiceType
        '
        Me.lbl_InvoiceType.AutoSize = True
        Me.lbl_InvoiceType.BackColor = System.Drawing.Color.Transparent
        Me.lbl_InvoiceType.Location = New System.Drawing.Point(95, 20)
        Me.lbl_InvoiceType.Name = "lbl_InvoiceType"
        Me.lbl_InvoiceType.Size = New System.Drawing.Size(50, 13)
        Me.lbl_InvoiceType.TabIndex = 38
        Me.lbl_InvoiceType.Text = "Bill Type "
        '
        'bt_Next
        '
        Me.bt_Next.Icon = CType(resources.GetObject("bt_Next.Icon"), System.Drawing.Icon)
        Me.bt_Next.Location = New System.Drawing.Point(236, 193)
        Me.bt_Next.Name = "bt_Next"
        Me.bt_Next.Size = New System.Drawing.Size(82, 23)
        Me.bt_Next.TabIndex = 8
        Me.bt_Next.Text = "Next"
        '
        'bt_ConfirmInvoice
        '
        Me.bt_ConfirmInvoice.Icon = CType(resources.GetObject("bt_ConfirmInvoice.Icon"), System.Drawing.Icon)
        Me.bt_ConfirmInvoice.Location = New System.Drawing.Point(236, 193)
        Me.bt_ConfirmInvoice.Name = "bt_ConfirmInvoice"
        Me.bt_ConfirmInvoice.Size = New System.Drawing.Size(68, 23)
        Me.bt_ConfirmInvoice.TabIndex = 7
        Me.bt_ConfirmInvoice.Text = "Confirm"
        Me.bt_ConfirmInvoice.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'ccboBillDate
        '
        Me.ccboBillDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.DayMonthYear
        Me.ccboBillDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.ccboBillDate.Location = New System.Drawing.Point(98, 37)
        Me.ccboBillDate.Name = "ccboBillDate"
        Me.ccboBillDate.Size = New System.Drawing.Size(126, 20)
        Me.ccboBillDate.TabIndex = 0
        '
        'tb_TimesheetTotal
        '
        Me.tb_TimesheetTotal.BackColor = System.Drawing.Color.LightYellow
        Me.tb_TimesheetTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_TimesheetTotal.Enabled = False
        Me.tb_TimesheetTotal.Location = New System.Drawing.Point(98, 63)
        Me.tb_TimesheetTotal.Name = "tb_TimesheetTotal"
        Me.tb_TimesheetTotal.Size = New System.Drawing.Size(100, 20)
        Me.tb_TimesheetTotal.TabIndex = 1
        '
        'tb_BillTotal
        '
        Me.tb_BillTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_BillTotal.Location = New System.Drawing.Point(98, 89)
        Me.tb_BillTotal.Name = "tb_BillTotal"
        Me.tb_BillTotal.Size = New System.Drawing.Size(100, 20)
        Me.tb_BillTotal.TabIndex = 2
        '
        'tb_InterimTotal
        '
        Me.tb_InterimTotal.BackColor = System.Drawing.Color.LightYellow
        Me.tb_InterimTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_InterimTotal.Enabled = False
        Me.tb_InterimTotal.Location = New System.Drawing.Point(98, 115)
        Me.tb_InterimTotal.Name = "tb_InterimTotal"
        Me.tb_InterimTotal.Size = New System.Drawing.Size(100, 20)
        Me.tb_InterimTotal.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(36, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Total WIP"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BillNo
        '
        Me.lbl_BillNo.AutoSize = True
        Me.lbl_BillNo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_BillNo.Location = New System.Drawing.Point(7, 195)
        Me.lbl_BillNo.Name = "lbl_BillNo"
        Me.lbl_BillNo.Size = New System.Drawing.Size(85, 13)
        Me.lbl_BillNo.TabIndex = 37
        Me.lbl_BillNo.Text = "Selected Bill No."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(30, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Bill Total (£)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(42, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Narrative"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(23, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Interim Total "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(60, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Profit"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Profit
        '
        Me.tb_Profit.BackColor = System.Drawing.Color.LightYellow
        Me.tb_Profit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Profit.Enabled = False
        Me.tb_Profit.Location = New System.Drawing.Point(98, 141)
        Me.tb_Profit.Name = "tb_Profit"
        Me.tb_Profit.Size = New System.Drawing.Size(100, 20)
        Me.tb_Profit.TabIndex = 4
        '
        'tb_BillNumber
        '
        Me.tb_BillNumber.BackColor = System.Drawing.Color.LightYellow
        Me.tb_BillNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_BillNumber.Enabled = False
        Me.tb_BillNumber.Location = New System.Drawing.Point(98, 193)
        Me.tb_BillNumber.MaxLength = 20
        Me.tb_BillNumber.Name = "tb_BillNumber"
        Me.tb_BillNumber.ReadOnly = True
        Me.tb_BillNumber.Size = New System.Drawing.Size(100, 20)
        Me.tb_BillNumber.TabIndex = 6
        '
        'tb_Narrative
        '
        Me.tb_Narrative.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Narrative.Location = New System.Drawing.Point(98, 167)
        Me.tb_Narrative.MaxLength = 20
        Me.tb_Narrative.Name = "tb_Narrative"
        Me.tb_Narrative.Size = New System.Drawing.Size(126, 20)
        Me.tb_Narrative.TabIndex = 5
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.tblWIPLayout)
        Me.UiTabPage2.Key = "keywip"
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(1204, 408)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Add WIP"
        '
        'tblWIPLayout
        '
        Me.tblWIPLayout.ColumnCount = 1
        Me.tblWIPLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblWIPLayout.Controls.Add(Me.grdInterimInvoices, 0, 4)
        Me.tblWIPLayout.Controls.Add(Me.Label7, 0, 3)
        Me.tblWIPLayout.Controls.Add(Me.grdWIP, 0, 2)
        Me.tblWIPLayout.Controls.Add(Me.pnlAddWIPConfirm, 0, 0)
        Me.tblWIPLayout.Controls.Add(Me.pnlWIPTotal, 0, 1)
        Me.tblWIPLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblWIPLayout.Location = New System.Drawing.Point(0, 0)
        Me.tblWIPLayout.Name = "tblWIPLayout"
        Me.tblWIPLayout.RowCount = 5
        Me.tblWIPLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblWIPLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblWIPLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblWIPLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblWIPLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblWIPLayout.Size = New System.Drawing.Size(1204, 408)
        Me.tblWIPLayout.TabIndex = 25
        '
        'grdInterimInvoices
        '
        GridEXLayout2.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition /></RootTable></GridEXLayoutData>"
        Me.grdInterimInvoices.DesignTimeLayout = GridEXLayout2
        Me.grdInterimInvoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdInterimInvoices.Location = New System.Drawing.Point(3, 257)
        Me.grdInterimInvoices.Name = "grdInterimInvoices"
        Me.grdInterimInvoices.Size = New System.Drawing.Size(1198, 148)
        Me.grdInterimInvoices.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(3, 241)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Previous Interim Bills"
        '
        'grdWIP
        '
        GridEXLayout3.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition /></RootTable></GridEXLayoutData>"
        Me.grdWIP.DesignTimeLayout = GridEXLayout3
        Me.grdWIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdWIP.Location = New System.Drawing.Point(3, 91)
        Me.grdWIP.Name = "grdWIP"
        Me.grdWIP.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grdWIP.Size = New System.Drawing.Size(1198, 147)
        Me.grdWIP.TabIndex = 0
        '
        'pnlAddWIPConfirm
        '
        Me.pnlAddWIPConfirm.Controls.Add(Me.bt_Back)
        Me.pnlAddWIPConfirm.Controls.Add(Me.cmdAddWIP)
        Me.pnlAddWIPConfirm.Controls.Add(Me.bt_ConfirmFinal)
        Me.pnlAddWIPConfirm.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddWIPConfirm.Location = New System.Drawing.Point(3, 3)
        Me.pnlAddWIPConfirm.Name = "pnlAddWIPConfirm"
        Me.pnlAddWIPConfirm.Size = New System.Drawing.Size(1198, 40)
        Me.pnlAddWIPConfirm.TabIndex = 0
        '
        'bt_Back
        '
        Me.bt_Back.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bt_Back.Icon = CType(resources.GetObject("bt_Back.Icon"), System.Drawing.Icon)
        Me.bt_Back.Location = New System.Drawing.Point(466, 6)
        Me.bt_Back.Name = "bt_Back"
        Me.bt_Back.Size = New System.Drawing.Size(76, 23)
        Me.bt_Back.TabIndex = 4
        Me.bt_Back.Text = "Back"
        '
        'cmdAddWIP
        '
        Me.cmdAddWIP.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdAddWIP.Icon = CType(resources.GetObject("cmdAddWIP.Icon"), System.Drawing.Icon)
        Me.cmdAddWIP.Location = New System.Drawing.Point(548, 6)
        Me.cmdAddWIP.Name = "cmdAddWIP"
        Me.cmdAddWIP.Size = New System.Drawing.Size(83, 23)
        Me.cmdAddWIP.TabIndex = 2
        Me.cmdAddWIP.Text = "Add WIP"
        '
        'bt_ConfirmFinal
        '
        Me.bt_ConfirmFinal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bt_ConfirmFinal.Icon = CType(resources.GetObject("bt_ConfirmFinal.Icon"), System.Drawing.Icon)
        Me.bt_ConfirmFinal.Location = New System.Drawing.Point(637, 6)
        Me.bt_ConfirmFinal.Name = "bt_ConfirmFinal"
        Me.bt_ConfirmFinal.Size = New System.Drawing.Size(72, 23)
        Me.bt_ConfirmFinal.TabIndex = 3
        Me.bt_ConfirmFinal.Text = "Confirm"
        '
        'pnlWIPTotal
        '
        Me.pnlWIPTotal.Controls.Add(Me.btn_SelectAll)
        Me.pnlWIPTotal.Controls.Add(Me.lblTotal)
        Me.pnlWIPTotal.Controls.Add(Me.Label8)
        Me.pnlWIPTotal.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlWIPTotal.Location = New System.Drawing.Point(3, 49)
        Me.pnlWIPTotal.Name = "pnlWIPTotal"
        Me.pnlWIPTotal.Size = New System.Drawing.Size(1198, 36)
        Me.pnlWIPTotal.TabIndex = 1
        '
        'btn_SelectAll
        '
        Me.btn_SelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SelectAll.Location = New System.Drawing.Point(1118, 10)
        Me.btn_SelectAll.Name = "btn_SelectAll"
        Me.btn_SelectAll.Size = New System.Drawing.Size(64, 23)
        Me.btn_SelectAll.TabIndex = 22
        Me.btn_SelectAll.Text = "Select All"
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(159, 22)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(88, 13)
        Me.lblTotal.TabIndex = 21
        Me.lblTotal.Text = "Total WIP = 0.00"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Work In Progress"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmBillingView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 635)
        Me.Controls.Add(Me.tblLayoutClientBill)
        Me.Controls.Add(Me.ribBilling)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBillingView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Billing"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UiTabPage3.ResumeLayout(False)
        CType(Me.grpBoxSessionReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxSessionReport.ResumeLayout(False)
        Me.grpBoxSessionReport.PerformLayout()
        CType(Me.ribBilling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblLayoutClientBill.ResumeLayout(False)
        Me.pnlClientDetail.ResumeLayout(False)
        Me.pnlClientDetail.PerformLayout()
        CType(Me.tabBilling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabBilling.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        Me.tblLayoutBilling.ResumeLayout(False)
        Me.tblLayoutBilling.PerformLayout()
        CType(Me.grdInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBillDetails.ResumeLayout(False)
        Me.pnlBillDetails.PerformLayout()
        Me.UiTabPage2.ResumeLayout(False)
        Me.tblWIPLayout.ResumeLayout(False)
        Me.tblWIPLayout.PerformLayout()
        CType(Me.grdInterimInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdWIP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddWIPConfirm.ResumeLayout(False)
        Me.pnlWIPTotal.ResumeLayout(False)
        Me.pnlWIPTotal.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceType As System.Windows.Forms.Label
    Friend WithEvents UiTabPage3 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents grpBoxSessionReport As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiButton1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents rb_InvoiceProfitsSummary As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_InvoiceTimesheets As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_InvoiceListingByRef As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_InvoiceListingByClient As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cboReportType As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents ccboEndDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccboStartDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ribBilling As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rbtBilling As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents grpSession As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_Suspend As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Finish As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents grpBill As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_AddBill As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_ClearBill As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents lblBlank As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tblLayoutClientBill As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tabBilling As Janus.Windows.UI.Tab.UITab
    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents tblLayoutBilling As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdInvoices As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlBillDetails As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbl_InvoiceType As System.Windows.Forms.Label
    Friend WithEvents bt_Next As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_ConfirmInvoice As Janus.Windows.EditControls.UIButton
    Friend WithEvents ccboBillDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents tb_TimesheetTotal As System.Windows.Forms.TextBox
    Friend WithEvents tb_BillTotal As System.Windows.Forms.TextBox
    Friend WithEvents tb_InterimTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_BillNo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tb_Profit As System.Windows.Forms.TextBox
    Friend WithEvents tb_BillNumber As System.Windows.Forms.TextBox
    Friend WithEvents tb_Narrative As System.Windows.Forms.TextBox
    Friend WithEvents UiTabPage2 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grdInterimInvoices As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_ConfirmFinal As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAddWIP As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents grdWIP As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlClientDetail As System.Windows.Forms.Panel
    Friend WithEvents lblClientID As System.Windows.Forms.Label
    Friend WithEvents lblClientDetails As System.Windows.Forms.Label
    Friend WithEvents tb_Client As System.Windows.Forms.TextBox
    Friend WithEvents tblWIPLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlAddWIPConfirm As System.Windows.Forms.Panel
    Friend WithEvents pnlWIPTotal As System.Windows.Forms.Panel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btn_SelectAll As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Back As Janus.Windows.EditControls.UIButton
End Class
