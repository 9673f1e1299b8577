Imports ClientManager_BLL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form still releases its handle and child controls
        ' even if disposing the component container throws.
        Try
            ' Contained components are disposed only on an explicit Dispose and never from the
            ' finaliser. The field stays Nothing when no container-owned component was added,
            ' hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents btn_Export As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents frmSaveTimesheets As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lbl_StaffName As System.Windows.Forms.Label
    Friend WithEvents lblChargeableAmount As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lbl_NumberOfUnits As System.Windows.Forms.Label
    Friend WithEvents lblUnits As System.Windows.Forms.Label
    Friend WithEvents lblTimeRemaining As System.Windows.Forms.Label
    Friend WithEvents lblTotalUserRemaining As System.Windows.Forms.Label
    Friend WithEvents lblMaxTime As System.Windows.Forms.Label
    Friend WithEvents lblTotalUserTime As System.Windows.Forms.Label
    Friend WithEvents btn_PrintWeekly As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_RefreshGrid As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_ResetGridLayout As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents grpLayout As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents Label_Recs As System.Windows.Forms.Label
    Friend WithEvents lbl_NumRecs As System.Windows.Forms.Label
    Friend WithEvents grdDailyBreakdown As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label_Name As System.Windows.Forms.Label
    Friend WithEvents pnlSummary As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not read or set grdTimesheets or any label.
    ''' UI updates belong in ProgressChanged or RunWorkerCompleted, which are raised on the UI
    ''' thread when the worker is started from it.
    ''' </summary>
    Friend WithEvents bwkrTimesheets As System.ComponentModel.BackgroundWorker
    Friend WithEvents btn_WIPReport As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_UpdateLayout As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_SaveLayout As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_LoadLayout As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_SetLayout As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents cboLayoutView As Janus.Windows.Ribbon.ComboBoxCommand

#Region "Variables"
    ''' <summary>
    ''' None of these lists or dictionaries is created here. Each stays Nothing until assigned, and
    ''' calling Count or iterating it before then throws NullReferenceException.
    ''' </summary>
    Private lstServices As List(Of String)
    Private fLstUsers As List(Of AssignedToItem)
    Private fLstServices As List(Of ClientManager_BLL.Service)
    Private fNonChargeTypes As Dictionary(Of String, String)
    Private fDisbursementTypes As Dictionary(Of String, String)
    Private fLstDescriptions As List(Of ClientManager_BLL.clsTimesheetUserDescription)

    Private fLstTimesheets As List(Of Timesheet)
    Private fLoad As Boolean
    Private fUpdate As Boolean
    'The number of invisible columns at the start of the grid
    Private iInvisibleCols As Integer
    'Dictionary storing all the dates in each week for the selected year
    Private fDicWeeksAndDates As Dictionary(Of String, List(Of Date))
    'List of all timesheet job types
    Private fLstAllJobTypes As List(Of String)
    'Check for valid timesheet data entry 
    'Brings together both new and existing timsheets
    Private bValidNewTimesheet As Boolean
    ''' <summary>
    ''' Like bValidNewTimesheet, this starts False, so reading either flag before validation has run
    ''' treats the entry as not valid.
    ''' </summary>
    Private bValidExistingTimesheet As Boolean

    'Check to identify & pass control to other code, or if the user has selected Yes to save in warning pop-up window
    Private bContinueTabChange As Boolean

    'Check if Timesheet manager privileges. Used as some form controls are disabled
    Private bTimesheetManager As Boolean

    'Determine if there are any changes to the grid layout i.e. hidden , changed or additions of columns. Used to revert to default layout
    Private bGridLayoutChanged As Boolean

    Private lstServiceItems As List(Of clsServiceItem)

#End Region

#Region "Properties"
    Private fTimesheet As Timesheet

    'Instantiating the primary key for Timesheets
    Private fType As Char
    ''' <summary>
    ''' This starts at 0 and fClientID at Nothing, so code that reads them before they are assigned
    ''' sees those defaults rather than a real client.
    ''' </summary>
    Private fClientNo As Long
    Private fClientID As String
    Private fClientName As String
    Private fJobCode As String
    Private fTotalTime As String
    Private fDescription As String
    Private fFixedCost As Boolean

    ''' <summary>
    ''' Both flags start False, so an event raised before either is set sees the form as neither
    ''' loading nor loaded.
    ''' </summary>
    Private fFormLoading As Boolean
    Private fFormLoaded As Boolean
    Private fView As ViewType
    'Store the selectedd year from the drop-down box
    Private fCurrentYear As String
    'Variable for cell calcultion expression
    Private sFormula As String
    Private sCurrentColumn As String
    Private bDeleteRecord As Boolean

    'Layout settings
    Private fNewTimesheetLayout As Boolean 'Used to determine if a staff member is using a new layout
#End Region


#Region "Grid View Settings"
    'Data path of layouts/settings
    Private fDataPath As String
    Private fLayoutFileString As String  'The name of the layout file

#End Region

#Region "Form Column Variables"

    'Used for restricting dropdown lists for to-be-complete fields
    Const scoltotalamount As String = "totalamount"
    ''' <summary>
    ''' These keys are lower-case compile-time constants. Any column looked up by one of them must
    ''' use exactly the same string, so renaming such a column means changing the matching value
    ''' here.
    ''' </summary>
    Const scolclientNo As String = "clientno"
    Const sColClientID As String = "clientid"
    Const sStaffcol As String = "staffcode"
    Const sJobCode As String = "jobcode"
    Const sType As String = "type"
    Const sColDescription As String = "description"
    Const scolstarttime As String = "starttime"
    Const scolendtime As String = "endtime"
    Const stotaltime As String = "totaltime"
    Const scolClientName As String = "clientname"
    Const sdatesheet As String = "datesheet"
#End Region

End Class
