' Builds Crystal Reports record-selection formulas for the work-in-progress, timesheet, client-job
' and job-stage reports from the form's criteria controls, and handles the tree, date and button
' events that refresh or show a report. Each Get...Formula method turns the date pickers, the All
' Dates and All Clients checkboxes, the selected tree node and the checked staff, job and task
' rows into bracketed clauses, then chains them with " and " in a fixed order. As a side effect
' they store the staff and job selections in the shared fields fLstAccountants and fLstJobs. When
' All Clients is unchecked, most formulas keep only rows whose {PrintTable.userCode} matches the
' current user, so the print table must already hold the chosen clients. The bwkrPrintTable worker
' fills that table and, once it finishes, prints or views fReportDocument with fFormula. The WIP
' summary detail report instead receives dtStart, dtEnd and staff as report parameters, which its
' formula reads as {?dtStart} and {?dtEnd}.
Imports System.ComponentModel
Imports System.Text
Imports ClientManager_BLL
Imports CompanySecretary_APP.ModCodeAndDescription
Imports CompanySecretary_APP.ModGlobal
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports Janus.Windows.Common
Imports Janus.Windows.Common.Layouts
Imports Janus.Windows.EditControls
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Layouts
Imports HelpProvider = CompanySecretary_APP.clsHelpProvider

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the WIP formula from four clauses: a date range, an unbilled filter chosen by the
    ''' selected node, a client filter and a staff filter. The client clause is never empty, because
    ''' it is either the current user's print-table rows or every non-archived client. Example: node
    ''' ndWIPSummaryPassed with All Dates and All Clients checked and one staff code S1 gives the
    ''' confirm/unbilled clause, then " and ({Clientstore.Status} &lt;&gt; 'archived')", then " and
    ''' ({CLIENTSTORE.AssignedTo} = 'S1' )".
    ''' </summary>
    Private Function GetWIPFormula() As String
        Dim sbFormula As New StringBuilder
        Dim sDateSheetFormula As String = ""
        Dim sReportFormula As String = ""
        Dim sReportBoxFormula As String = ""
        Dim sStaffFormula As String = ""

        ' With All Dates unchecked, new_datesheet is limited to the picker range, both ends
        ' inclusive. .Date drops the time of day, and the date is turned into text in the current
        ' culture's format for Crystal's cdate to read back.
        If chkAllDates.Checked = False Then
            sbFormula.Append("({TIMESHEETBUILDUP.new_datesheet} >= cdate('" & ccboStartDate.Value.Date & "')")
            sbFormula.Append(" and {TIMESHEETBUILDUP.new_datesheet} <= cdate('" & ccboEndDate.Value.Date & "'))")
            sDateSheetFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' Only these four node names add a clause; any other node leaves sReportFormula empty. All
        ' four require Billed false and Billeref 0. The passed and unpassed summaries also test
        ' Confirm true or false, and ndClientWIP uses the same clause as ndWIPSummaryBoth.
        With tvReports.SelectedNode
            If .Name = "ndWIPSummaryBoth" Then
                'add the criteria to the formula
                sbFormula.Append("({TimesheetBuildup.Billed} = false and {TimesheetBuildup.Billeref}=0 )")
            End If
            If .Name = "ndWIPSummaryPassed" Then
                sbFormula.Append("({TimesheetBuildup.Confirm} = true and {TimesheetBuildup.Billed} = false and {TimesheetBuildup.Billeref}=0) ")
            End If
            If .Name = "ndWIPSummaryUnpassed" Then
                sbFormula.Append("({TimesheetBuildup.Confirm} = false and {TimesheetBuildup.Billed} = false and {TimesheetBuildup.Billeref}=0) ")
            End If
            If .Name = "ndClientWIP" Then
                sbFormula.Append("({TimesheetBuildup.Billed} = false and {TimesheetBuildup.Billeref}=0 )")
            End If
        End With
        sReportFormula = sbFormula.ToString
        sbFormula.Clear()

        ' Unchecked All Clients keeps only the print-table entries of the logged-in user
        ' (ClsUser.sUserCode), which the print-table worker fills from the selected clients.
        If chk_AllClients.Checked = False Then
            sbFormula.Clear()
            sbFormula.Append("({PrintTable.userCode} = '" & ClsUser.sUserCode & "') ")
            sReportBoxFormula = sbFormula.ToString
            sbFormula.Clear()
        Else
            sReportBoxFormula = ("({Clientstore.Status} <> 'archived')")
        End If

        ' The staff selection is kept in the shared field fLstAccountants as well as used here.
        fLstAccountants = Me.getStaffSelected

        ' Each selected staff code becomes an equality test on CLIENTSTORE.AssignedTo, joined by
        ' or inside one pair of brackets. Codes S1 and S2 give ({CLIENTSTORE.AssignedTo} = 'S1'
        ' or {CLIENTSTORE.AssignedTo} = 'S2' ). With no staff selected, no staff clause is added.
        If fLstAccountants.Count > 0 Then
            sbFormula.Append("(")
            For intCounter As Integer = 0 To fLstAccountants.Count - 1
                If intCounter = 0 Then
                    sbFormula.Append("{CLIENTSTORE.AssignedTo} = '" & fLstAccountants(intCounter).Code & "' ")
                Else
                    sbFormula.Append(" or {CLIENTSTORE.AssignedTo} = '" & fLstAccountants(intCounter).Code & "' ")
                End If
            Next
            sbFormula.Append(")")
            sStaffFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' Clauses are joined with " and " in the order date, node, client, staff. When a date
        ' clause exists, each later clause is added only if the one before it was added. Without
        ' dates, the first non-empty clause starts the formula and each remaining non-empty one
        ' follows.
        If sDateSheetFormula.Length > 0 Then
            sbFormula.Append(sDateSheetFormula)

            If sReportFormula.Length > 0 Then
                sbFormula.Append(" and " & sReportFormula)
                If sReportBoxFormula.Length > 0 Then
                    sbFormula.Append(" and " & sReportBoxFormula)
                    If sStaffFormula.Length > 0 Then
                        sbFormula.Append(" and " & sStaffFormula)
                    End If
                End If
            End If
        Else
            If sReportFormula.Length > 0 Then
                sbFormula.Append(sReportFormula)
                If sReportBoxFormula.Length > 0 Then
                    sbFormula.Append(" and " & sReportBoxFormula)
                    If sStaffFormula.Length > 0 Then
                        sbFormula.Append(" and " & sStaffFormula)
                    End If
                Else
                    If sStaffFormula.Length > 0 Then
                        sbFormula.Append(" and " & sStaffFormula)
                    End If
                End If
            Else
                If sReportBoxFormula.Length > 0 Then
                    sbFormula.Append(sReportBoxFormula)
                    If sStaffFormula.Length > 0 Then
                        sbFormula.Append(" and " & sStaffFormula)
                    End If
                Else
                    If sStaffFormula.Length > 0 Then
                        sbFormula.Append(sStaffFormula)
                    End If
                End If
            End If
        End If

        Return sbFormula.ToString
    End Function
    ''' <summary>
    ''' Builds the timesheet formula from up to five clauses. They are: staff (tested on
    ''' TimesheetBuildUp.Staff); a print-table client filter; the checked non-chargeable job codes,
    ''' held in sDateSheetFormula; the date range, held in sReportFormula; and a chargeable-type
    ''' filter.
    ''' </summary>
    Private Function GetTimesheetFormula() As String
        Dim sStaffFormula As String = ""
        Dim sReportFormula As String = ""
        Dim sReportBoxFormula As String
        Dim sDateSheetFormula As String = ""
        Dim lstNonChargeableJobs As New List(Of clsNonChargeableJob)

        Dim sbFormula As New StringBuilder

        fLstAccountants = Me.getStaffSelected

        ' Staff codes are ORed inside one bracket, in the same way as the WIP formula but tested
        ' against the timesheet's Staff field rather than the client's AssignedTo.
        If fLstAccountants.Count > 0 Then
            sbFormula.Append("(")
            For intCounter As Integer = 0 To fLstAccountants.Count - 1
                If intCounter = 0 Then
                    sbFormula.Append("{TimesheetBuildUp.Staff} = '" & fLstAccountants(intCounter).Code & "'")
                Else
                    sbFormula.Append(" or {TimesheetBuildUp.Staff} = '" & fLstAccountants(intCounter).Code & "'")
                End If
            Next
            sbFormula.Append(")")
            sStaffFormula = sbFormula.ToString
            sbFormula.Clear()
        End If
        ' The print-table clause applies only to the ndChargeable node with All Clients unchecked.
        ' For every other node, or when All Clients is checked, no client clause is added.
        If tvReports.SelectedNode.Name = "ndChargeable" Then
            If chk_AllClients.Checked = True Then
                sReportBoxFormula = ""
            Else
                sReportBoxFormula = ("({PrintTable.UserCode} = '" & ClsUser.sUserCode & "') ")
            End If
        Else
            sReportBoxFormula = ""
        End If

        Dim sReportTableFormula As String
        With tvReports.SelectedNode
            ' For ndNonChargeable, each checked row of grdJobs is read back as its
            ' clsNonChargeableJob data object, and its Code becomes a JobCode test, ORed with the
            ' others. No checked rows means no job clause.
            If .Name = "ndNonChargeable" Then

                For Each row As GridEXRow In grdJobs.GetCheckedRows
                    lstNonChargeableJobs.Add(CType(row.DataRow, clsNonChargeableJob))
                Next
                If lstNonChargeableJobs.Count > 0 Then
                    sbFormula.Append("(")
                    For intCounter As Integer = 0 To lstNonChargeableJobs.Count - 1
                        If intCounter = 0 Then
                            sbFormula.Append("{TimesheetBuildUp.JobCode} = '" & lstNonChargeableJobs(intCounter).Code & "'")
                        Else
                            sbFormula.Append(" or {TimesheetBuildUp.JobCode} = '" & lstNonChargeableJobs(intCounter).Code & "'")
                        End If
                    Next
                    sbFormula.Append(")")
                    sDateSheetFormula = sbFormula.ToString
                    sbFormula.Clear()
                End If
            End If

            ' ndChargeable drops rows whose ChargeableType is 'N'; other nodes add no type clause.
            If .Name = "ndChargeable" Then
                sReportTableFormula = ("({TimesheetBuildUp.ChargeableType} <> 'N') ")
            Else
                sReportTableFormula = ""
            End If
        End With

        ' ToShortDateString writes each date in the current culture's short format for CDate to
        ' parse; both ends of the range are inclusive.
        If chkAllDates.Checked = False Then
            sbFormula.Append("({TimesheetBuildUp.new_datesheet} >= CDate('" & ccboStartDate.Value.ToShortDateString & "')")
            sbFormula.Append(" and {TimesheetBuildUp.new_datesheet} <= CDate('" & ccboEndDate.Value.ToShortDateString & "'))")
            sReportFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' Clauses chain with " and " in the order staff, client, jobs, dates, chargeable type,
        ' with the first non-empty one opening the formula. Example: ndChargeable with staff S1,
        ' All Clients checked and a date range gives the staff clause, then " and " plus the date
        ' clause, then " and ({TimesheetBuildUp.ChargeableType} <> 'N') ".
        If sStaffFormula.Length > 0 Then
            sbFormula.Append(sStaffFormula)
            If sReportBoxFormula.Length > 0 Then
                sbFormula.Append(" and " & sReportBoxFormula)
                If sDateSheetFormula.Length > 0 Then
                    sbFormula.Append(" and " & sDateSheetFormula)
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(" and " & sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    End If
                Else
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(" and " & sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    Else
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    End If
                End If
            Else
                If sDateSheetFormula.Length > 0 Then
                    sbFormula.Append(" and " & sDateSheetFormula)
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(" and " & sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    End If
                Else
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(" and " & sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    Else
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    End If
                End If
            End If
        Else
            If sReportBoxFormula.Length > 0 Then
                sbFormula.Append(sReportBoxFormula)
                If sDateSheetFormula.Length > 0 Then
                    sbFormula.Append(" and " & sDateSheetFormula)
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(" and " & sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    End If
                Else
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(" and " & sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    Else
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    End If
                End If
            Else
                If sDateSheetFormula.Length > 0 Then
                    sbFormula.Append(sDateSheetFormula)
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(" and " & sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    End If
                Else
                    If sReportFormula.Length > 0 Then
                        sbFormula.Append(sReportFormula)
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(" and " & sReportTableFormula)
                        End If
                    Else
                        If sReportTableFormula.Length > 0 Then
                            sbFormula.Append(sReportTableFormula)
                        End If
                    End If
                End If
            End If
        End If
        Return sbFormula.ToString
    End Function
    ''' <summary>
    ''' Uses the same staff and job-code clauses as the non-chargeable branch of
    ''' GetTimesheetFormula, but with no node checks, client clause or chargeable-type clause. The
    ''' clauses chain with " and " in the order staff, jobs, dates, and the first non-empty one
    ''' opens the formula. An empty string results when no staff and no job are selected and All
    ''' Dates is checked.
    ''' </summary>
    Private Function GetNonChargeableTimesheetFormula() As String
        Dim sStaffFormula As String = ""
        Dim sReportFormula As String = ""
        Dim sDateSheetFormula As String = ""
        Dim lstNonChargeableJobs As New List(Of clsNonChargeableJob)

        Dim sbFormula As New StringBuilder

        fLstAccountants = Me.getStaffSelected

        If fLstAccountants.Count > 0 Then
            sbFormula.Append("(")
            For intCounter As Integer = 0 To fLstAccountants.Count - 1
                If intCounter = 0 Then
                    sbFormula.Append("{TimesheetBuildUp.Staff} = '" & fLstAccountants(intCounter).Code & "'")
                Else
                    sbFormula.Append(" or {TimesheetBuildUp.Staff} = '" & fLstAccountants(intCounter).Code & "'")
                End If
            Next
            sbFormula.Append(")")
            sStaffFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' Jobs come from the rows checked in grdJobs, each cast to clsNonChargeableJob, whatever
        ' node is selected.
        For Each row As GridEXRow In grdJobs.GetCheckedRows
            lstNonChargeableJobs.Add(CType(row.DataRow, clsNonChargeableJob))
        Next
        If lstNonChargeableJobs.Count > 0 Then
            sbFormula.Append("(")
            For intCounter As Integer = 0 To lstNonChargeableJobs.Count - 1
                If intCounter = 0 Then
                    sbFormula.Append("{TimesheetBuildUp.JobCode} = '" & lstNonChargeableJobs(intCounter).Code & "'")
                Else
                    sbFormula.Append(" or {TimesheetBuildUp.JobCode} = '" & lstNonChargeableJobs(intCounter).Code & "'")
                End If
            Next
            sbFormula.Append(")")
            sDateSheetFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' The range is written with Crystal's #date# literal form rather than CDate text. The text
        ' between the hashes is the culture's short date, and both bounds are inclusive.
        If chkAllDates.Checked = False Then
            sbFormula.Append("({TimesheetBuildUp.new_datesheet} >= #" & ccboStartDate.Value.ToShortDateString & "#")
            sbFormula.Append(" and {TimesheetBuildUp.new_datesheet} <= #" & ccboEndDate.Value.ToShortDateString & "#)")
            sReportFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        If sStaffFormula.Length > 0 Then
            sbFormula.Append(sStaffFormula)
            If sDateSheetFormula.Length > 0 Then
                sbFormula.Append(" and " & sDateSheetFormula)
                If sReportFormula.Length > 0 Then
                    sbFormula.Append(" and " & sReportFormula)
                End If
            Else
                If sReportFormula.Length > 0 Then
                    sbFormula.Append(" and " & sReportFormula)
                End If
            End If
        Else
            If sDateSheetFormula.Length > 0 Then
                sbFormula.Append(sDateSheetFormula)
                If sReportFormula.Length > 0 Then
                    sbFormula.Append(" and " & sReportFormula)
                End If
            Else
                If sReportFormula.Length > 0 Then
                    sbFormula.Append(sReportFormula)
                End If
            End If
        End If

        Return sbFormula.ToString
    End Function
    ''' <summary>
    ''' Builds the client jobs formula from three clauses: a staff clause on Clientstore.AssignedTo,
    ''' a service clause built from the selected jobs and the tax year, and a client clause that is
    ''' always present. It also refreshes the shared fields fLstAccountants and fLstJobs.
    ''' </summary>
    Private Function GetClientJobsFormula() As String
        Dim strStaffFormula As String = ""
        Dim strJobFormula As String = ""
        Dim strClientFormula As String

        Dim sbFormula As New StringBuilder

        fLstAccountants = getStaffSelected()
        fLstJobs = GetJobsSelected()

        If fLstAccountants.Count > 0 Then
            sbFormula.Append("(")
            For intCounter As Integer = 0 To fLstAccountants.Count - 1
                If intCounter = 0 Then
                    sbFormula.Append("{Clientstore.AssignedTo} = '" & fLstAccountants(intCounter).Code & "' ")
                Else
                    sbFormula.Append(" or {Clientstore.AssignedTo} = '" & fLstAccountants(intCounter).Code & "'")
                End If
            Next
            sbFormula.Append(")")
            strStaffFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' Each selected job contributes "ServiceName = name and Year LIKE *year*". Because and
        ' binds tighter than or in a Crystal formula, each name stays paired with the year test.
        ' The * wildcards match any Year text containing the tax year, so with intTaxYear at 2021
        ' a Year of "2020/2021" matches as well as "2021".
        If fLstJobs.Count > 0 Then
            If fLstJobs.Count > 0 Then
                sbFormula.Append("(")
                For intCounter As Integer = 0 To fLstJobs.Count - 1
                    If intCounter = 0 Then
                        sbFormula.Append("{Services.ServiceName} = '" & fLstJobs(intCounter).ServiceName & "' and {Services.Year} LIKE '*" & intTaxYear.Value.ToString & "*'")
                    Else
                        sbFormula.Append(" or {Services.ServiceName} = '" & fLstJobs(intCounter).ServiceName & "' and {Services.Year} LIKE '*" & intTaxYear.Value.ToString & "*'")
                    End If
                Next
                sbFormula.Append(")")
                strJobFormula = sbFormula.ToString
                sbFormula.Clear()

            End If

        End If

        ' All Clients checked keeps every non-archived client. Unchecked keeps only the current
        ' user's print-table rows, with no archived test.
        If chk_AllClients.Checked = True Then
            strClientFormula = "({Clientstore.Status} <> 'archived')"
        Else
            strClientFormula = ("({PrintTable.usercode} = '" & ClsUser.sUserCode & "' )")
        End If

        ' Clauses chain with " and " in the order staff, jobs, client. The client clause is never
        ' empty, so it always ends the formula.
        If strStaffFormula.Length > 0 Then
            sbFormula.Append(strStaffFormula)
            If strJobFormula.Length > 0 Then
                sbFormula.Append(" and " & strJobFormula)
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(" and " & strClientFormula)
                End If
            Else
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(" and " & strClientFormula)
                End If
            End If
        Else
            If strJobFormula.Length > 0 Then
                sbFormula.Append(strJobFormula)
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(" and " & strClientFormula)
                End If
            Else
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(strClientFormula)
                End If
            End If
        End If

        Return sbFormula.ToString
    End Function
    ''' <summary>
    ''' Builds the job profile formula from five clauses: a completion clause chosen by node, a
    ''' staff clause on Clientstore.AssignedTo, a DeadlineDate range, a client clause and a
    ''' service-name clause. ndJobProfileBoth, like any other node, adds no completion clause.
    ''' Unlike GetClientJobsFormula, the service clause here does not test the tax year.
    ''' </summary>
    Private Function GetJobStagesFormula() As String
        Dim strCompleteFormula As String = ""
        Dim strStaffFormula As String = ""
        Dim strClientFormula As String = ""
        Dim sbFormula As New StringBuilder
        Dim strJobFormula As String = ""
        Dim strDateFormula As String = ""

        With tvReports.SelectedNode
            If .Name = "ndJobProfileBoth" Then
                strCompleteFormula = ""
            End If
            If .Name = "ndJobProfileCompleted" Then
                strCompleteFormula = "({JobStages.complete} = true)"
            End If
            If .Name = "ndJobProfileIncomplete" Then
                strCompleteFormula = "({JobStages.complete} = false)"
            End If
        End With

        fLstAccountants = Me.getStaffSelected

        If fLstAccountants.Count > 0 Then
            sbFormula.Append("(")
            For intCounter As Integer = 0 To fLstAccountants.Count - 1
                If intCounter = 0 Then
                    sbFormula.Append("{Clientstore.AssignedTo} = '" & fLstAccountants(intCounter).Code & "' ")
                Else
                    sbFormula.Append(" or {Clientstore.AssignedTo} = '" & fLstAccountants(intCounter).Code & "' ")
                End If
            Next
            sbFormula.Append(")")
            strStaffFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' DeadlineDate is also passed through CDate inside the formula, so both sides of each
        ' inclusive bound are compared as dates.
        If chkAllDates.Checked = False Then

            sbFormula.Append("(CDate({JobStages.DeadlineDate}) >= CDate('" & ccboStartDate.Value.Date & "')")
            sbFormula.Append(" and CDate({JobStages.DeadlineDate}) <= CDate('" & ccboEndDate.Value.Date & "'))")
            strDateFormula = sbFormula.ToString
            sbFormula.Clear()
        End If

        ' Both branches exclude archived clients. The unchecked branch also keeps only the current
        ' user's print-table rows.
        If chk_AllClients.Checked = True Then
            strClientFormula = "({Clientstore.Status} <> 'archived')"
        Else
            strClientFormula = ("({PrintTable.usercode} = '" & ClsUser.sUserCode & "' and {Clientstore.Status} <> 'archived')")
        End If

        ' Refreshes the shared fLstJobs from the job selection before the service names are read.
        fLstJobs = GetJobsSelected()

        If fLstJobs.Count > 0 Then
            sbFormula.Append("(")
            For intcounter As Integer = 0 To fLstJobs.Count - 1
                If intcounter = 0 Then
                    sbFormula.Append("{Services.ServiceName} = '" & fLstJobs(intcounter).ServiceName & "'")
                Else
                    sbFormula.Append(" or {Services.ServiceName} = '" & fLstJobs(intcounter).ServiceName & "'")
                End If
            Next
            sbFormula.Append(")")
            strJobFormula = sbFormula.ToString
            sbFormula.Clear()

        End If

        ' Clauses are taken in the order completion, staff, client, jobs, dates, and each present
        ' clause is appended after the ones before it.
        If strCompleteFormula.Length > 0 Then
            sbFormula.Append(strCompleteFormula)
            If strStaffFormula.Length > 0 Then
                sbFormula.Append(" and " & strStaffFormula)
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(" and " & strClientFormula)
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(" and " & strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    End If
                Else
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(strDateFormula)
                        End If
                    End If
                End If
            Else
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(strClientFormula)
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(" and " & strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    End If
                Else
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(strDateFormula)
                        End If
                    End If
                End If
            End If
        Else
            If strStaffFormula.Length > 0 Then
                sbFormula.Append(strStaffFormula)
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(" and " & strClientFormula)
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(" and " & strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    End If
                Else
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(" and " & strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(strDateFormula)
                        End If
                    End If
                End If
            Else
                If strClientFormula.Length > 0 Then
                    sbFormula.Append(strClientFormula)
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(" and " & strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    End If
                Else
                    If strJobFormula.Length > 0 Then
                        sbFormula.Append(strJobFormula)
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(" and " & strDateFormula)
                        End If
                    Else
                        If strDateFormula.Length > 0 Then
                            sbFormula.Append(strDateFormula)
                        End If
                    End If
                End If
            End If
        End If


        Return sbFormula.ToString
    End Function
    ''' <summary>
    ''' Returns the "task" cell text of each row checked in grdTasks, in the order GetCheckedRows
    ''' yields them. With no checked rows the result is an empty list, not Nothing.
    ''' </summary>
    Private Function GetTaskTypes() As List(Of String)
        Dim lstTypes As New List(Of String)
        Dim strItem As String

        For Each row As GridEXRow In grdTasks.GetCheckedRows
            strItem = CType(row.Cells.Item("task").Value, String)
            lstTypes.Add(strItem)
        Next
        Return lstTypes
    End Function
    ''' <summary>
    ''' Toggling the associates option refreshes the report view at once. The associated clients
    ''' themselves are gathered later by the print-table worker, which reads chk_Associates when it
    ''' runs.
    ''' </summary>
    Private Sub chk_Associates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Associates.Click
        Dim lstClientIds As List(Of Long) = New List(Of Long)

        UpdateReportView()
    End Sub
    ''' <summary>
    ''' "+" expands and "-" collapses the selected tree node; other keys are left to the tree.
    ''' </summary>
    Private Sub tvReports_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tvReports.KeyPress
        If CStr(e.KeyChar) = "+" Then
            tvReports.SelectedNode.Expand()
        End If
        If CStr(e.KeyChar) = "-" Then
            tvReports.SelectedNode.Collapse()
        End If
    End Sub
    ''' <summary>
    ''' Clicking the node already held in fSelectedNode does nothing. A different node becomes
    ''' fSelectedNode, fSelectedReport is reset to None before SetReport receives the node, and the
    ''' criteria panel is shown.
    ''' </summary>
    Private Sub tvReports_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvReports.NodeMouseClick
        If Not e.Node.Equals(fSelectedNode) Then
            fSelectedNode = e.Node
            fSelectedReport = ReportName.None

            SetReport(fSelectedNode)
            ShowCriteria(True)

        End If
    End Sub
    ''' <summary>
    ''' Skipped while bLoading is set and while fSelectedReport is None, so only a change made with
    ''' a report chosen refreshes the view.
    ''' </summary>
    Private Sub chkAllDates_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllDates.CheckedChanged
        If bLoading = False Then
            If fSelectedReport <> ReportName.None Then
                UpdateReportView()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Unlike the All Dates checkbox, the date pickers refresh the view on every change, with no
    ''' loading or report check.
    ''' </summary>
    Private Sub ccboStartDate_ValueChanged(sender As Object, e As EventArgs) Handles ccboStartDate.ValueChanged
        UpdateReportView()
    End Sub

    Private Sub ccboEndDate_ValueChanged(sender As Object, e As EventArgs) Handles ccboEndDate.ValueChanged
        UpdateReportView()
    End Sub
    ''' <summary>
    ''' Sets the on-screen viewer as the target before DisplayReport, then re-enables and refocuses
    ''' the report tree.
    ''' </summary>
    Private Sub btn_ShowReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ShowReport.Click
        eView = ReportViewer.crystalviewer

        DisplayReport(eView)


        tvReports.Enabled = True
        tvReports.Focus()

    End Sub
    ''' <summary>
    ''' Supplies the dtStart, dtEnd and staff parameters that getWIPSummaryDetailFormula reads as
    ''' {?dtStart} and {?dtEnd}. fReportDocument must therefore already hold a report that defines
    ''' all three parameter names.
    ''' </summary>
    Private Sub SetUpWIPSummaryDetailParams()
        Dim dtStart As Date
        Dim dtEnd As Date

        ' With All Dates checked, the range is widened to a fixed span far wider than any picker
        ' choice. Both fixed strings have day and month equal to 1, so they parse the same under
        ' day-first and month-first cultures.
        If chkAllDates.Checked = False Then
            dtStart = ccboStartDate.Value.Date
            dtEnd = ccboEndDate.Value.Date
        Else
            dtStart = CDate("01/01/2010")
            dtEnd = CDate("01/01/2999")
        End If

        Dim lstAllStaff As List(Of AssignedToItem) = Me.getAllStaff
        Dim strStaff As String

        Dim paramFields As ParameterFieldDefinitions
        Dim toFromPrompt As ParameterFieldDefinition
        Dim fieldValue As ParameterDiscreteValue, paramFieldValues As ParameterValues

        Dim lstSelectedStaff As List(Of AssignedToItem) = Me.getStaffSelected

        ' The staff text printed on the report is "All staff members" when the selection matches
        ' the full staff list by count. Otherwise it is the selected names joined by ", ", so
        ' names A and B give "A, B".
        If lstAllStaff.Count = lstSelectedStaff.Count Then
            strStaff = "All staff members"
        Else
            For intCounter As Integer = 0 To lstSelectedStaff.Count - 1
                If intCounter = lstSelectedStaff.Count - 1 Then
                    strStaff = strStaff & lstSelectedStaff(intCounter).Name
                Else
                    strStaff = strStaff & lstSelectedStaff(intCounter).Name & ", "
                End If
            Next
        End If

        ' Each parameter goes through the same three steps: a discrete value is added to its
        ' current values, those values are applied to the definition, and the value is then set
        ' again through SetParameterValue.
        paramFields = fReportDocument.DataDefinition.ParameterFields
        'start date param
        toFromPrompt = paramFields("dtStart")
        paramFieldValues = toFromPrompt.CurrentValues
        fieldValue = New ParameterDiscreteValue
        fieldValue.Value = dtStart
        paramFieldValues.Add(fieldValue)
        toFromPrompt.ApplyCurrentValues(paramFieldValues)
        fReportDocument.SetParameterValue("dtStart", fieldValue)
        'end date param
        toFromPrompt = paramFields("dtEnd")
        paramFieldValues = toFromPrompt.CurrentValues
        fieldValue = New ParameterDiscreteValue
        fieldValue.Value = dtEnd
        paramFieldValues.Add(fieldValue)
        toFromPrompt.ApplyCurrentValues(paramFieldValues)
        fReportDocument.SetParameterValue("dtEnd", fieldValue)
        'staff param
        toFromPrompt = paramFields("staff")
        paramFieldValues = toFromPrompt.CurrentValues
        fieldValue = New ParameterDiscreteValue
        fieldValue.Value = strStaff
        paramFieldValues.Add(fieldValue)
        toFromPrompt.ApplyCurrentValues(paramFieldValues)
        fReportDocument.SetParameterValue("staff", fieldValue)

        ' The same three values are recorded in fDicParams under the parameter names.
        fDicParams.Add("dtStart", dtStart)
        fDicParams.Add("dtEnd", dtEnd)
        fDicParams.Add("staff", strStaff)

    End Sub
    ''' <summary>
    ''' Selects unbilled timesheets whose datesheet lies in the {?dtStart}..{?dtEnd} parameter
    ''' range. It also selects billed timesheets whose datesheet and invoice creation date both lie
    ''' in that range. A staff clause is built only when the selection differs in count from
    ''' fLstAllStaff, so selecting every staff member, or none, leaves staff unfiltered.
    ''' </summary>
    Private Function getWIPSummaryDetailFormula() As String
        Dim sbFormula As New StringBuilder
        Dim strStaff As String = ""

        fLstAccountants = Me.getStaffSelected
        If fLstAccountants.Count <> fLstAllStaff.Count Then
            If fLstAccountants.Count > 0 Then
                sbFormula.Append("(")
                For intCounter As Integer = 0 To fLstAccountants.Count - 1
                    If intCounter = 0 Then
                        sbFormula.Append("{TimesheetBuildUp.Staff} = '" & fLstAccountants(intCounter).Code & "' ")
                    Else
                        sbFormula.Append(" or {TimesheetBuildUp.Staff} = '" & fLstAccountants(intCounter).Code & "' ")
                    End If
                Next
                sbFormula.Append(")")
                strStaff = sbFormula.ToString
                sbFormula.Clear()
            End If
        End If
        ' The staff clause is repeated inside each half, so the or between unbilled and billed
        ' rows cannot bypass the staff restriction.
        If strStaff.Length > 0 Then
            sbFormula.Append("({TimeSheetBuildup.Billed} = false and ({TimeSheetBuildup.new_datesheet} >= {?dtStart} and {TimeSheetBuildup.new_datesheet} <= {?dtEnd}) ")
            'to add the unbilled timesheets with dates>=start date and <=enddate and staff to the report
            sbFormula.Append("and " & strStaff & ") ")

            'to add the billed timesheets that were created between the start and end dates to the report
            sbFormula.Append("or ({TimeSheetBuildup.Billed} = true ")
            sbFormula.Append(" and ({InvoiceHeader.DateCreated} >= {?dtStart} and {InvoiceHeader.DateCreated} <= {?dtEnd}) ")
            sbFormula.Append(" and ({TimeSheetBuildup.new_datesheet} >= {?dtStart} and {TimeSheetBuildup.new_datesheet} <= {?dtEnd}) ")
            sbFormula.Append(" and " & strStaff & ")")

        Else
            sbFormula.Append("({TimeSheetBuildup.Billed} = false and ({TimeSheetBuildup.new_datesheet} >= {?dtStart} and {TimeSheetBuildup.new_datesheet} <= {?dtEnd}))  ")
            sbFormula.Append("or ({TimeSheetBuildup.Billed} = true ")
            sbFormula.Append(" and ({InvoiceHeader.DateCreated} >= {?dtStart} and {InvoiceHeader.DateCreated} <= {?dtEnd}) ")
            sbFormula.Append(" and ({TimeSheetBuildup.new_datesheet} >= {?dtStart} and {TimeSheetBuildup.new_datesheet} <= {?dtEnd}))")
        End If

        Return sbFormula.ToString
    End Function
    ''' <summary>
    ''' While bLoading is set, only the focus moves. Otherwise the grids are set up for the new node
    ''' before the report view is refreshed.
    ''' </summary>
    Private Sub tvReports_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvReports.AfterSelect
        If bLoading = False Then
            SetUpGrids()
            UpdateReportView()
        End If
        tvReports.Focus()
    End Sub
    ''' <summary>
    ''' The layout panel has three columns. The viewer spans whatever columns the view list and
    ''' criteria panel leave free. The layout waits until every cell is set, as a cell on its way
    ''' (the viewer moved before its span shrinks) can lie past the last column.
    ''' </summary>
    Private Sub ShowCriteria(ByVal bShow As Boolean)
        reportsLayoutPanel.SuspendLayout()
        If bShow = False Then
            bCriteriaShowing = False
            criteriaLayoutPanel.Hide()
            ' With the view list hidden, the viewer fills all three columns. With the list shown,
            ' the list keeps column 0 and the viewer takes columns 1 and 2.
            If bReportViewShowing = False Then
                Me.reportsLayoutPanel.SetColumn(cryRptViewer, 0)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 3)
            Else
                Me.reportsLayoutPanel.SetColumn(Me.reportsViewLayoutPanel, 0)
                reportsLayoutPanel.SetColumn(cryRptViewer, 1)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 2)
            End If
            btn_Criteria.Text = "Show Criteria"
        Else
            bCriteriaShowing = True
            criteriaLayoutPanel.Show()
            ' With criteria shown, the viewer loses one column for each visible side panel. It
            ' spans two columns beside the criteria alone, and one column beside both the view
            ' list and the criteria.
            If bReportViewShowing = False Then
                reportsLayoutPanel.SetColumn(criteriaLayoutPanel, 0)
                reportsLayoutPanel.SetColumn(cryRptViewer, 1)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 2)
            Else
                reportsLayoutPanel.SetColumn(Me.reportsViewLayoutPanel, 0)
                reportsLayoutPanel.SetColumn(criteriaLayoutPanel, 1)
                reportsLayoutPanel.SetColumn(cryRptViewer, 2)
                reportsLayoutPanel.SetColumnSpan(cryRptViewer, 1)
            End If
            btn_Criteria.Text = "Hide Criteria"
        End If
        reportsLayoutPanel.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Runs on a worker thread. It empties the current user's print table, then adds each client
    ''' from fLstClientNosSelected. When associates are included, it also adds the clients
    ''' associated with the first selected client, and it reports progress after each insert.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwkrPrintTable.DoWork
        Dim lngStatus As Long

        Dim intTotal As Integer
        Dim intProgress As Integer

        Dim lstPrintTableClients As New List(Of Long)

        lngStatus = e.Argument.count

        If chk_Associates.Checked = True Then
            Try
                ' Associates are looked up for fLstClientNosSelected(0) only. An empty selection
                ' therefore throws on this index, and the Catch handles it.
                Dim lstClientIds As List(Of Long) = fClientManager.GetAssociatedClientIds(fLstClientNosSelected(0))
                lstPrintTableClients.AddRange(fLstClientNosSelected)
                lstPrintTableClients.AddRange(lstClientIds)

                fClientManager.ClearPrintTableForUser()
                For Each lngClientId In lstPrintTableClients
                    fClientManager.AddClientToPrintTableForUser(lngClientId)
                    intTotal = intTotal + 1
                    ' Progress is the share of clients written so far, rounded by CInt; with three
                    ' clients it reports 33, 67 and 100.
                    intProgress = CInt((intTotal / lstPrintTableClients.Count) * 100)
                    Me.bwkrPrintTable.ReportProgress(intProgress)
                Next

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                ' Setting e.Cancel makes RunWorkerCompleted see Cancelled and return without
                ' showing the report.
                e.Cancel = True
            End Try
        Else
            ' Without associates there is no Catch, so an exception here reaches
            ' RunWorkerCompleted as e.Error.
            lstPrintTableClients.AddRange(fLstClientNosSelected)
            fClientManager.ClearPrintTableForUser()
            For Each lngClientId In lstPrintTableClients
                fClientManager.AddClientToPrintTableForUser(lngClientId)
                intTotal = intTotal + 1
                intProgress = CInt((intTotal / lstPrintTableClients.Count) * 100)
                Me.bwkrPrintTable.ReportProgress(intProgress)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Back on the UI thread, resets the progress bar, then stops on an error (after showing its
    ''' message) or on cancellation. Otherwise it prints or views fReportDocument with fFormula
    ''' according to eView, so both fields must be set before the worker starts. If no report is
    ''' selected, nothing is shown.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwkrPrintTable.RunWorkerCompleted

        Dim clientsInPrintTable As List(Of Long) = fClientManager.GetClientsFromPrintTableForUser

        pbarClients.Value = 0
        lbl_PrintTable.Text = "Clients processed"

        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            Exit Sub
        End If
        If e.Cancelled Then
            Exit Sub
        End If

        If fSelectedReport <> ReportName.None Then
            If eView = ReportViewer.printer Then
                PrintReport(fReportDocument, fFormula, Nothing)
            Else
                If eView = ReportViewer.crystalviewer Then
                    ViewReport(fReportDocument, fFormula, Nothing)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Raised on the UI thread for each ReportProgress call, so the progress bar can be set
    ''' directly here.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwkrPrintTable.ProgressChanged
        Me.pbarClients.Value = e.ProgressPercentage
    End Sub

End Class
