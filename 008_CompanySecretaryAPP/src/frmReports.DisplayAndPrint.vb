' Lets the user pick a report from a permission-filtered tree, set criteria in check-box grids,
' and then show, print or export it through a Crystal Reports viewer. AddNodeToTreeView builds the
' tree. A double-click on a node runs SetReport and UpdateReportView, and then the show button's
' handler. DisplayReport hides the criteria and disables the tree, runs SetUpReportDetails, then
' branches on fSelectedReport. Each branch either prints or views the prepared document directly,
' or hands fLstClientNosSelected to the bwkrPrintTable background worker. State shared across
' these handlers lives in form fields such as fSelectedNode, fSelectedReport, fReportDocument,
' fFormula and eView. Whoever calls DisplayReport must re-enable and refocus the tree afterwards.
#Region "Imports"
Imports System.Data.OleDb
Imports System.ComponentModel.DataAnnotations
Imports System.Data.SqlClient

Imports Janus.Windows.GridEX

Imports ClientManager_BLL
Imports ClientManager_BLL.ClientManager_DAL
Imports ClientManager_BLL.clsClientM
Imports ClientManager_BLL.ClsUser

Imports System.IO
#End Region

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Client numbers handed to bwkrPrintTable when "All clients" is not ticked. SetClientReport
    ''' replaces the whole list with a single client.
    ''' </summary>
    Dim fLstClientNosSelected As New List(Of Long)

