' Arranges the criteria panels on the reports form and builds the Crystal Reports record selection
' formulas that filter each report. UpdateReportView reads fSelectedReport and decides which
' criteria panels, check boxes and buttons are visible and which grid rows they occupy; the two
' value-changed handlers just re-run it. The Get...Selected helpers turn the rows of the Janus
' grids into typed lists. Each Get...Formula function reads those lists and the client, date and
' status controls to produce one formula string, and most of them also overwrite the shared
' fLstAccountants field with the staff currently checked. Single quotes in inserted values are
' doubled before they go inside quoted formula literals.
Imports System.Drawing.Printing
Imports System.Text
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports ClientManager_DAL.ReportsDAL
Imports ClientManager_DAL.DACDataSource
Imports ClientManager_BLL.ReportsBLL
Imports Janus.Windows.GridEX
Imports Janus.Windows.Ribbon
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Partial Public Class frmReports
  Inherits Form

  ''' <summary>
  ''' Re-lays out the criteria area for fSelectedReport. It first restores a default state so that
  ''' each Case only has to state its differences: date, client, staff, jobs and task-type panels in
  ''' rows 1 to 5 with one row each, helper controls hidden, and the viewer emptied. A Case that
  ''' sets no rows, such as the communications reports, relies on that reset. After the Select it
  ''' updates the client summary text, date pickers and client buttons, which depend on the current
  ''' selection rather than on the report.
  ''' </summary>
  Private Sub UpdateReportView()
    ' Change the panels on the form depending on which report has been selected. 
    ' Pupose is to hide the panels that are not required, by clearing the check boxes, 
    ' thus avoiding the need to clear them before selecting from menu and viewing the report.

    ' Set the panel layout of the runReports
    criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
    criteriaLayoutPanel.SetRowSpan(pnlDateSelect, 1)
    criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
    criteriaLayoutPanel.SetRowSpan(pnlClientSelect, 1)
    criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
    criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 1)
    criteriaLayoutPanel.SetRow(jobsLayoutPanel, 4)
    criteriaLayoutPanel.SetRowSpan(jobsLayoutPanel, 1)
    criteriaLayoutPanel.SetRow(taskTypeLayoutPanel, 5)
    criteriaLayoutPanel.SetRowSpan(taskTypeLayoutPanel, 1)

    lbl_PrintTable.Hide()
    pbarClients.Hide()

    ' Criteria go in column 1 when bReportViewShowing is True and in column 0 otherwise; the panel
    ' is shown in both cases.
    If bReportViewShowing = True Then
      ' Change the criteria panel position
      reportsLayoutPanel.SetColumn(criteriaLayoutPanel, 1)
    Else
      ' Change the criteria panel position
      reportsLayoutPanel.SetColumn(criteriaLayoutPanel, 0)
    End If
    criteriaLayoutPanel.Show()

    btn_ShowReport.Show()
    btn_PrintReport.Show()

    pnlTaxYear.Hide()

    ' Change the crystal report view control settings
    btn_CrystalView.Visible = False
    ribGrp_View.Visible = False

    ' Clearing ReportSource drops whatever report the viewer still held, so the viewer stays empty
    ' until the next report is run.
    cryRptViewer.ReportSource = Nothing

    Select Case fSelectedReport
      ' Client reports have no date criteria. The staff panel spans rows 3 to 5, taking the space
      ' of the hidden jobs and task-type panels.
      Case ReportName.ClientSummary, ReportName.ClientDetailed
        pnlDateSelect.Hide()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 3)

      ' This is the only case that shows pnlTaxYear. The staff panel keeps one row and
      ' jobsLayoutPanel spans rows 4 and 5.
      Case ReportName.ClientJobs
        pnlTaxYear.Show()
        pnlDateSelect.Hide()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Show()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 1)
        criteriaLayoutPanel.SetRow(jobsLayoutPanel, 4)
        criteriaLayoutPanel.SetRowSpan(jobsLayoutPanel, 2)

      Case ReportName.ClientWIP, ReportName.WIPSummary, ReportName.WIPSummaryDetails
        pnlDateSelect.Show()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        ' The interim bills option is offered only for WIPSummary and WIPSummaryDetails, not for
        ' ClientWIP.
        If fSelectedReport <> ReportName.ClientWIP Then
          chkIncludeInterimBills.Visible = True
        Else
          chkIncludeInterimBills.Visible = False
        End If
        chkIncludeTimesheetEntries.Visible = False

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 3)

      ' There are no SetRow calls here. The rows come from the reset at the top, and only the date
      ' panel is visible.
      Case ReportName.CommsStaff, ReportName.CommsClient
        pnlDateSelect.Show()
        pnlClientSelect.Hide()
        staffLayoutPanel.Hide()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

      ' These are the only reports that show chkClosedComms, which GetCommFormula reads to decide
      ' whether only open communications are kept. pnlDateSelect keeps row 1 from the reset.
      Case ReportName.CommsClientStaff, ReportName.CommsStaffDetailed
        pnlDateSelect.Show()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        taskTypeLayoutPanel.Hide()
        jobsLayoutPanel.Hide()

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 3)

        chkClosedComms.Visible = True
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

      Case ReportName.InvoiceClient, ReportName.InvoiceProfitDetailed, ReportName.InvoiceProfitSummary
        pnlDateSelect.Show()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False

        ' The caption must be set here because PSCRegister relabels this same check box. Without
        ' this line, the detailed profit report would show the personal-details caption whenever
        ' PSCRegister had been viewed first.
        If fSelectedReport = ReportName.InvoiceProfitDetailed Then
          chkIncludeTimesheetEntries.Visible = True
          chkIncludeTimesheetEntries.Text = "Include Timesheet Entries"
        Else
          chkIncludeTimesheetEntries.Visible = False
        End If

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 3)

      ' The reference-number invoice listing is filtered by date only, and GetInvoiceFormula adds
      ' no staff or client term for it.
      Case ReportName.InvoiceRefno
        pnlDateSelect.Show()
        pnlClientSelect.Hide()
        staffLayoutPanel.Hide()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)

      ' Same row layout as ClientJobs, with the date panel also shown.
      Case ReportName.JobProfile
        jobsLayoutPanel.Show()
        pnlDateSelect.Show()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Show()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 1)
        criteriaLayoutPanel.SetRow(jobsLayoutPanel, 4)
        criteriaLayoutPanel.SetRowSpan(jobsLayoutPanel, 2)

      ' This is the only case that shows taskTypeLayoutPanel. The staff panel spans rows 3 and 4
      ' so that the task types sit in row 5.
      Case ReportName.TasksStaff, ReportName.TasksClient
        pnlDateSelect.Show()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Show()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 2)
        criteriaLayoutPanel.SetRow(taskTypeLayoutPanel, 5)
        criteriaLayoutPanel.SetRowSpan(taskTypeLayoutPanel, 1)

      Case ReportName.TimesheetCharge
        pnlDateSelect.Show()
        pnlClientSelect.Show()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

        ' Set the panel layout of the runReports
        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 3)

      ' Same row layout as JobProfile but without client selection; the hidden client panel still
      ' keeps its row 2 assignment.
      Case ReportName.TimesheetNonCharge
        jobsLayoutPanel.Show()
        pnlDateSelect.Show()
        pnlClientSelect.Hide()
        staffLayoutPanel.Show()
        jobsLayoutPanel.Show()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False

        criteriaLayoutPanel.SetRow(pnlDateSelect, 1)
        criteriaLayoutPanel.SetRow(pnlClientSelect, 2)
        criteriaLayoutPanel.SetRow(staffLayoutPanel, 3)
        criteriaLayoutPanel.SetRowSpan(staffLayoutPanel, 1)
        criteriaLayoutPanel.SetRow(jobsLayoutPanel, 4)
        criteriaLayoutPanel.SetRowSpan(jobsLayoutPanel, 2)

      ' Client selection only. The timesheet check box is reused here, with a different caption,
      ' as the personal-details option.
      Case ReportName.PSCRegister
        pnlDateSelect.Hide()
        pnlClientSelect.Show()
        staffLayoutPanel.Hide()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = True
        chkIncludeTimesheetEntries.Text = "Include personal details"

        pnlTaxYear.Hide()

      ' For an unrecognised or unset report, every criteria panel and both the Show and Print
      ' buttons are hidden, so nothing can be run from this state.
      Case Else
        pnlDateSelect.Hide()
        pnlClientSelect.Hide()
        staffLayoutPanel.Hide()
        jobsLayoutPanel.Hide()
        taskTypeLayoutPanel.Hide()

        btn_ShowReport.Hide()
        btn_PrintReport.Hide()

        chkClosedComms.Visible = False
        chkIncludeInterimBills.Visible = False
        chkIncludeTimesheetEntries.Visible = False
    End Select

    ' Summary text for the client picker. chk_Associates is offered only when exactly one client
    ' is chosen. For any other count it is unchecked (the string "False" converts to Boolean
    ' False), so an earlier tick does not carry over.
    If fLstClientNosSelected.Count = 1 Then
      tb_Clients.Text = "1 client selected: " & fSelectedClientID
      chk_Associates.Visible = True
    Else
      If bSelectedAllClients = True Then
        tb_Clients.Text = "All clients selected (" & fLstClientNosSelected.Count.ToString & ")"
      Else
        tb_Clients.Text = fLstClientNosSelected.Count.ToString & " clients selected."
      End If
      chk_Associates.Checked = "False"
      chk_Associates.Visible = False
    End If

    ' When chkAllDates is ticked, the formula functions add no date range, so the pickers and
    ' their labels are hidden.
    If chkAllDates.Checked Then
      lbl_StartDate.Visible = False
      ccboStartDate.Visible = False
      lbl_EndDate.Visible = False
      ccboEndDate.Visible = False
    Else
      lbl_StartDate.Visible = True
      ccboStartDate.Visible = True
      lbl_EndDate.Visible = True
      ccboEndDate.Visible = True
    End If

    ' Set the checkbox for allclients.
    If chk_AllClients.Checked Then
      ' This block runs after the client summary, so its Show and Hide calls decide the final
      ' visibility of chk_Associates. In all-clients mode the manual client-picking controls are
      ' hidden.
      btn_GetClient.Hide()
      btn_ClearClients.Hide()
      tb_Clients.Hide()
      chk_Associates.Hide()
    Else
      btn_GetClient.Show()
      btn_ClearClients.Show()
      tb_Clients.Show()
      chk_Associates.Show()
    End If
  End Sub

  ''' <summary>
  ''' Converts each checked row of grdJobs into its bound clsServiceItem, keeping grid order.
  ''' DataRow is assigned to the typed list by implicit conversion, so a row bound to any other type
  ''' would fail at Add.
  ''' </summary>
  Private Function GetJobsSelected() As List(Of clsServiceItem)
    Dim SelectedJobs As List(Of clsServiceItem) = New List(Of clsServiceItem)
    Dim grdrows() As GridEXRow = grdJobs.GetCheckedRows

    ' UBound returns the last index, so UBound + 1 is the row count. An empty array has UBound -1,
    ' which gives a capacity of 0.
    SelectedJobs.Capacity = UBound(grdrows) + 1
    For Each grdrow As GridEXRow In grdrows
      SelectedJobs.Add(grdrow.DataRow)
    Next

    Return SelectedJobs
  End Function

  ''' <summary>
  ''' Same conversion as GetJobsSelected, applied to the staff grid and returning only the checked
  ''' staff as AssignedToItem.
  ''' </summary>
  Private Function getStaffSelected() As List(Of AssignedToItem)
    Dim lstAssignedTo As List(Of AssignedToItem) = New List(Of AssignedToItem)
    Dim grdrows() As GridEXRow = grdStaff.GetCheckedRows

    lstAssignedTo.Capacity = UBound(grdrows) + 1
    For Each grdrow As GridEXRow In grdrows
      lstAssignedTo.Add(grdrow.DataRow)
    Next

    Return lstAssignedTo
  End Function

  ''' <summary>
  ''' Unlike getStaffSelected, this reads every row of grdStaff with GetRows regardless of check
  ''' state.
  ''' </summary>
  Private Function getAllStaff() As List(Of AssignedToItem)
    Dim lstAssignedTo As List(Of AssignedToItem) = New List(Of AssignedToItem)
    Dim grdrows() As GridEXRow = grdStaff.GetRows

    lstAssignedTo.Capacity = UBound(grdrows) + 1
    For Each grdrow As GridEXRow In grdrows
      lstAssignedTo.Add(grdrow.DataRow)
    Next

    Return lstAssignedTo
  End Function

  ''' <summary>
  ''' A change to the job year or the job selection re-runs the whole layout pass.
  ''' </summary>
  Private Sub num_JobYear_ValueChanged(sender As Object, e As EventArgs)
    UpdateReportView()
  End Sub

  Private Sub chkCboJobs_CheckedValuesChanged(sender As Object, e As EventArgs)
    UpdateReportView()
  End Sub

  ''' <summary>
  ''' Builds the selection formula for client reports. It starts with a status or user restriction
  ''' and, optionally, ANDs it with an OR group of selected staff codes matched against
  ''' Clientstore.AssignedTo. Example with user code U1, all-clients off and staff AB and CD:
  ''' ({PrintTable.usercode} = 'U1') and ({Clientstore.AssignedTo} = 'AB'  or
  ''' {Clientstore.AssignedTo} = 'CD' ). With no staff checked the group is left out, so clients of
  ''' every assigned staff member pass.
  ''' </summary>
  Private Function GetClientFormula() As String
    Dim sAssignedTo As String = ""
    Dim sStatus As String = ""
    Dim sbSql As New StringBuilder
    Dim sFormula As String

    ' Refreshes the shared fLstAccountants field from the checked staff rows.
    fLstAccountants = getStaffSelected()

    If fLstAccountants.Count > 0 Then
      sbSql.Append("(")
      For i = 0 To fLstAccountants.Count - 1
        If i = 0 Then
          ' Codes sit inside quoted formula literals, so each single quote is doubled; a code O'K
          ' becomes 'O''K'.
          sbSql.Append("{Clientstore.AssignedTo} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "' ")
        Else
          sbSql.Append(" or {Clientstore.AssignedTo} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "' ")
        End If
      Next
      sbSql.Append(")")
      sAssignedTo = sbSql.ToString
      sbSql.Clear()
    End If

    ' All-clients mode keeps every client whose status is not archived. Otherwise rows are limited
    ' to PrintTable entries that carry the current user's code.
    If chk_AllClients.Checked Then
      sStatus = "({Clientstore.Status} <> 'archived')"
    Else
      sStatus = "({PrintTable.usercode} = '" & Replace(ClsUser.sUserCode, "'", "''") & "')"
    End If

    ' sStatus is set on both branches above, so the result always begins with it.
    If sStatus.Length > 0 Then
      sbSql.Append(sStatus)
      If sAssignedTo.Length > 0 Then
        sbSql.Append(" and " & sAssignedTo)
      End If
    Else
      If sAssignedTo.Length > 0 Then
        sbSql.Append(sAssignedTo)
      End If
    End If

    sFormula = sbSql.ToString
    sbSql.Clear()

    Return sFormula
  End Function

  ''' <summary>
  ''' Builds the selection formula for task (deadline) reports from up to five parts: client scope,
  ''' staff, task types, deadline date range and completion state. Staff are matched by Name against
  ''' Deadlines.Staff, not by Code as in the other formulas.
  ''' </summary>
  Private Function GetTasksFormula() As String
    Dim sAssignedTo As String = ""
    Dim sStatus As String = ""
    Dim sTaskTypes As String = ""
    Dim sDates As String = ""
    Dim sCompletion As String = ""

    Dim lstTaskTypes As List(Of String)

    Dim sbSql As New StringBuilder
    Dim sFormula As String

    fLstAccountants = getStaffSelected()

    If fLstAccountants.Count > 0 Then
      sbSql.Append("(")
      For i = 0 To fLstAccountants.Count - 1
        If i = 0 Then
          sbSql.Append("{Deadlines.Staff} = '" & Replace(fLstAccountants(i).Name, "'", "''") & "'")
        Else
          sbSql.Append(" or {Deadlines.Staff} = '" & Replace(fLstAccountants(i).Name, "'", "''") & "'")
        End If
      Next
      sbSql.Append(")")
      sAssignedTo = sbSql.ToString
      sbSql.Clear()
    End If

    If chk_AllClients.Checked Then
      sStatus = "({Clientstore.Status} <> 'archived')"
    Else
      sStatus = "({PrintTable.UserCode} = '" & Replace(ClsUser.sUserCode, "'", "''") & "')"
    End If

    ' Completion is taken from the name of the selected tree node. The Incomplete nodes keep
    ' unfinished deadlines, the Complete nodes keep finished ones, and any other node adds no
    ' completion term.
    With tvReports.SelectedNode
      If .Name = "ndTaskStaffIncomplete" Or .Name = "ndTaskClientIncomplete" Then
        sCompletion = "({Deadlines.Complete} = false)"
      End If
      If .Name = "ndTaskStaffComplete" Or .Name = "ndTaskClientComplete" Then
        sCompletion = "({Deadlines.Complete} = true)"
      End If
    End With

    ' GetTaskTypes supplies the chosen task type names, which are ORed together below.
    lstTaskTypes = GetTaskTypes()

    If lstTaskTypes.Count > 0 Then
      sbSql.Append("(")
      For i = 0 To lstTaskTypes.Count - 1
        If i = 0 Then
          sbSql.Append("{Deadlines.Type} = '" & Replace(lstTaskTypes(i), "'", "''") & "'")
        Else
          sbSql.Append(" or {Deadlines.Type} = '" & Replace(lstTaskTypes(i), "'", "''") & "'")
        End If
      Next
      sbSql.Append(")")
      sTaskTypes = sbSql.ToString
      sbSql.Clear()
    Else
      ' With no task type chosen, a type term is still added. It matches only an empty type rather
      ' than removing the type filter.
      sTaskTypes = "({Deadlines.Type} = '')"
    End If

    ' Do Date Selection
    If chkAllDates.Checked = False Then
      ' Each picker's Date part is concatenated by VB's implicit Date-to-String conversion, so the
      ' text follows the current culture's date format before Crystal's CDate parses it. Both ends
      ' of the range are inclusive.
      sbSql.Append("(CDate({Deadlines.DeadlineDate}) >= CDate('" & ccboStartDate.Value.Date & "')")
      sbSql.Append(" and CDate({Deadlines.DeadlineDate}) <= CDate('" & ccboEndDate.Value.Date & "'))")
      sDates = sbSql.ToString
      sbSql.Clear()
    End If

    ' sStatus and sTaskTypes are always non-empty here, so this first branch is the one that runs.
    ' It joins the parts with " and " in the fixed order status, staff, types, dates, completion,
    ' skipping any empty staff, date or completion part. Example: user U1, staff S1, type T1, all
    ' dates and an Incomplete node give ({PrintTable.UserCode} = 'U1') and ({Deadlines.Staff} =
    ' 'S1') and ({Deadlines.Type} = 'T1') and ({Deadlines.Complete} = false).
    If sStatus.Length > 0 Then
      sbSql.Append(sStatus)
      If sAssignedTo.Length > 0 Then
        sbSql.Append(" and " & sAssignedTo)
        If sTaskTypes.Length > 0 Then
          sbSql.Append(" and " & sTaskTypes)
          If sDates.Length > 0 Then
            sbSql.Append(" and " & sDates)
            If sCompletion.Length > 0 Then
              sbSql.Append(" and " & sCompletion)
            End If
          ElseIf sCompletion.Length > 0 Then
            sbSql.Append(" and " & sCompletion)
          End If
        ElseIf sDates.Length > 0 Then
          sbSql.Append(" and " & sDates)
          If sCompletion.Length > 0 Then
            sbSql.Append(" and " & sCompletion)
          End If
        ElseIf sCompletion.Length > 0 Then
          sbSql.Append(" and " & sCompletion)
        End If
      ElseIf sTaskTypes.Length > 0 Then
        sbSql.Append(" and " & sTaskTypes)
        If sDates.Length > 0 Then
          sbSql.Append(" and " & sDates)
          If sCompletion.Length > 0 Then
            sbSql.Append(" and " & sCompletion)
          End If
        ElseIf sCompletion.Length > 0 Then
          sbSql.Append(" and " & sCompletion)
        End If
      ElseIf sDates.Length > 0 Then
        sbSql.Append(" and " & sDates)
        If sCompletion.Length > 0 Then
          sbSql.Append(" and " & sCompletion)
        End If
      ElseIf sCompletion.Length > 0 Then
        sbSql.Append(" and " & sCompletion)
      End If
    ElseIf sAssignedTo.Length > 0 Then
      sbSql.Append(sAssignedTo)
      If sTaskTypes.Length > 0 Then
        sbSql.Append(" and " & sTaskTypes)
        If sDates.Length > 0 Then
          sbSql.Append(" and " & sDates)
          If sCompletion.Length > 0 Then
            sbSql.Append(" and " & sCompletion)
          End If
        ElseIf sCompletion.Length > 0 Then
          sbSql.Append(" and " & sCompletion)
        End If
      ElseIf sDates.Length > 0 Then
        sbSql.Append(" and " & sDates)
        If sCompletion.Length > 0 Then
          sbSql.Append(" and " & sCompletion)
        End If
      ElseIf sCompletion.Length > 0 Then
        sbSql.Append(" and " & sCompletion)
      End If
    ElseIf sTaskTypes.Length > 0 Then
      sbSql.Append(" and " & sTaskTypes)
      If sDates.Length > 0 Then
        sbSql.Append(" and " & sDates)
        If sCompletion.Length > 0 Then
          sbSql.Append(" and " & sCompletion)
        End If
      ElseIf sCompletion.Length > 0 Then
        sbSql.Append(" and " & sCompletion)
      End If
    ElseIf sDates.Length > 0 Then
      sbSql.Append(" and " & sDates)
      If sCompletion.Length > 0 Then
        sbSql.Append(" and " & sCompletion)
      End If
    ElseIf sCompletion.Length > 0 Then
      sbSql.Append(" and " & sCompletion)
    End If

    sFormula = sbSql.ToString

    Return sFormula
  End Function

  ''' <summary>
  ''' Builds the selection formula for communication reports. It starts with the client scope, then
  ''' adds an optional staff group, date range and open-status term, each joined by " and " in that
  ''' order.
  ''' </summary>
  Private Function GetCommFormula() As String
    Dim sAssignedTo As String = ""
    Dim sSQLDateRange As String = ""
    Dim sbSql As New StringBuilder
    Dim sFormula As String
    Dim sClient As String = ""
    Dim sStatus As String = ""

    If chk_AllClients.Checked Then
      sClient = "({Clientstore.Status} <> 'Archived')"
    Else
      sClient = "({PrintTable.usercode} = '" & Replace(ClsUser.sUserCode, "'", "''") & "' )"
    End If

    ' With chkClosedComms unticked, only open communications are kept. Ticking it removes the
    ' status term, so closed communications appear too.
    If chkClosedComms.Checked = False Then
      sStatus = "{Communications.Status} = 'Open'"
    End If

    fLstAccountants = getStaffSelected()

    ' Set report formula for Staff section
    ' - only included in the formula if a subset of the Staff has been selected, not ALL
    If fLstAccountants.Count <> fLstAllStaff.Count Then
      ' This is reached only when the checked count differs from the count of fLstAllStaff. Counts
      ' are compared rather than members, so ticking every staff row adds no staff term at all.
      If fLstAccountants.Count > 0 Then
        sbSql.Append("(")
        For i = 0 To fLstAccountants.Count - 1
          If i = 0 Then
            sbSql.Append("{Communications.Staff} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "'")
          Else
            sbSql.Append(" or {Communications.Staff} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "'")
          End If
        Next
        sbSql.Append(")")
        sAssignedTo = sbSql.ToString
        sbSql.Clear()
      Else
        ' When no staff are ticked, the term matches only communications with an empty staff code,
        ' not an unfiltered report.
        sAssignedTo = "{Communications.Staff} = ''"
      End If
    End If

    If chkAllDates.Checked = False Then
      sbSql.Append("(CDate({Communications.DateOfComm}) >= Cdate('" & ccboStartDate.Value.Date & "')")
      sbSql.Append(" and CDate({Communications.DateOfComm}) <= CDate('" & ccboEndDate.Value.Date & "'))")
      sSQLDateRange = sbSql.ToString
      sbSql.Clear()
    End If

    ' sClient is non-empty on both branches, so it always leads and every later part is prefixed
    ' with " and ". Example: user U1, staff AB out of several, all dates ticked and closed
    ' unticked give ({PrintTable.usercode} = 'U1' ) and ({Communications.Staff} = 'AB') and
    ' {Communications.Status} = 'Open'.
    sbSql.Append(sClient)

    If sAssignedTo.Length > 0 Then
      sbSql.Append(" and " & sAssignedTo)
      If sSQLDateRange.Length > 0 Then
        sbSql.Append(" and " & sSQLDateRange)
        If sStatus.Length > 0 Then
          sbSql.Append(" and " & sStatus)
        End If
      Else
        If sStatus.Length > 0 Then
          sbSql.Append(" and " & sStatus)
        End If
      End If
    ElseIf sSQLDateRange.Length > 0 Then
      sbSql.Append(" and " & sSQLDateRange)
      If sStatus.Length > 0 Then
        sbSql.Append(" and " & sStatus)
      End If
    Else
      If sStatus.Length > 0 Then
        sbSql.Append(" and " & sStatus)
      End If
    End If

    sFormula = sbSql.ToString

    Return sFormula
  End Function

  ''' <summary>
  ''' Builds the selection formula for invoice reports. The table whose Staff and DateCreated fields
  ''' are filtered depends on the report: Invoices for InvoiceClient, InvoiceListing for
  ''' InvoiceRefno, and InvoiceHeader for the two profit reports. A report that matches no Case gets
  ''' an empty formula.
  ''' </summary>
  Private Function GetInvoiceFormula() As String
    Dim sAssignedTo As String = ""
    Dim sClient As String = ""
    Dim sbSql As New StringBuilder
    Dim sFormula As String
    Dim sDateRange As String = ""

    Select Case fSelectedReport
      Case ReportName.InvoiceClient

        fLstAccountants = getStaffSelected()

        ' In all-clients mode no client term is added, so, unlike the client, task and
        ' communication formulas, archived clients are not excluded.
        If chk_AllClients.Checked Then
          sClient = ""
        Else
          sClient = "({PrintTable.UserCode} = '" & Replace(ClsUser.sUserCode, "'", "''") & "')"
        End If

        If fLstAccountants.Count > 0 Then
          sbSql.Append("(")
          For i = 0 To fLstAccountants.Count - 1
            If i = 0 Then
              sbSql.Append("{Invoices.Staff} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "'")
            Else
              sbSql.Append(" or {Invoices.Staff} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "'")
            End If
          Next
          sbSql.Append(")")
          sAssignedTo = sbSql.ToString
          sbSql.Clear()
        End If

        ' The DateCreated field is compared directly with the converted dates, without wrapping
        ' the field in CDate.
        If chkAllDates.Checked = False Then
          sbSql.Append("({Invoices.DateCreated} >= cdate('" & ccboStartDate.Value.Date & "')")
          sbSql.Append(" and {Invoices.DateCreated} <= cdate('" & ccboEndDate.Value.Date & "'))")
          sDateRange = sbSql.ToString
          sbSql.Clear()
        End If

      ' This path filters by date range only: there is no staff or client term, and
      ' fLstAccountants is not refreshed.
      Case ReportName.InvoiceRefno

        If chkAllDates.Checked = False Then
          sbSql.Append("({InvoiceListing.DateCreated} >= cdate('" & ccboStartDate.Value.Date & "')")
          sbSql.Append(" and {InvoiceListing.DateCreated} <= cdate('" & ccboEndDate.Value.Date & "'))")

          sDateRange = sbSql.ToString
          sbSql.Clear()
        End If

      Case ReportName.InvoiceProfitDetailed, ReportName.InvoiceProfitSummary

        fLstAccountants = getStaffSelected()

        If chk_AllClients.Checked Then
          sClient = ""
        Else
          sClient = "({PrintTable.UserCode} = '" & Replace(ClsUser.sUserCode, "'", "''") & "')"
        End If

        If fLstAccountants.Count > 0 Then
          sbSql.Append("(")
          For i = 0 To fLstAccountants.Count - 1
            If i = 0 Then
              sbSql.Append("{InvoiceHeader.Staff} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "'")
            Else
              sbSql.Append(" or {InvoiceHeader.Staff} = '" & Replace(fLstAccountants(i).Code, "'", "''") & "'")
            End If
          Next
          sbSql.Append(")")
          sAssignedTo = sbSql.ToString
          sbSql.Clear()
        End If

        If chkAllDates.Checked = False Then
          sbSql.Append("({InvoiceHeader.DateCreated} >= cdate('" & ccboStartDate.Value.Date & "')")
          sbSql.Append(" and {InvoiceHeader.DateCreated} <= cdate('" & ccboEndDate.Value.Date & "'))")

          sDateRange = sbSql.ToString
          sbSql.Clear()
        End If
    End Select

    ' The first non-empty part is written without a leading " and ", and the order is staff,
    ' client, dates. Example: InvoiceRefno with all dates ticked returns an empty string.
    ' InvoiceClient with no staff ticked, user U1 and a date range gives ({PrintTable.UserCode} =
    ' 'U1') and ({Invoices.DateCreated} >= cdate('...') and {Invoices.DateCreated} <=
    ' cdate('...')).
    If sAssignedTo.Length > 0 Then
      sbSql.Append(sAssignedTo)
      If sClient.Length > 0 Then
        sbSql.Append(" and " & sClient)
        If sDateRange.Length > 0 Then
          sbSql.Append(" and " & sDateRange)
        End If
      ElseIf sDateRange.Length > 0 Then
        sbSql.Append(" and " & sDateRange)
      End If

    ElseIf sClient.Length > 0 Then
      sbSql.Append(sClient)
      If sDateRange.Length > 0 Then
        sbSql.Append(" and " & sDateRange)
      End If
    ElseIf sDateRange.Length > 0 Then
      sbSql.Append(sDateRange)
    End If
    sFormula = sbSql.ToString

    Return sFormula
  End Function

End Class
