<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReports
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

    Friend WithEvents cboReportSection As Janus.Windows.Ribbon.ComboBoxCommand
    Friend WithEvents reportsViewLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlClientSelect As System.Windows.Forms.Panel
    Friend WithEvents btn_GetClient As Janus.Windows.EditControls.UIButton
    Friend WithEvents rb_InvoiceSummaryProfitLoss As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_InvoiceDetailedProfitLoss As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_InvoiceListing As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_InvoiceByClient As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rdbChargeable As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_NonChargeable As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_WIPSummary As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_ClientWIP As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents grpWIPStatus As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rb_Unpassed As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_Passed As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_Both As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_JobsPerClient As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_ClientDetailed As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_ClientSummary As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents cCboEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cCboStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ContainerControlCommand1 As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents grpDateSelection As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents cntDateSelection As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents chkNoDateSelection As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grpJobStatus As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rb_JobsBoth As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_JobsUncompleted As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_JobsCompleted As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_JobProfile As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents grpTaskStatus As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rb_UncompleteTasks As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_CompleteTasks As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_BothTasks As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_TasksByStaff As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_TasksByClient As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_CommsByStaffDetailed As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_CommsByClient As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_CommsByStaff As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rb_CommsByStaffAndClient As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents grpDisplay As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_DisplayReport As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents chk_Associates As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents tb_Clients As System.Windows.Forms.TextBox
    Friend WithEvents btn_ClearClients As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_ClientSelection As System.Windows.Forms.Label
    Friend WithEvents num_JobYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAllDates As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lbl_EndDate As System.Windows.Forms.Label
    Friend WithEvents lbl_StartDate As System.Windows.Forms.Label
    Friend WithEvents ccboEndDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccboStartDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents grdStaff As Janus.Windows.GridEX.GridEX
    Friend WithEvents pnlDateSelect As System.Windows.Forms.Panel
    Friend WithEvents criteriaLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdJobs As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdTasks As Janus.Windows.GridEX.GridEX
    Friend WithEvents pnlTaxYear As System.Windows.Forms.Panel
    Friend WithEvents intTaxYear As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents lbl_TaxYear As System.Windows.Forms.Label
    Friend WithEvents reportCategoryLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tvReports As System.Windows.Forms.TreeView
    Friend WithEvents Reports As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbgrp_Config As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents lbl_DateSelection As System.Windows.Forms.Label
    Friend WithEvents staffLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_StaffSelection As System.Windows.Forms.Label
    Friend WithEvents jobsLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_JobSelection As System.Windows.Forms.Label
    Friend WithEvents taskTypeLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_TaskSlection As System.Windows.Forms.Label
    Friend WithEvents RibbonTab1 As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents ribbon_Reports As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents ribTab_Reports As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents ribOptions As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_Criteria As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents bwkrPrintTable As System.ComponentModel.BackgroundWorker
    Friend WithEvents pbarClients As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_PrintTable As System.Windows.Forms.Label
    Friend WithEvents btn_Reports As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents chk_AllClients As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ShowReport As Janus.Windows.EditControls.UIButton
    Friend WithEvents btn_PrintReport As Janus.Windows.EditControls.UIButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents lbl_Criteria As System.Windows.Forms.Label
    Friend WithEvents chkClosedComms As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkIncludeInterimBills As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkIncludeTimesheetEntries As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents reportsLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Close As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ribGrp_View As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_CrystalView As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_PrintReportViewer As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents cmdMgr As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents cmd_Print As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmd_Export As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents mnu1 As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents cmd_Print1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmd_Export2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