#Region "Private procedures"
    ''' <summary>
    ''' Sent as the "HasPSCs" formula value when btn_CrystalView_Click generates the PSC register.
    ''' </summary>
    Dim bHasPSC As Boolean = False
    ''' <summary>
    ''' When True, AddNodeToTreeView leaves out the Registers branch.
    ''' </summary>
    Dim bIsHuman As Boolean = False


    ''' <summary>
    '''     This parameter indicates whether the grids should be grouped by client or not. We will initially only use this for the following report types:
    '''     a. Client Slips and Cesdaily itemisation report
    ''' </summary>
    ''' <remarks></remarks>

    Dim bShowClientBased As Boolean = False

#Region "Functions"
    ''' <summary>
    ''' Sets up the current report and routes it to the printer, to the on-screen viewer, or to the
    ''' background worker, depending on the report type and on chk_AllClients. eView only matters
    ''' inside the inner Select blocks, where printer and crystalviewer are acted on. Any other
    ''' value, such as classview from btn_CrystalView_Click, still runs the setup and can still
    ''' start the worker. The tree is left disabled, so every caller re-enables it after this
    ''' returns.
    ''' </summary>
    Private Sub DisplayReport(ByVal eView As ReportViewer)

        'Call to display the report on screen or to the printer

        'remove the criteria selection grids etc. off the screen so they're not in the way

        ShowCriteria(False)

        ' Reasserting the stored node and disabling the tree keeps the selection fixed while the
        ' report is being produced.
        tvReports.SelectedNode = fSelectedNode 'v180 - to prevent de-selection
        tvReports.Enabled = False

        ' Filled by SetUpReportDetails. Only the PSC register branch passes these formulas on.
        Dim rptFormulas As Dictionary(Of String, Object)


        Try
            ' The branches below use fReportDocument, fFormula and rptFormulas after this call, so
            ' it has to come first.
            SetUpReportDetails(rptFormulas)


            ' For example, PSCRegister sent to the printer goes to PrintReport with its formulas.
            ' CommsClientStaff with "All clients" unticked starts the worker instead, whatever
            ' eView is.
            Select Case fSelectedReport

                Case ReportName.InvoiceRefno

                    Select Case eView
                        Case ReportViewer.printer
                            PrintReport(fReportDocument, fFormula)
                        Case ReportViewer.crystalviewer 'v181
                            ViewReport(fReportDocument, fFormula, Nothing)
                    End Select

                ' These three reports go straight to the printer or viewer regardless of
                ' chk_AllClients, so the progress label and bar are hidden.
                Case ReportName.CommsStaff, ReportName.CommsClient, ReportName.TimesheetNonCharge
                    'v194 These reports now have entered formula fields
                    lbl_PrintTable.Hide()
                    pbarClients.Hide()
                    Select Case eView
                        Case ReportViewer.printer
                            PrintReport(fReportDocument, fFormula)
                        Case ReportViewer.crystalviewer 'v181
                            ViewReport(fReportDocument, fFormula, Nothing)
                    End Select

                Case ReportName.CommsClientStaff, ReportName.CommsStaffDetailed
                    ' With every client chosen, the whole report is produced in one pass.
                    ' Otherwise only the listed client numbers are processed in the background,
                    ' with a progress bar shown.
                    If chk_AllClients.Checked Then
                        lbl_PrintTable.Hide()
                        pbarClients.Hide()
                        Select Case eView
                            Case ReportViewer.printer
                                PrintReport(fReportDocument, fFormula)
                            Case ReportViewer.crystalviewer 'v181
                                ViewReport(fReportDocument, fFormula, Nothing)
                        End Select
                    Else
                        lbl_PrintTable.Text = "Processing clients"
                        lbl_PrintTable.Show()
                        pbarClients.Show()
                        ' RunWorkerAsync throws InvalidOperationException if the worker is still
                        ' busy from an earlier run. The Catch below then reports it.
                        bwkrPrintTable.RunWorkerAsync(fLstClientNosSelected)
                    End If
                ' The PSC register ignores chk_AllClients and is the only branch that passes
                ' rptFormulas to the output calls.
                Case ReportName.PSCRegister

                    Select Case eView
                        Case ReportViewer.printer
                            PrintReport(fReportDocument, fFormula, rptFormulas) 'v235 - These reports now allow for running balances in rptFormulas which are to be passed to the document

                        Case ReportViewer.crystalviewer
                            ViewReport(fReportDocument, fFormula, rptFormulas)
                    End Select
                ' No report selected, so nothing is output beyond the setup above.
                Case ReportName.None

                ' Any other report follows the same all-clients or selected-clients split as the
                ' communication reports above.
                Case Else
                    If chk_AllClients.Checked Then
                        lbl_PrintTable.Hide()
                        pbarClients.Hide()
                        Select Case eView
                            Case ReportViewer.printer
                                PrintReport(fReportDocument, fFormula)
                            Case ReportViewer.crystalviewer
                                ViewReport(fReportDocument, fFormula, Nothing)
                        End Select
                    Else
                        lbl_PrintTable.Text = "Processing clients"
                        lbl_PrintTable.Show()
                        pbarClients.Show()
                        bwkrPrintTable.RunWorkerAsync(fLstClientNosSelected)
                    End If
            End Select


        Catch ex As Exception
            ' Errors from setup, printing, viewing or starting the worker all end here. The
            ' criteria stay hidden and the tree stays disabled until the caller re-enables it.
            MessageBox.Show(ex.Message, "File Handling", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Applies the same logon details to every table of oReport, copies any matching formula texts,
    ''' and sets the record selection formula. It then prints whatever the viewer currently holds.
    ''' Formula keys that the report does not define are ignored.
    ''' </summary>
    Private Sub PrintReport(ByVal oReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, sFormula As String, Optional ByVal pFormulaFields As Dictionary(Of String, Object) = Nothing)

        Dim myTableLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfo()
        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo()
        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table

        'Initialises the connection collection...
        myConnectionInfo.DatabaseName = "ClientDB09A.mdb"
        myConnectionInfo.Password = PMPassword
        myConnectionInfo.ServerName = "Lanviria Client"
        myConnectionInfo.AllowCustomConnection = True
        ' One TableLogOnInfo object is shared by every table in the loop below.
        myTableLogOnInfos.ConnectionInfo = myConnectionInfo


        myTables = oReport.Database.Tables
        For Each myTable In myTables
            myTable.ApplyLogOnInfo(myTableLogOnInfos)
        Next
        'assign FormulaFields before printing

        'v194
        Dim oFormulaField As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition


        ' Nothing or an empty dictionary skips the loop, so callers passing Nothing leave the
        ' report's formula texts as designed.
        If pFormulaFields IsNot Nothing AndAlso pFormulaFields.Count <> 0 Then

            'v194
            For Each oFormulaField In oReport.DataDefinition.FormulaFields

                If pFormulaFields.ContainsKey(oFormulaField.Name) Then
                    ' Values are turned into formula text with CStr. For example, a "CompanyKey"
                    ' entry holding 123 becomes the text "123", and True becomes "True".
                    oReport.DataDefinition.FormulaFields(oFormulaField.Name).Text = CStr(pFormulaFields.Item(oFormulaField.Name))
                End If

            Next
        End If

        ' Set after the formulas so the selection is applied together with them on this document.
        oReport.RecordSelectionFormula = sFormula

        'v213 added test
        If cryRptViewer.ReportSource Is Nothing Then
            ' Without a loaded source there is nothing to print, so the method stops before
            ' PrintReport.
            MessageBox.Show("No report source has been detected in the Report Viewer.", "Report Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cryRptViewer.PrintReport()

    End Sub


    Private Sub ExportReport(ByVal oPDFSec As clsDocumentSecure)

    End Sub

#End Region
#End Region


    ''' <summary>
    ''' Marking the event handled stops the viewer's own refresh. The report is instead rebuilt
    ''' through DisplayReport in viewer mode, and the tree is re-enabled that DisplayReport
    ''' disabled.
    ''' </summary>
    Private Sub cryRptViewer_ReportRefresh(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ViewerEventArgs) Handles cryRptViewer.ReportRefresh

        'Was required here to prevent repeated onscreen reports from multiplying the displayed view
        e.Handled = True

        ' eView is a form field shared with mnu1_CommandClick, which sets it to printer before the
        ' same call.
        eView = ReportViewer.crystalviewer

        DisplayReport(eView)

        tvReports.Enabled = True
        tvReports.Focus()


    End Sub



    ''' <summary>
    ''' Prepares the criteria grids for the selected report. For job-based reports, grdJobs is bound
    ''' to a list and gets a check-box selector column at index 0 keyed "coljobselect". All rows
    ''' start ticked, so by default every job is included. Reports not listed, and the empty WIP
    ''' cases, leave the grids as they are.
    ''' </summary>
    Private Sub SetUpGrids()


        Select Case fSelectedReport
            Case ReportName.ClientJobs

                ' RetrieveStructure builds the columns from the bound list, and the keys hidden
                ' next are looked up in that structure.
                grdJobs.DataSource = clsServiceManager.GetServiceItemList(ServiceItemFor.Client)
                grdJobs.RetrieveStructure()

                grdJobs.RootTable.Columns("lanviria").Visible = False
                grdJobs.RootTable.Columns("type").Visible = False
                grdJobs.RootTable.Columns("serviceheader").Visible = False
                grdJobs.RootTable.Columns("year").Visible = False
                grdJobs.RootTable.Columns("periodyearend").Visible = False
                grdJobs.RootTable.Columns("fixedcost").Visible = False
                grdJobs.RootTable.Columns("fixedamount").Visible = False
                grdJobs.RootTable.Columns("dirty").Visible = False
                grdJobs.RootTable.Columns("warndays").Visible = False
                grdJobs.RootTable.Columns("refno").Visible = False

                grdJobs.RootTable.Columns("servicename").Width = 175
                grdJobs.RootTable.Columns("servicename").Caption = "Jobs"
                grdJobs.RootTable.Columns("servicename").HeaderAlignment = TextAlignment.Center

                Dim fstyle As New GridEXFormatStyle
                fstyle.FontUnderline = TriState.True
                grdJobs.RootTable.Columns("servicename").HeaderStyle = fstyle

                Dim oColumn As GridEXColumn

                ' ActAsSelector ties the check box to the row's checked state. CheckAllRecords
                ' then ticks every row. The grdJobs click handlers match on the key
                ' "coljobselect".
                oColumn = New GridEXColumn("coljobselect", Janus.Windows.GridEX.ColumnType.CheckBox, Janus.Windows.GridEX.EditType.CheckBox)
                oColumn.ActAsSelector = True
                oColumn.Width = 35
                grdJobs.RootTable.Columns.Insert(0, oColumn)

                grdJobs.CheckAllRecords()

            ' Same grid layout as ClientJobs, built from the same client service item list.
            Case ReportName.JobProfile

                grdJobs.DataSource = clsServiceManager.GetServiceItemList(ServiceItemFor.Client)
                grdJobs.RetrieveStructure()

                grdJobs.RootTable.Columns("lanviria").Visible = False
                grdJobs.RootTable.Columns("type").Visible = False
                grdJobs.RootTable.Columns("serviceheader").Visible = False
                grdJobs.RootTable.Columns("year").Visible = False
                grdJobs.RootTable.Columns("periodyearend").Visible = False
                grdJobs.RootTable.Columns("fixedcost").Visible = False
                grdJobs.RootTable.Columns("fixedamount").Visible = False
                grdJobs.RootTable.Columns("dirty").Visible = False
                grdJobs.RootTable.Columns("warndays").Visible = False
                grdJobs.RootTable.Columns("refno").Visible = False

                grdJobs.RootTable.Columns("servicename").Width = 175
                grdJobs.RootTable.Columns("servicename").Caption = "Jobs"
                grdJobs.RootTable.Columns("servicename").HeaderAlignment = TextAlignment.Center

                Dim fstyle As New GridEXFormatStyle
                fstyle.FontUnderline = TriState.True
                grdJobs.RootTable.Columns("servicename").HeaderStyle = fstyle

                Dim oColumn As GridEXColumn

                oColumn = New GridEXColumn("coljobselect", Janus.Windows.GridEX.ColumnType.CheckBox, Janus.Windows.GridEX.EditType.CheckBox)
                oColumn.ActAsSelector = True
                oColumn.Width = 35
                grdJobs.RootTable.Columns.Insert(0, oColumn)

                grdJobs.CheckAllRecords()

            Case ReportName.TimesheetNonCharge
                ' Non-chargeable timesheet reports list non-chargeable job types rather than
                ' client services.
                grdJobs.DataSource = clsOptionsManager.GetNonChargeableJobsList() 'v49 - the query no longer catches deleted recs from synch
                grdJobs.RetrieveStructure()


                grdJobs.RootTable.Columns("refno").Visible = False
                grdJobs.RootTable.Columns("dirty").Visible = False
                grdJobs.RootTable.Columns("code").Visible = False
                grdJobs.RootTable.Columns("refno").Visible = False
                'this column is the joint between Userjobs and Joblist and gets added twice so must never be displayed


                grdJobs.RootTable.Columns("description").Width = 175
                grdJobs.RootTable.Columns("description").Caption = "Non Charge Types"
                grdJobs.RootTable.Columns("description").HeaderAlignment = TextAlignment.Center

                Dim gFontEx As New GridEXFormatStyle
                gFontEx.FontUnderline = TriState.True
                grdJobs.RootTable.Columns("description").HeaderStyle = gFontEx


                Dim oColumn As GridEXColumn

                oColumn = New GridEXColumn("coljobselect", Janus.Windows.GridEX.ColumnType.CheckBox, Janus.Windows.GridEX.EditType.CheckBox)
                grdJobs.RootTable.Columns.Insert(0, oColumn)

                ' The selector settings are applied after insertion by looking the column up by
                ' its key. The effect is the same as in the branches above.
                grdJobs.RootTable.Columns("coljobselect").ActAsSelector = True
                grdJobs.RootTable.Columns("coljobselect").Width = 35

                grdJobs.CheckAllRecords()

            ' The WIP reports need no grid preparation here.
            Case ReportName.ClientWIP

            Case ReportName.WIPSummary

            Case ReportName.TasksClient, ReportName.TasksStaff
                ' Only ticks all task rows. The task grid's selector column key is "selcol".
                grdTasks.CheckAllRecords()

            ' These reports need no grid changes at this stage.
            Case ReportName.CommsStaff, ReportName.CommsClient, ReportName.CommsClientStaff, ReportName.CommsStaffDetailed, ReportName.TimesheetCharge




        End Select
    End Sub


    ''' <summary>
    ''' The first double-click, with no stored node, only records the node. A later double-click on
    ''' a node with a different Name runs SetReport and UpdateReportView. Either way, the report is
    ''' then shown if the show button is visible. Double-clicking the already stored node skips the
    ''' setup and goes straight to showing it.
    ''' </summary>
    Private Sub tvReports_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvReports.DoubleClick

        If tvReports.SelectedNode Is Nothing Then
            Exit Sub
        End If

        If fSelectedNode Is Nothing Then
            'v180- now this is the direct route to reports as we have to be set where we are as we never see the pre-run screen
            'v205 - but when we return from the preview screen we need to reset the existing selected node
            fSelectedNode = tvReports.SelectedNode
        Else
            If tvReports.SelectedNode.Name <> fSelectedNode.Name Then
                fSelectedNode = tvReports.SelectedNode
                SetReport(fSelectedNode)
                UpdateReportView()
            End If
        End If


        ' The show button's visibility acts as the gate for running the report straight from the
        ' tree.
        If btn_ShowReport.Visible = True Then
            btn_ShowReport_Click(sender, e)
        End If

    End Sub

    Private Sub btn_Criteria_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Criteria.Click

        ' The direction is decided by the caption, so this text must match what the button shows
        ' while the criteria are hidden.
        If btn_Criteria.Text = "Show Criteria" Then
            ShowCriteria(True)
        Else
            ShowCriteria(False)
        End If

    End Sub


    ''' <summary>
    ''' Only clicks in the selector column change what the report covers, so only they refresh the
    ''' view. CurrentColumn is Nothing when the click lands outside any column.
    ''' </summary>
    Private Sub grdStaff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdStaff.Click
        If grdStaff.CurrentColumn Is Nothing Then Exit Sub

        If grdStaff.CurrentColumn.Key = "colstaffselect" Then UpdateReportView()
    End Sub

    Private Sub grdJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdJobs.Click

        If grdJobs.CurrentColumn Is Nothing Then Exit Sub

        If grdJobs.CurrentColumn.Key = "coljobselect" Then UpdateReportView()
    End Sub

    Private Sub grdTasks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTasks.Click

        If grdTasks.CurrentColumn Is Nothing Then Exit Sub

        If grdTasks.CurrentColumn.Key = "selcol" Then UpdateReportView()
    End Sub

    ''' <summary>
    ''' A click on the selector header ticks or unticks all rows, so the view is refreshed.
    ''' </summary>
    Private Sub grdTasks_ColumnHeaderClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdTasks.ColumnHeaderClick

        If e.Column.Key = "selcol" Then UpdateReportView()
    End Sub

    Private Sub grdJobs_ColumnHeaderClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdJobs.ColumnHeaderClick

        If e.Column.Key = "coljobselect" Then UpdateReportView()
    End Sub

    Private Sub grdStaff_ColumnHeaderClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdStaff.ColumnHeaderClick

        If e.Column.Key = "colstaffselect" Then UpdateReportView()
    End Sub

    Private Sub chkClosedComms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClosedComms.CheckedChanged
        UpdateReportView()
    End Sub

    ''' <summary>
    ''' Binds grdStaff to the simple users list and leaves only the name column visible, read-only.
    ''' It adds a "colstaffselect" selector column at index 0 and ticks every staff member, so by
    ''' default all staff are included.
    ''' </summary>
    Public Sub PopulateTheStaffGrid()
        With grdStaff
            .DataSource = clsOptionsManager.GetSimpleUsersList()
            .RetrieveStructure()


            With .RootTable
                .Columns("refno").Visible = False
                .Columns("dept").Visible = False
                .Columns("units").Visible = False
                .Columns("unittime").Visible = False
                .Columns("gradeid").Visible = False
                .Columns("code").Visible = False
                .Columns("workingweek").Visible = False
                ' NoEdit keeps the names read-only while the selector check box stays editable.
                .Columns("name").EditType = EditType.NoEdit
                .Columns("name").Width = 175
                .Columns("name").Caption = "Staff"
                .Columns("grade").Visible = False

                Dim oFontEx As New GridEXFormatStyle
                oFontEx.FontUnderline = TriState.True

                grdStaff.RootTable.Columns("name").HeaderStyle = oFontEx
                grdStaff.RootTable.Columns("name").HeaderAlignment = TextAlignment.Center


                Dim oColumn As New GridEXColumn("colstaffselect", Janus.Windows.GridEX.ColumnType.CheckBox, Janus.Windows.GridEX.EditType.CheckBox)
                grdStaff.RootTable.Columns.Insert(0, oColumn)

                grdStaff.RootTable.Columns("colstaffselect").ActAsSelector = True
                grdStaff.RootTable.Columns("colstaffselect").Width = 35

            End With
        End With

        grdStaff.CheckAllRecords()
    End Sub

    Private Sub chkIncludeInterimBills_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeInterimBills.CheckedChanged
        UpdateReportView()
    End Sub

    Private Sub chkIncludeTimesheetEntries_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeTimesheetEntries.CheckedChanged
        UpdateReportView()
    End Sub

    ''' <summary>
    ''' Restricts later selected-clients runs to this one client. Any earlier selection is
    ''' discarded, not appended to.
    ''' </summary>
    Public Sub SetClientReport(ByVal lClient As Long)
        fLstClientNosSelected = New List(Of Long)

        fLstClientNosSelected.Add(lClient)
    End Sub


    ''' <summary>
    ''' Rebuilds the report tree from the user group's report permissions and the client-based mode.
    ''' Groups are added conditionally, so iMainInd tracks the index of the next top-level node. It
    ''' must be advanced once for each top-level node added. For example, without client listing
    ''' rights, Communication becomes node 0.
    ''' </summary>
    Private Sub AddNodeToTreeView()

        Dim iMainInd As Integer = 0

        ' Once True, bShowClientBased stays True. Otherwise it follows whether the form is shown
        ' modally. In that mode, job-level WIP, non-chargeable and invoice-number reports are left
        ' out, and Registers can appear.
        If bShowClientBased = False Then bShowClientBased = Me.Modal
        tvReports.Nodes.Clear()

        'We'll get wayyyy too long list here if we're not careful. Sort it out (09-08-05)
        '--------------------------
        If SystemUser.Group.ReportPermissions.ClientListingSummary _
        OrElse SystemUser.Group.ReportPermissions.ClientListingDetailed _
        OrElse SystemUser.Group.ReportPermissions.ClientPerStaff Then

            tvReports.Nodes.Add("ndClientReports", "Client")
            With tvReports.Nodes(iMainInd)
                iMainInd += 1
                .Nodes.Add("ndClientListingSummary", "Client Summary")
                .Nodes.Add("ndClientListingDetailed", "Client Details")

                .Nodes.Add("ndJobsPerClient", "Jobs per Client")
            End With


        End If


        If SystemUser.Group.ReportPermissions.CommsSortedByStaffClient _
        OrElse SystemUser.Group.ReportPermissions.CommsClientDetailed _
        OrElse SystemUser.Group.ReportPermissions.CommsSortedByStaff _
        OrElse SystemUser.Group.ReportPermissions.CommsSortedByClient Then

            tvReports.Nodes.Add("ndCommunicationReports", "Communication")

            With tvReports.Nodes(iMainInd)
                iMainInd += 1
                .Nodes.Add("ndCommsStaffClient", "Summary")
                .Nodes.Add("ndCommsStaffDetail", "Detailed")
            End With


        End If


        'v4.0 - These are also available for the staff clients. This was probably limited through lack of user familiarity in V3. (11-09-04)

        tvReports.Nodes.Add("ndTasksReport", "Tasks")

        ' Tasks are added for every user, with no permission check.
        With tvReports.Nodes(iMainInd)
            iMainInd += 1
            .Nodes.Add("ndTasksStaff", "Staff")
            .Nodes.Add("ndTasksClient", "Client")

            ' Child 0 is "Staff" and child 1 is "Client", so the order of the two Adds above
            ' decides which parent receives each status set.
            With .Nodes(0)
                .Nodes.Add("ndTaskStaffBoth", "Both")
                .Nodes.Add("ndTaskStaffComplete", "Complete")
                .Nodes.Add("ndTaskStaffIncomplete", "Incomplete")
            End With

            With .Nodes(1)
                .Nodes.Add("ndTaskClientBoth", "Both")
                .Nodes.Add("ndTaskClientComplete", "Complete")
                .Nodes.Add("ndTaskClientIncomplete", "Incomplete")
            End With

        End With


        ' Timesheets is always added, even though its children depend on permissions and mode, so
        ' it can end up with no children.
        tvReports.Nodes.Add("ndTimesheetReports", "Timesheets")

        With tvReports.Nodes(iMainInd)
            iMainInd += 1

            If SystemUser.Group.ReportPermissions.Timesheet _
            OrElse SystemUser.Group.ReportPermissions.WIPOutstanding _
            OrElse SystemUser.Group.ReportPermissions.WIPBilling Then

                ' WIP is added at the top level while the With block still points at Timesheets.
                ' iWIPIInd keeps WIP's index before iMainInd moves past it.
                tvReports.Nodes.Add("ndWIPReports", "WIP")
                Dim iWIPIInd As Integer = iMainInd
                iMainInd += 1

                ' Chargeable goes under Timesheets, not under WIP.
                .Nodes.Add("ndChargeable", "Chargeable")

                With tvReports.Nodes(iWIPIInd)
                    .Nodes.Add("ndClientWIP", "Client WIP")
                    .Nodes.Add("ndWIPSummary", "WIP Summary by Client")


                    If bShowClientBased = False Then Call .Nodes.Add("ndWIPSummaryDetails", "WIP Summary by Job")

                    ' Child 1 is "WIP Summary by Client", so the three status nodes attach there
                    ' whether or not the by-job node was added.
                    With .Nodes(1)
                        .Nodes.Add("ndWIPSummaryBoth", "Both")
                        .Nodes.Add("ndWIPSummaryPassed", "Passed")
                        .Nodes.Add("ndWIPSummaryUnpassed", "Unpassed")
                    End With
                End With

            End If

            If bShowClientBased = False Then .Nodes.Add("ndNonChargeable", "Non-chargeable")

        End With


        If SystemUser.Group.ReportPermissions.InvoiceInvNumber _
        OrElse SystemUser.Group.ReportPermissions.InvoiceClients _
        OrElse SystemUser.Group.ReportPermissions.InvoiceBuildup _
        OrElse SystemUser.Group.ReportPermissions.PreviousBilling Then

            tvReports.Nodes.Add("ndInvoiceReports", "Invoices")

            ' Invoice numbers are only listed outside client-based mode. The other three invoice
            ' reports are always offered once any invoice right is held.
            With tvReports.Nodes(iMainInd)
                iMainInd += 1
                .Nodes.Add("ndInvoiceListingClient", "By Client")
                If bShowClientBased = False Then .Nodes.Add("ndInvoiceListingInvoiceNo", "By Invoice No.")
                .Nodes.Add("ndInvoiceProfitDetail", "Profit Details")
                .Nodes.Add("ndInvoiceProfitSummary", "Profit Summary")
            End With

        End If



        ' Jobs is always added, with the job profile split into three completion states.
        tvReports.Nodes.Add("ndJobsReports", "Jobs")
        With tvReports.Nodes(iMainInd)

            iMainInd += 1
            .Nodes.Add("ndJobProfile", "Job profile")
            With .Nodes(0)
                .Nodes.Add("ndJobProfileBoth", "Both")
                .Nodes.Add("ndJobProfileCompleted", "Completed")
                .Nodes.Add("ndJobProfileIncomplete", "Incomplete")
            End With
        End With

        ' Registers needs PMDebugReports, client-based mode and bIsHuman False all at once.
        If PMDebugReports AndAlso bShowClientBased AndAlso bIsHuman = False Then
            tvReports.Nodes.Add("ndRegisters", "Registers")
            With tvReports.Nodes(iMainInd)
                iMainInd += 1
                .Nodes.Add("ndPSCRegister", "PSCs")
            End With
        End If


    End Sub

    Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

        ' An existing fClientManager is reused; a new one is created only when it is Nothing.
        If fClientManager Is Nothing Then fClientManager = New CMCoordinator


    End Sub

    ''' <summary>
    ''' DisplayReport runs first in classview mode, which performs the report setup and may start
    ''' the background worker. The report is then generated from fReportFileString. The PSC register
    ''' builds its own formulas here, while most other reports pass fDicParams as parameters.
    ''' </summary>
    Private Sub btn_CrystalView_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_CrystalView.Click

        Dim oViewReport As New clsViewReport

        DisplayReport(ReportViewer.classview)

        If fSelectedReport <> ReportName.None Then

            Select Case fSelectedReport
                ' These reports need only the record selection formula, with no parameters or
                ' formulas.
                Case ReportName.ClientSummary, ReportName.ClientDetailed, ReportName.ClientJobs, ReportName.CommsClientStaff, ReportName.CommsStaff, ReportName.CommsClient, ReportName.CommsStaffDetailed
                    oViewReport.GenerateReportToView(fReportFileString, fFormula)

                Case ReportName.PSCRegister
                    Dim rptFormulas As New Dictionary(Of String, Object)
                    rptFormulas.Add("CompanyKey", General_SelectedClient.RefNo)
                    ' Builds a Crystal Reports Date(year,month,day) expression from today's date,
                    ' formatted with commas between the parts.
                    rptFormulas.Add("ReviewDate", "Date(" & Format(Date.Today, "yyyy,MM,dd") & ")")
                    ' -1 when the box is ticked, 0 otherwise.
                    rptFormulas.Add("InternalUse", IIf(chkIncludeTimesheetEntries.Checked, -1, 0))
                    rptFormulas.Add("HasPSCs", bHasPSC)

                    oViewReport.GenerateReportToViewWithParameters(fReportFileString, fFormula, Nothing, rptFormulas)


                Case Else

                    ' Parameters only, with no formula values.
                    oViewReport.GenerateReportToViewWithParameters(fReportFileString, fFormula, fDicParams, Nothing)


            End Select


        End If

        tvReports.Enabled = True
        tvReports.Focus()

    End Sub

    Private Sub btn_DisplayReportViewer_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs)
        btn_ShowReport_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Ribbon printing reuses the same handler as the other print button.
    ''' </summary>
    Private Sub btn_PrintReportViewer_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_PrintReportViewer.Click
        btn_PrintReport_Click_1(sender, e)
    End Sub

    ''' <summary>
    ''' cmd_Print repeats the viewer refresh route with eView set to printer and re-enables the tree
    ''' afterwards. The two keys are checked independently.
    ''' </summary>
    Private Sub mnu1_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles mnu1.CommandClick
        If e.Command.Key = "cmd_Print" Then
            eView = ReportViewer.printer
            DisplayReport(eView)
            tvReports.Enabled = True
            tvReports.Focus()
        End If

        If e.Command.Key = "cmd_Export" Then
            PDFExportReport()
        End If


    End Sub

#Region "PDF Export Event"
    ''' <summary>
    ''' Needs a loaded viewer source. It then asks for an export type. The PDF option goes through
    ''' SaveUsingSecurePDFForm, and any other choice opens the viewer's own export.
    ''' </summary>
    Private Sub PDFExportReport()
        If cryRptViewer.ReportSource Is Nothing Then
            MessageBox.Show("No report source has been detected in the Report Viewer.", "Report Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim frmEO As New frmExportOption

        If frmEO.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If frmEO.rdb_ExportToPDF.Checked = True Then
                SaveUsingSecurePDFForm()
            Else
                cryRptViewer.ExportReport()
            End If
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' whether the dialog was confirmed or cancelled.
        frmEO.Dispose()
    End Sub

    ''' <summary>
    ''' Walks the viewer's child controls and, on each ToolStrip, hooks the MouseDown of its first
    ''' item to PDFExportReport. Each call adds another handler, so calling this twice would open
    ''' the export dialog twice per press.
    ''' </summary>
    Private Sub SetUpPDFExportEvent()
        For Each tstrip As Control In cryRptViewer.Controls
            If TypeOf tstrip Is ToolStrip Then
                AddHandler CType(tstrip, ToolStrip).Items(0).MouseDown, AddressOf BeforePDFExportEvent
            End If
        Next
    End Sub

    'To be used to override the export event. 
    Private Sub BeforePDFExportEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Runs the same source check and dialog as the menu's export command.
        PDFExportReport()
    End Sub
#End Region

End Class
