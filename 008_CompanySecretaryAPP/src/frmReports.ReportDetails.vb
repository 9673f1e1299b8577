' Drives the report-selection side of the reports form: it reacts to the category tree, the option
' checkboxes and the panel toggle, and turns the chosen tree node into a loaded Crystal report
' with its parameters and selection formula. Control runs from a tree event to SetReport, which
' maps the node name to fSelectedReport, then to SetUpReportDetails. That method reads the
' checkboxes and date pickers to choose the .rpt file and fills fReportDocument, fFormula and
' fDicParams. The invoice worker's completion handler and the print button read that shared state,
' along with eView, to view or print. bLoading, bReportViewShowing and bCriteriaShowing are shared
' flags that gate refreshes and decide the three-column panel layout.
Imports System.ComponentModel
Imports CompanySecretary_APP.General_Functions
Imports ClientManager_BLL.DataTransfer
Imports ClientManager_DAL
Imports ClientManager_DAL.ReportData
Imports ClientManager_BLL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Report View Panel - Custom Classes"
    ''' <summary>
    ''' Toggles the category panel inside a three-column layout. Visible panels fill the left
    ''' columns in the order categories, criteria, viewer, and the viewer's span takes up whatever
    ''' columns are left. For example, with criteria shown, opening categories puts categories in 0,
    ''' criteria in 1 and the viewer in 2 with span 1.
    ''' </summary>
    Private Sub btn_Reports_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Reports.Click
        ' As in ShowCriteria, the layout waits until every cell is set.
        reportsLayoutPanel.SuspendLayout()
        'show the report view
        If btn_Reports.Text = "Show Categories" Then
            bReportViewShowing = True
            reportsViewLayoutPanel.Show()
            ' Criteria is hidden, so the viewer sits beside the categories and spans columns 1 and
            ' 2.
            If bCriteriaShowing = False Then
                reportsLayoutPanel.SetColumn(reportsViewLayoutPanel, 0)
                reportsLayoutPanel.SetColumn(cryRptViewer, 1)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 2)
            Else
                ' All three panels are visible, one column each; the span is reset to 1 because an
                ' earlier state may have left the viewer two or three columns wide.
                reportsLayoutPanel.SetColumn(reportsViewLayoutPanel, 0)
                reportsLayoutPanel.SetColumn(criteriaLayoutPanel, 1)
                reportsLayoutPanel.SetColumn(cryRptViewer, 2)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 1)
            End If
            btn_Reports.Text = "Hide Categories"
        Else
            bReportViewShowing = False
            reportsViewLayoutPanel.Hide()
            ' With both side panels hidden, the viewer starts at column 0 and spans all three
            ' columns.
            If bCriteriaShowing = False Then
                reportsLayoutPanel.SetColumn(cryRptViewer, 0)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 3)
            Else
                ' Criteria moves left into column 0, and the viewer takes columns 1 and 2.
                reportsLayoutPanel.SetColumn(criteriaLayoutPanel, 0)
                reportsLayoutPanel.SetColumn(cryRptViewer, 1)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 2)
            End If
            btn_Reports.Text = "Show Categories"
        End If
        reportsLayoutPanel.ResumeLayout()
    End Sub
    ''' <summary>
    ''' The bLoading guard stops the refresh from running while the form is still setting control
    ''' values.
    ''' </summary>
    Private Sub chk_AllClients_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AllClients.CheckedChanged
        If bLoading = False Then
            UpdateReportView()
        End If
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it only runs if it is attached to the worker with
    ''' AddHandler; it copies the worker's percentage straight into the progress bar.
    ''' </summary>
    Private Sub bwkrInvoiceListing_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
        pbarClients.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' The bar is reset first so it is cleared on both paths. On error the message is shown and
    ''' nothing is viewed or printed. On success, the document and formula built earlier by
    ''' SetUpReportDetails are reused, and eView picks either the viewer or the printer.
    ''' </summary>
    Private Sub bwkrInvoiceListing_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        pbarClients.Value = 0
        If e.Error IsNot Nothing Then
            lbl_PrintTable.Text = "Invoice processing failed: " & e.Error.Message
            Exit Sub
        End If
        lbl_PrintTable.Text = "Invoices processed"
        ' When the tree selection is a category header (ReportName.None), the completion only
        ' updates the label.
        If Not fSelectedReport = ReportName.None Then
            If eView = ReportViewer.crystalviewer Then
                ViewReport(fReportDocument, fFormula, Nothing)
            Else
                PrintReport(fReportDocument, fFormula, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Arrow-key navigation changes the selection without a click, so the node's Name is compared
    ''' with the last remembered node, and only a different name triggers SetReport and a refresh.
    ''' The first keystroke after fSelectedNode is empty only records the node.
    ''' </summary>
    Private Sub tvReports_KeyUp(sender As Object, e As KeyEventArgs) Handles tvReports.KeyUp
        'code to case between key strokes. Make sure that the selected node is then highlighted
        If (tvReports.SelectedNode IsNot Nothing) Then
            If fSelectedNode Is Nothing Then
                fSelectedNode = tvReports.SelectedNode
            Else
                If tvReports.SelectedNode.Name <> fSelectedNode.Name Then
                    fSelectedNode = tvReports.SelectedNode
                    SetReport(fSelectedNode)
                    UpdateReportView()
                End If
            End If
            ' Enter runs the show-report click handler, passing the KeyEventArgs on as its event
            ' argument, whether or not the node changed.
            If e.KeyCode = Keys.Enter Then
                btn_ShowReport_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps the node's Name to a ReportName. Category headers and any unknown name give None.
    ''' Several nodes, such as the Both, Complete and Incomplete variants, collapse to one
    ''' ReportName, so the enum alone can't tell them apart.
    ''' </summary>
    Private Sub SetReport(ndSelection As TreeNode)
        Select Case ndSelection.Name
            'case statements for each report
            Case "ndClientReports", "ndCommunicationReports", "ndTaskReports", "ndTimesheetReports", "ndWIPReports", "ndInvoiceReports", "ndJobReports"
                fSelectedReport = ReportName.None
                'clients
            Case "ndClientListingSummary"
                fSelectedReport = ReportName.ClientSummary
            Case "ndClientListingDetailed"
                fSelectedReport = ReportName.ClientDetailed
            Case "ndJobsPerClient"
                fSelectedReport = ReportName.ClientJobs
                'communications
            Case "ndCommsStaffClient"
                fSelectedReport = ReportName.CommsClientStaff
            Case "ndCommsStaff"
                fSelectedReport = ReportName.CommsStaff
            Case "ndCommsClient"
                fSelectedReport = ReportName.CommsClient
            Case "ndCommsStaffDetail"
                fSelectedReport = ReportName.CommsStaffDetailed
                'tasks
            Case "ndTaskClientBoth", "ndTaskClientComplete", "ndTaskClientIncomplete"
                fSelectedReport = ReportName.TasksClient
            Case "ndTaskStaffBoth", "ndTaskStaffComplete", "ndTaskStaffIncomplete"
                fSelectedReport = ReportName.TasksStaff
                'timesheets
            Case "ndNonChargeable"
                fSelectedReport = ReportName.TimesheetNonCharge
            Case "ndChargeable"
                fSelectedReport = ReportName.TimesheetCharge
                'wip
            Case "ndClientWIP"
                fSelectedReport = ReportName.ClientWIP
            Case "ndWIPSummaryBoth", "ndWIPSummaryPassed", "ndWIPSummaryUnpassed"
                fSelectedReport = ReportName.WIPSummary
            Case "ndWIPSummaryDetails"
                fSelectedReport = ReportName.WIPSummaryDetails

                'invoices
            Case "ndInvoiceListingClient"
                fSelectedReport = ReportName.InvoiceClient
            Case "ndInvoiceListingInvoiceNo"
                fSelectedReport = ReportName.InvoiceRefno
            Case "ndInvoiceProfitDetail"
                fSelectedReport = ReportName.InvoiceProfitDetailed
            Case "ndInvoiceProfitSummary"
                fSelectedReport = ReportName.InvoiceProfitSummary
                'jobs
            Case "ndJobProfileBoth", "ndJobProfileCompleted", "ndJobProfileIncomplete"
                fSelectedReport = ReportName.JobProfile
                'psc's
            Case "ndPSCRegister"
                fSelectedReport = ReportName.PSCRegister

            Case Else
                fSelectedReport = ReportName.None
        End Select
        'change backcolour for realtime updating
        If fSelectedReport = ReportName.None Then
            fSelectedNode.BackColor = Color.White
        Else
            fSelectedNode.BackColor = Color.Gold
        End If
    End Sub

    ''' <summary>
    ''' Picks the .rpt file from fSelectedReport plus the checkboxes, loads it through
    ''' GetReportDocument, pushes any date or user parameters into the document, and mirrors them in
    ''' fDicParams before building fFormula. The ByRef FormulaValues argument is replaced only for
    ''' PSCRegister; every other report leaves the caller's dictionary as it was.
    ''' </summary>
    Private Sub SetUpReportDetails(ByRef FormulaValues As Dictionary(Of String, Object))
        'sets up the report document and also populates the formula for the report
        fDicParams = New Dictionary(Of String, Object)
        ' fFormula is cleared so that ReportName.None ends with an empty formula; fReportDocument
        ' is not cleared and keeps the previously loaded document.
        fFormula = ""
        Dim dtStart, dtEnd As Date
        Dim pv As ParameterDiscreteValue
        Dim paramFields As ParameterFieldDefinitions
        Dim paramField As ParameterFieldDefinition
        Dim currentValues As ParameterValues

        Select Case fSelectedReport
            Case ReportName.JobProfile

                ' Each all-clients checkbox choice selects a separate .rpt file rather than
                ' changing the formula.
                If chk_AllClients.Checked Then
                    fReportFileString = "jobstagesbyclient_practicemanager_allclients.rpt"
                Else
                    fReportFileString = "jobstagesbyclient_practicemanager.rpt"
                End If
                fReportDocument = GetReportDocument(fReportFileString)
                ' Runs after fReportDocument has been loaded and before the formula is built.
                SetUpJobProfileReport()
                fFormula = GetJobStagesFormula()

            Case ReportName.ClientWIP

                ' Only the per-user file receives pUserCode; the all-clients file is loaded with
                ' no parameters set here.
                If chk_AllClients.Checked Then
                    fReportFileString = "client wip_practicemanager_allclients.rpt"
                    fReportDocument = GetReportDocument(fReportFileString)
                Else
                    fReportFileString = "client wip_practicemanager.rpt"
                    fReportDocument = GetReportDocument(fReportFileString)

                    'set up the user code parameter
                    paramField = fReportDocument.DataDefinition.ParameterFields("pUserCode")
                    currentValues = paramField.CurrentValues
                    pv = New ParameterDiscreteValue
                    pv.Value = ClsUser.sUserCode
                    currentValues.Add(pv)
                    paramField.ApplyCurrentValues(currentValues)
                    fReportDocument.SetParameterValue("pUserCode", pv)
                    fDicParams.Add("pUserCode", ClsUser.sUserCode)

                End If
                fFormula = GetWIPFormula()

            ' The two checkboxes give four files: with or without interim bills, times all clients
            ' or not.
            Case ReportName.WIPSummary
                'set up formula
                If chkIncludeInterimBills.Checked Then
                    'report with interim bills
                    If chk_AllClients.Checked Then
                        fReportFileString = "clientoutstandingwipandinterimbills_allclients.rpt"
                    Else
                        fReportFileString = "clientoutstandingwipandinterimbills.rpt"
                    End If
                Else
                    'report without interim bills
                    If chk_AllClients.Checked Then
                        fReportFileString = "clientoutstandingwip_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "clientoutstandingwip_practicemanager.rpt"
                    End If
                End If
                fReportDocument = GetReportDocument(fReportFileString)
                SetUpWIPSummaryParams()

                fFormula = GetWIPFormula()

            ' This report has no all-clients variant, so chk_AllClients is ignored here.
            Case ReportName.WIPSummaryDetails
                'set up formula
                If chkIncludeInterimBills.Checked Then
                    'report with interim bills
                    fReportFileString = "wipsummaryincludinginterimbills.rpt"
                Else
                    'report without interim bills
                    fReportFileString = "wipsummarydetails_practicemanager.rpt"
                End If
                fReportDocument = GetReportDocument(fReportFileString)
                SetUpWIPSummaryDetailParams()

                fFormula = getWIPSummaryDetailFormula()


            ' One case covers all four invoice reports, and exactly one of the If blocks below
            ' sets the file. InvoiceRefno has a single file whatever the checkboxes say, while the
            ' profit detail report has four files (timesheet entries times all clients).
            Case ReportName.InvoiceClient, ReportName.InvoiceRefno, ReportName.InvoiceProfitDetailed, ReportName.InvoiceProfitSummary
                'set up formula based on invoice report

                If fSelectedReport = ReportName.InvoiceClient Then
                    If chk_AllClients.Checked Then
                        fReportFileString = "invoicelisting_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "invoicelisting_practicemanager.rpt"
                    End If
                End If

                If fSelectedReport = ReportName.InvoiceProfitDetailed Then
                    If chkIncludeTimesheetEntries.Checked Then
                        If chk_AllClients.Checked Then
                            fReportFileString = "invoiceprofitswipandtimesheets_allclients.rpt"
                        Else
                            fReportFileString = "invoiceprofitswipandtimesheets.rpt"
                        End If
                    Else
                        If chk_AllClients.Checked Then
                            fReportFileString = "invoiceprofitsonly_allclients.rpt"
                        Else
                            fReportFileString = "invoiceprofitsonly.rpt"
                        End If
                    End If
                End If

                If fSelectedReport = ReportName.InvoiceProfitSummary Then
                    If chk_AllClients.Checked Then
                        fReportFileString = "invoiceprofitssummary_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "invoiceprofitssummary_practicemanager.rpt"
                    End If
                End If

                If fSelectedReport = ReportName.InvoiceRefno Then
                    fReportFileString = "invoicelistingbyinvref_practicemanager.rpt"
                End If
                fReportDocument = GetReportDocument(fReportFileString)
                'set up start and end dates

                If chkAllDates.Checked = False Then
                    dtStart = ccboStartDate.Value.Date
                    dtEnd = ccboEndDate.Value.Date
                Else
                    dtStart = "01/01/2010"
                    dtEnd = "01/01/2999"
                End If

                'set up the invoices to be printed
                paramFields = fReportDocument.DataDefinition.ParameterFields
                paramField = paramFields("StartDate")
                currentValues = paramField.CurrentValues
                pv = New ParameterDiscreteValue
                pv.Value = dtStart
                currentValues.Add(pv)
                paramField.ApplyCurrentValues(currentValues)
                fReportDocument.SetParameterValue("StartDate", pv)

                paramField = paramFields("EndDate")
                currentValues = paramField.CurrentValues
                pv = New ParameterDiscreteValue
                pv.Value = dtEnd
                currentValues.Add(pv)
                paramField.ApplyCurrentValues(currentValues)
                fReportDocument.SetParameterValue("EndDate", pv)
                ' The same dates are recorded in fDicParams alongside the document's parameters.
                fDicParams.Add("StartDate", dtStart)
                fDicParams.Add("EndDate", dtEnd)

                fFormula = GetInvoiceFormula()

            Case ReportName.TimesheetNonCharge, ReportName.TimesheetCharge
                ' Chargeable and non-chargeable are told apart by the tree's current node name
                ' rather than by fSelectedReport, so the tree selection must still match. The
                ' non-chargeable file has no all-clients variant.
                If tvReports.SelectedNode.Name = "ndNonChargeable" Then
                    'non-chargeable report
                    fReportFileString = "nonchargeables_practicemanager.rpt"
                Else
                    If chk_AllClients.Checked Then
                        fReportFileString = "timesheetbyclients_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "timesheetbyclients_practicemanager.rpt"
                    End If

                End If
                fReportDocument = GetReportDocument(fReportFileString)

                ' Same date logic as the invoice reports: either the picker dates or the fixed
                ' wide range when all dates is ticked.
                If chkAllDates.Checked = False Then
                    dtStart = ccboStartDate.Value.Date
                    dtEnd = ccboEndDate.Value.Date
                Else
                    dtStart = "01/01/2010"
                    dtEnd = "01/01/2999"
                End If
                'set up the timesheets to be printed
                paramFields = fReportDocument.DataDefinition.ParameterFields
                paramField = paramFields("StartDate")
                currentValues = paramField.CurrentValues
                pv = New ParameterDiscreteValue
                pv.Value = dtStart
                currentValues.Add(pv)
                paramField.ApplyCurrentValues(currentValues)
                fReportDocument.SetParameterValue("StartDate", pv)

                paramField = paramFields("EndDate")
                currentValues = paramField.CurrentValues
                pv = New ParameterDiscreteValue
                pv.Value = dtEnd
                currentValues.Add(pv)
                paramField.ApplyCurrentValues(currentValues)
                fReportDocument.SetParameterValue("EndDate", pv)
                fDicParams.Add("StartDate", dtStart)
                fDicParams.Add("EndDate", dtEnd)


                fFormula = GetTimesheetFormula()

            ' Each of these two reports loads its own file. The formula is shared, built by
            ' GetClientFormula.
            Case ReportName.ClientSummary, ReportName.ClientDetailed
                If fSelectedReport = ReportName.ClientDetailed Then
                    If chk_AllClients.Checked Then
                        fReportFileString = "clientdetailed_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "clientdetailed_practicemanager.rpt"
                    End If
                    fReportDocument = GetReportDocument(fReportFileString)

                End If

                If fSelectedReport = ReportName.ClientSummary Then
                    If chk_AllClients.Checked Then
                        fReportFileString = "clientsummary_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "clientsummary_practicemanager.rpt"

                    End If
                    fReportDocument = GetReportDocument(fReportFileString)

                End If
                fFormula = GetClientFormula()

            Case ReportName.ClientJobs
                If chk_AllClients.Checked Then
                    fReportFileString = "clientbyservice_practicemanager_allclients.rpt"
                Else
                    fReportFileString = "clientbyservice_practicemanager.rpt"
                End If
                fReportDocument = GetReportDocument(fReportFileString)
                fFormula = GetClientJobsFormula()

            Case ReportName.TasksStaff, ReportName.TasksClient
                ' Client and staff deadline reports each have an all-clients file. The complete
                ' and incomplete node variants reach here as the same ReportName.
                If fSelectedReport = ReportName.TasksClient Then
                    If chk_AllClients.Checked Then
                        fReportFileString = "deadlinebyclient_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "deadlinebyclient_practicemanager.rpt"
                    End If
                Else
                    If chk_AllClients.Checked Then
                        fReportFileString = "deadlinebystaff_practicemanager_allclients.rpt"
                    Else
                        fReportFileString = "deadlinebystaff_practicemanager.rpt"
                    End If
                End If

                fReportDocument = GetReportDocument(fReportFileString)
                ' Tasks use the same StartDate and EndDate parameter pair as the invoices and
                ' timesheets.
                If chkAllDates.Checked = False Then
                    dtStart = ccboStartDate.Value.Date
                    dtEnd = ccboEndDate.Value.Date
                Else
                    dtStart = "01/01/2010"
                    dtEnd = "01/01/2999"
                End If
                'set up the tasks to be printed
                paramFields = fReportDocument.DataDefinition.ParameterFields
                paramField = paramFields("StartDate")
                currentValues = paramField.CurrentValues
                pv = New ParameterDiscreteValue
                pv.Value = dtStart
                currentValues.Add(pv)
                paramField.ApplyCurrentValues(currentValues)
                fReportDocument.SetParameterValue("StartDate", pv)

                paramField = paramFields("EndDate")
                currentValues = paramField.CurrentValues
                pv = New ParameterDiscreteValue
                pv.Value = dtEnd
                currentValues.Add(pv)
                paramField.ApplyCurrentValues(currentValues)
                fReportDocument.SetParameterValue("EndDate", pv)
                fDicParams.Add("StartDate", dtStart)
                fDicParams.Add("EndDate", dtEnd)

                fFormula = GetTasksFormula()
            ' The client-only and staff-only communication reports have one file each. The summary
            ' and detailed reports switch to an all-clients file when that box is ticked.
            Case ReportName.CommsClientStaff, ReportName.CommsStaff, ReportName.CommsClient, ReportName.CommsStaffDetailed
                Select Case fSelectedReport
                    Case ReportName.CommsClient
                        fReportFileString = "commbyclient_practicemanager.rpt"
                        fReportDocument = GetReportDocument(fReportFileString)
                    Case ReportName.CommsClientStaff
                        If chk_AllClients.Checked Then
                            fReportFileString = "communicationssummary_practicemanager_allclients.rpt"
                        Else
                            fReportFileString = "communicationssummary_practicemanager.rpt"
                        End If
                        fReportDocument = GetReportDocument(fReportFileString)
                    Case ReportName.CommsStaff
                        fReportFileString = "commbystaff_practicemanager.rpt"
                        fReportDocument = GetReportDocument(fReportFileString)
                    Case ReportName.CommsStaffDetailed
                        If chk_AllClients.Checked Then
                            fReportFileString = "communicationsdetailed_practicemanager_allclients.rpt"
                        Else
                            fReportFileString = "communicationsdetailed_practicemanager.rpt"
                        End If
                        fReportDocument = GetReportDocument(fReportFileString)
                End Select

                fFormula = GetCommFormula()

            ' A new dictionary replaces the caller's through ByRef; its keys are the formula names
            ' the PSC report reads.
            Case ReportName.PSCRegister
                FormulaValues = New Dictionary(Of String, Object)

                fReportFileString = "PSCRegister.rpt"
                fReportDocument = GetReportDocument(fReportFileString)
                With FormulaValues
                    .Add("CompanyKey", General_SelectedClient.RefNo)
                    ' ReviewDate is stored as Crystal formula text, not as a Date:
                    ' Date(yyyy,MM,dd) filled with today's digits.
                    .Add("ReviewDate", ("Date(" & Format(Date.Today, "yyyy,MM,dd") & ")"))
                    ' The timesheet-entries checkbox is reused here: -1 when it is ticked, 0
                    ' otherwise.
                    .Add("InternalUse", IIf(chkIncludeTimesheetEntries.Checked, -1, 0))
                    .Add("HasPSCs", bHasPSC)

                    ' Without PSCs the selection is limited to the client's Refno. With PSCs it
                    ' also keeps only change-log rows dated on or before the @ReviewDate formula.
                    If bHasPSC = False Then
                        fFormula = "{CLIENTSTORE.Refno} = " & General_SelectedClient.RefNo.ToString
                    Else
                        fFormula = "{CLIENTSTORE.Refno} = " & General_SelectedClient.RefNo.ToString & " and {PSC_ChangeLog.DateChanged}<= {@ReviewDate}"
                    End If


                End With
            ' Headers reach here and leave fFormula empty.
            Case ReportName.None

        End Select
    End Sub

    ''' <summary>
    ''' A TreeView normally stops showing its selection once it loses focus, so the selected node is
    ''' painted gold to stay visible. This happens even for header nodes, unlike in SetReport.
    ''' </summary>
    Private Sub tvReports_Leave(sender As Object, e As EventArgs) Handles tvReports.Leave
        'change colour for highlight
        If tvReports.SelectedNode IsNot Nothing Then
            tvReports.SelectedNode.BackColor = Color.Gold
        End If
    End Sub

    ''' <summary>
    ''' Clears the back colour of nodes at the top three levels before a new selection is made;
    ''' nodes nested deeper than that keep their colour.
    ''' </summary>
    Private Sub tvReports_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles tvReports.BeforeSelect
        For Each nd As TreeNode In Me.tvReports.Nodes
            nd.BackColor = Color.White
            If nd.Nodes.Count > 0 Then
                For Each innernd As TreeNode In nd.Nodes
                    innernd.BackColor = Color.White
                    If innernd.Nodes.Count > 0 Then
                        For Each maxnd As TreeNode In innernd.Nodes
                            maxnd.BackColor = Color.White
                        Next
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub chk_Associates_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Associates.CheckedChanged
    End Sub

    ''' <summary>
    ''' Changing the tax year refreshes the report view, but not while the form is loading.
    ''' </summary>
    Private Sub intTaxYear_ValueChanged(sender As Object, e As EventArgs) Handles intTaxYear.ValueChanged
        If bLoading = False Then
            UpdateReportView()
        End If
    End Sub


    ''' <summary>
    ''' eView is set to printer before DisplayReport, so the invoice worker's completion handler
    ''' also prints rather than views. The tree is then enabled and focused so keyboard navigation
    ''' can carry on.
    ''' </summary>
    Private Sub btn_PrintReport_Click_1(sender As Object, e As EventArgs) Handles btn_PrintReport.Click
        eView = ReportViewer.printer
        DisplayReport(eView)
        tvReports.Enabled = True
        tvReports.Focus()

    End Sub
#End Region

End Class
