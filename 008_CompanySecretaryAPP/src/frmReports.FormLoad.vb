' Sets up the reports form when it loads, and provides helpers that load Crystal report files from
' the configured reports folder, fill in their parameters and show them in the embedded viewer.
' The load handler decides which close, client-selection and view controls are shown, based on
' PMDebugReports and whether the form was opened modally; it also fills the staff list and the
' task-type grid. The parameter setup routines write each value into the report held in
' fReportDocument and also record it in fDicParams. Client selection, client clearing and the
' report radio handlers change fSelectedReport or the chosen clients and then call
' UpdateReportView. ViewReport applies the logon details to every table in the report and its
' subreports before it sets the selection formula and binds the viewer.
Imports ClientManager_BLL
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI.StatusBar
Imports ClientManager_DAL
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form


    Private Sub frmReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set first and cleared last, so that any handlers raised by the control changes below,
        ' such as checking chkAllDates or invoking btn_Reports, run while it is True.
        bLoading = True


        chkAllDates.Checked = True

        ' The view buttons and ribbon group start hidden; ViewReport makes ribGrp_View and
        ' btn_CrystalView visible once a report is bound to the viewer.
        btn_PrintReportViewer.Visible = False
        btn_CrystalView.Visible = False
        ribGrp_View.Visible = False

        btn_PrintReport.DropDownContextMenu = mnu1
        btn_PrintReport.Text = "Output Report"

        AddNodeToTreeView()

        ' In debug-report mode the close button is always hidden. Otherwise it appears only when
        ' the form is shown modally.
        If PMDebugReports Then
            btn_Close.Visible = False
        Else
            If Modal Then
                btn_Close.Visible = True
            Else
                btn_Close.Visible = False
            End If
            btn_CrystalView.Visible = False
            ribGrp_View.Visible = False
        End If

        ' The client selection is locked (all-clients unchecked and both client buttons disabled)
        ' in two cases: debug mode with bShowClientBased set, or non-debug mode with a modal form.
        ' In every other case the selection defaults to all clients.
        If PMDebugReports Then
            If bShowClientBased Then
                chk_AllClients.Checked = False
                chk_AllClients.Enabled = False
                btn_GetClient.Enabled = False
                btn_ClearClients.Enabled = False
            Else
                chk_AllClients.Checked = True
            End If
        Else
            If Modal Then
                chk_AllClients.Checked = False
                chk_AllClients.Enabled = False
                btn_GetClient.Enabled = False
                btn_ClearClients.Enabled = False
            Else
                chk_AllClients.Checked = True
            End If
        End If

        PopulateTheStaffGrid()

        fLstAllStaff = getAllStaff()

        ' Convert.ToInt32 throws if CurrentTaxYear cannot be converted to an Int32, and the load
        ' would stop at this point.
        intTaxYear.Value = Convert.ToInt32(fClientManager.CurrentTaxYear)

        ' Adds the four fixed task types with refno 0 to 3. The refno column is hidden, and a
        ' selector column "selcol", 35 wide, is inserted at position 0 so the user can tick rows.
        With grdTasks
            .AddItem(New Object() {0, "Event"})
            .AddItem(New Object() {1, "Meeting"})
            .AddItem(New Object() {2, "Task"})
            .AddItem(New Object() {3, "64-8"})

            .RootTable.Columns("refno").Visible = False
            Dim col As New Janus.Windows.GridEX.GridEXColumn("selcol")
            col.ActAsSelector = True
            .RootTable.Columns.Insert(0, col)
            .RootTable.Columns("selcol").Width = 35
        End With

        ' Nodes(0) requires AddNodeToTreeView to have added at least one root node; with an empty
        ' tree this line throws.
        tvReports.SelectedNode = tvReports.Nodes(0)

        fSelectedReport = ReportName.None

        ' With the criteria and view panels hidden, the viewer is moved to column 1 and spans two
        ' columns, so it takes the space those panels leave.
        criteriaLayoutPanel.Hide()
        reportsViewLayoutPanel.Hide()
        reportsLayoutPanel.SetColumn(cryRptViewer, 1)
        reportsLayoutPanel.SetColumnSpan(cryRptViewer, 2)

        btn_Reports.InvokeOnClick()

        SetUpPDFExportEvent()

        bLoading = False

    End Sub

    ''' <summary>
    ''' Every table in the main report and in each subreport gets the same logon. Then any formula
    ''' fields whose names appear in pFormulaFields get their text replaced, the record selection
    ''' formula is applied, and the viewer is refreshed. Passing Nothing or an empty dictionary
    ''' leaves all formula fields as they are stored in the report.
    ''' </summary>
    Private Sub ViewReport(ByVal oReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal sFormula As String, Optional ByVal pFormulaFields As Dictionary(Of String, Object) = Nothing)

        Dim TabInfo As New TableLogOnInfo()
        Dim ConnInfo As New ConnectionInfo()
        ConnInfo.DatabaseName = "ClientDB09A.mdb"
        ConnInfo.Password = clsClientM.PMPassword
        ConnInfo.ServerName = "Lanviria Client"
        ConnInfo.AllowCustomConnection = True
        TabInfo.ConnectionInfo = ConnInfo

        For Each crtable As CrystalDecisions.CrystalReports.Engine.Table In oReport.Database.Tables
            crtable.ApplyLogOnInfo(TabInfo)
        Next

        Dim count As Integer
        ' Subreports keep their own table collections, so the logon applied to the main report
        ' does not reach them; each one is walked separately.
        For count = 0 To oReport.Subreports.Count - 1
            For Each crtable As CrystalDecisions.CrystalReports.Engine.Table In oReport.Subreports(count).Database.Tables
                crtable.ApplyLogOnInfo(TabInfo)
            Next
        Next

        If Not pFormulaFields Is Nothing Then
            If pFormulaFields.Count <> 0 Then
                For Each f As FormulaFieldDefinition In oReport.DataDefinition.FormulaFields
                    ' Fields are matched by exact name. Dictionary keys that match no formula
                    ' field are ignored, and the value is implicitly converted to the String that
                    ' Text expects.
                    If pFormulaFields.ContainsKey(f.Name) Then
                        oReport.DataDefinition.FormulaFields(f.Name).Text = pFormulaFields(f.Name)
                    End If
                Next
            End If
        End If

        oReport.RecordSelectionFormula = sFormula

        cryRptViewer.ReportSource = oReport

        cryRptViewer.Refresh()

        cryRptViewer.Zoom(1)

        ribGrp_View.Visible = True
        btn_CrystalView.Visible = True

    End Sub

    ''' <summary>
    ''' Both the select-all and select buttons close the dialog with OK, so either choice stores the
    ''' picked client refnos and the AllSelected flag. Cancelling changes nothing. The dialog is
    ''' disposed in both cases.
    ''' </summary>
    Private Sub btn_GetClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_GetClient.Click

        Dim fForm As New FrmSelection()
        Dim fLSTClientNos As List(Of Long) = New List(Of Long)

        fForm.btn_SelectAll.DialogResult = DialogResult.OK
        fForm.bt_Select.DialogResult = DialogResult.OK

        fForm.Mode = FrmSelection.Modes.All
        fForm.ViewArchived = False

        If (fForm.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            fLstClientNosSelected = fForm.SelectedClientRefNos
            bSelectedAllClients = fForm.AllSelected

            ' fSelectedClientID is taken from the dialog grid's current row only when exactly one
            ' client was picked. A DBNull id becomes an empty string. With any other count, the
            ' previous value is kept.
            If fLstClientNosSelected.Count = 1 Then
                If fForm.GRDSelection.GetValue("client id") Is DBNull.Value Then
                    fSelectedClientID = ""
                Else
                    fSelectedClientID = fForm.GRDSelection.GetValue("client id")
                End If
            End If

            UpdateReportView()

        End If

        fForm.Dispose()

    End Sub

    ''' <summary>
    ''' The file name is appended directly to the registry folder string with no separator inserted,
    ''' so the folder value must end with one. Load failures are passed back to the caller.
    ''' </summary>
    Private Function GetReportDocument(sReport As String) As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim oReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim sPath As String = ""

        sPath = GetRegStringReportsPath() & sReport

        Try
            oReport.Load(sPath)
            Return oReport

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Fills the title, usercode, StartDate and EndDate parameters of the already loaded
    ''' fReportDocument. Item throws if the report lacks any of these names. Each value is applied
    ''' through CurrentValues and again through SetParameterValue, and then copied into fDicParams
    ''' under the same key.
    ''' </summary>
    Private Sub SetUpJobProfileReport()
        Dim fParameterValue As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim fParameterValues As CrystalDecisions.Shared.ParameterValues

        Dim sTitle As String = "Untitled"
        Dim tnCurrent As TreeNode = tvReports.SelectedNode

        fSelectedReport = ReportName.JobProfile

        ' A selected node that is not one of these three names keeps the title "Untitled".
        If tnCurrent.Name = "ndJobProfileBoth" Then sTitle = "Completed and Incomplete Job Stages"
        If tnCurrent.Name = "ndJobProfileCompleted" Then sTitle = "Completed Job Stages Only"
        If tnCurrent.Name = "ndJobProfileIncomplete" Then sTitle = "Incomplete Job Stages Only"

        Dim dtStart As DateTime
        Dim dtEnd As DateTime

        ' Value.Date drops the time of day, so a start picked at 15:30 is passed as midnight of
        ' that day.
        If Not chkAllDates.Checked Then
            'uses dates from control
            dtStart = ccboStartDate.Value.Date
            dtEnd = ccboEndDate.Value.Date
        Else
            'handles the all dates option, very hacky!
            dtStart = CDate("01/01/2010")
            dtEnd = CDate("01/01/2999")
        End If

        '========================================================================
        'PARAMETER FIELD #1 - report title

        Dim myParameterFields As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions
        myParameterFields = fReportDocument.DataDefinition.ParameterFields

        Dim myParameterFieldDefinition_Title As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        myParameterFieldDefinition_Title = myParameterFields.Item("title")

        fParameterValues = myParameterFieldDefinition_Title.CurrentValues

        fParameterValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        fParameterValue.Value = sTitle
        fParameterValues.Add(fParameterValue)

        myParameterFieldDefinition_Title.ApplyCurrentValues(fParameterValues)

        fReportDocument.SetParameterValue("title", fParameterValue)

        '========================================================================

        'PARAMETER FIELD #2 - usercode

        Dim myParameterFieldDefinition_usercode As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        myParameterFieldDefinition_usercode = myParameterFields.Item("usercode")

        fParameterValues = myParameterFieldDefinition_usercode.CurrentValues

        fParameterValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        fParameterValue.Value = ClsUser.sUserCode
        fParameterValues.Add(fParameterValue)

        myParameterFieldDefinition_usercode.ApplyCurrentValues(fParameterValues)

        fReportDocument.SetParameterValue("usercode", fParameterValue)

        '=======================================================================
        'PARAMETER FIELD #3 - StartDate

        Dim myParameterFieldDefinition_StartDate As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        myParameterFieldDefinition_StartDate = myParameterFields.Item("StartDate")

        fParameterValues = myParameterFieldDefinition_StartDate.CurrentValues

        fParameterValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        fParameterValue.Value = dtStart
        fParameterValues.Add(fParameterValue)

        myParameterFieldDefinition_StartDate.ApplyCurrentValues(fParameterValues)

        fReportDocument.SetParameterValue("StartDate", fParameterValue)


        '=======================================================================
        'PARAMETER FIELD #4 - EndDate

        Dim myParameterFieldDefinition_EndDate As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        myParameterFieldDefinition_EndDate = myParameterFields.Item("EndDate")

        fParameterValues = myParameterFieldDefinition_EndDate.CurrentValues

        fParameterValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        fParameterValue.Value = dtEnd
        fParameterValues.Add(fParameterValue)

        myParameterFieldDefinition_EndDate.ApplyCurrentValues(fParameterValues)

        fReportDocument.SetParameterValue("EndDate", fParameterValue)

        ' The keys mirror the report parameter names exactly, so later code can look up a value by
        ' the same name used in the report.
        fDicParams.Add("title", sTitle)
        fDicParams.Add("usercode", ClsUser.sUserCode)
        fDicParams.Add("StartDate", dtStart)
        fDicParams.Add("EndDate", dtEnd)

    End Sub

    ''' <summary>
    ''' Each of these radio handlers only records which report is chosen and then lets
    ''' UpdateReportView rebuild the display.
    ''' </summary>
    Private Sub rb_JobsCompleted_Click(sender As System.Object, e As System.EventArgs)
        fSelectedReport = ReportName.JobProfile
        UpdateReportView()
    End Sub

    Private Sub rb_JobsUncompleted_Click(sender As System.Object, e As System.EventArgs)
        fSelectedReport = ReportName.JobProfile
        UpdateReportView()
    End Sub

    Private Sub rb_Both_Click(sender As System.Object, e As System.EventArgs)
        fSelectedReport = ReportName.WIPSummary
        UpdateReportView()
    End Sub

    ''' <summary>
    ''' Follows the same steps as SetUpJobProfileReport, but with no usercode and with the date
    ''' parameters named dtStart and dtEnd. These names must match the WIP report's own parameters.
    ''' </summary>
    Private Sub SetUpWIPSummaryParams()
        Dim fParameterValue As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim fParameterValues As CrystalDecisions.Shared.ParameterValues

        Dim sTitle As String = "Untitled"

        Dim tnCurrent As TreeNode = tvReports.SelectedNode

        If tnCurrent.Name = "ndWIPSummaryBoth" Then sTitle = "All WIP"
        If tnCurrent.Name = "ndWIPSummaryPassed" Then sTitle = "Passed WIP only"
        If tnCurrent.Name = "ndWIPSummaryUnpassed" Then sTitle = "Unpassed WIP only"
        ' For example, node ndWIPSummaryPassed with interim bills ticked gives the title "Passed
        ' WIP only (incl. interim bills)". The suffix is also added to "Untitled".
        If chkIncludeInterimBills.Checked Then

            sTitle = sTitle & " (incl. interim bills)"

        End If

        Dim dtStart As DateTime
        Dim dtEnd As DateTime

        If Not chkAllDates.Checked Then
            'uses dates from control
            dtStart = ccboStartDate.Value.Date
            dtEnd = ccboEndDate.Value.Date
        Else
            'handles the all dates option, very hacky!
            dtStart = CDate("01/01/2010")
            dtEnd = CDate("01/01/2999")
        End If

        '========================================================================
        'PARAMETER FIELD #1 - report title

        Dim myParameterFields As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions
        myParameterFields = fReportDocument.DataDefinition.ParameterFields

        Dim myParameterFieldDefinition_Title As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        myParameterFieldDefinition_Title = myParameterFields.Item("title")

        fParameterValues = myParameterFieldDefinition_Title.CurrentValues

        fParameterValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        fParameterValue.Value = sTitle
        fParameterValues.Add(fParameterValue)

        myParameterFieldDefinition_Title.ApplyCurrentValues(fParameterValues)

        fReportDocument.SetParameterValue("title", fParameterValue)

        '=======================================================================
        'PARAMETER FIELD #2 - StartDate

        Dim myParameterFieldDefinition_StartDate As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        myParameterFieldDefinition_StartDate = myParameterFields.Item("dtStart")

        fParameterValues = myParameterFieldDefinition_StartDate.CurrentValues

        fParameterValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        fParameterValue.Value = dtStart
        fParameterValues.Add(fParameterValue)

        myParameterFieldDefinition_StartDate.ApplyCurrentValues(fParameterValues)

        fReportDocument.SetParameterValue("dtStart", fParameterValue)


        '=======================================================================
        'PARAMETER FIELD #3 - EndDate

        Dim myParameterFieldDefinition_EndDate As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        myParameterFieldDefinition_EndDate = myParameterFields.Item("dtEnd")

        fParameterValues = myParameterFieldDefinition_EndDate.CurrentValues

        fParameterValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        fParameterValue.Value = dtEnd
        fParameterValues.Add(fParameterValue)

        myParameterFieldDefinition_EndDate.ApplyCurrentValues(fParameterValues)

        fReportDocument.SetParameterValue("dtEnd", fParameterValue)

        fDicParams.Add("title", sTitle)
        fDicParams.Add("dtStart", dtStart)
        fDicParams.Add("dtEnd", dtEnd)

    End Sub

    Private Sub rb_Passed_Click(sender As System.Object, e As System.EventArgs)
        fSelectedReport = ReportName.WIPSummary
        UpdateReportView()
    End Sub

    Private Sub rb_Unpassed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fSelectedReport = ReportName.WIPSummary
        UpdateReportView()

    End Sub

    Private Sub rb_NonChargeable_Click(sender As System.Object, e As System.EventArgs)
        fSelectedReport = ReportName.TimesheetNonCharge
        UpdateReportView()
    End Sub

    ''' <summary>
    ''' The message shows the count returned by ClearPrintTableForUser. If that call throws, the
    ''' message box shows the error and the local selection, label and view are left unchanged,
    ''' because the later steps are skipped.
    ''' </summary>
    Private Sub bt_ClearClients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearClients.Click

        Try
            MessageBox.Show(fClientManager.ClearPrintTableForUser().ToString & " records cleared from the reports client data table.", "Reports Client Data", MessageBoxButtons.OK, MessageBoxIcon.Information)

            fLstClientNosSelected.Clear()

            ' After Clear the count is zero, so the label reads "0 clients selected.".
            tb_Clients.Text = fLstClientNosSelected.Count.ToString & " clients selected."

            UpdateReportView()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to the tasks-by-client report and refreshes the view, in the same way as the other
    ''' radio handlers.
    ''' </summary>
    Private Sub rb_TasksByClient_Click(sender As System.Object, e As System.EventArgs)
        fSelectedReport = ReportName.TasksClient

        UpdateReportView()

    End Sub


End Class
