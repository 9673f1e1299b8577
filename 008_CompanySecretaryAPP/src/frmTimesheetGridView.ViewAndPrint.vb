' Drives the timesheet grid through its view modes: weekly, custom date range, annual summary and
' time manager. It loads rows for the chosen period and switches controls, staff filter and
' buttons to match the view. It also fills the summary labels, checks entries, builds the job code
' drop-down for each entry type, and previews and prints the grid. The loaders bind grdTimesheets
' first and then call UpdateView, so the staff filter and button states always follow the data
' just loaded. processTimesheets then reads whatever rows that filter leaves visible. State shared
' across the methods lives in form fields such as fView, fFormLoading, fLoad and fClientManager.
#Region "Imports"
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports ClientManager_BLL
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Text
Imports DocumentFormat.OpenXml
Imports Janus.Windows.Schedule
Imports Janus.Windows.Ribbon
Imports DocumentFormat.OpenXml.Office.CustomUI
Imports ClientManager_BLL.BLL
Imports Janus.Windows

#End Region

Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

#Region "Routines"

    ''' <summary>
    ''' Takes every data row the grid currently exposes, so only rows passing the active staff
    ''' filter, and hands them with the staff code and picker dates to the client manager. It then
    ''' copies the returned figures into the summary labels. Nothing happens while fFormLoading is
    ''' set.
    ''' </summary>
    Sub processTimesheets(sStaff As String)
        Dim slTimesheets As List(Of Timesheet) = New List(Of Timesheet)
        Dim slSheet As Timesheet
        Dim sb As New StringBuilder

        If fFormLoading = False Then
            '   need to get all rows in grid and process them, 
            '   adding summary and stats
            For Each row As Janus.Windows.GridEX.GridEXRow In grdTimesheets.GetDataRows
                ' Each bound item is assigned straight to a Timesheet, so the grid must be bound
                ' to Timesheet objects whenever this runs.
                slSheet = row.DataRow
                slTimesheets.Add(slSheet)
            Next

            ' Only the weekly view shows the per-day breakdown grid and uses the typed weekly
            ' result; every other view hides that grid and reads a keyed summary instead.
            If fView = ViewType.Weekly Then
                grdDailyBreakdown.Visible = True
                Try
                    ' Any exception from the manager is shown as its message, and the labels keep
                    ' whatever they showed before.
                    Dim week = fClientManager.ProcessDailyTimesheets(slTimesheets, sStaff, calStartDate.Value, calEndDate.Value)
                    grdDailyBreakdown.DataSource = week.WeeklyReportList
                    With week
                        lblChargeableAmt.Text = .ChargeableTime
                        lblNonChargeableAmt.Text = .NonChargeableTime
                        lblTotalAmt.Text = .TotalTime
                        lbl_NumberOfUnits.Text = .Units
                        lblChargeableAmount.Text = Format(.Amount, "currency")
                        lbl_StaffName.Text = .StaffName
                        ' Right-aligns the amount and units labels with the right edge of
                        ' lblChargeableAmt. For example, Left 300 and Width 80 give an edge of
                        ' 380, so a 120-wide amount label gets Left 260.
                        Dim iTotalWidth As Integer = lblChargeableAmt.Left + lblChargeableAmt.Width
                        Dim iLeft = iTotalWidth - lblChargeableAmount.Width
                        Dim iLeft2 = iTotalWidth - lbl_NumberOfUnits.Width
                        lblChargeableAmount.Left = iLeft
                        lbl_NumberOfUnits.Left = iLeft2
                        lblMaxTime.Text = .TotalStaffTime
                        lblTimeRemaining.Text = .TotalStaffTimeRemaining
                        lbl_NumRecs.Text = .NumberOfRecords
                    End With
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                grdDailyBreakdown.Visible = False
                Try
                    Dim summary = fClientManager.processTimesheets(slTimesheets, sStaff, calStartDate.Value, calEndDate.Value)
                    ' Values are read by fixed text keys, which must match the keys the manager's
                    ' processTimesheets puts into its result. Unlike the weekly branch, amount and
                    ' units are shown with plain CStr and no currency format.
                    lblTotalAmt.Text = summary("total time")
                    lblChargeableAmt.Text = summary("chargeable time")
                    lblNonChargeableAmt.Text = summary("non chargeable time")
                    lblChargeableAmount.Text = CStr(summary("amount"))
                    lblMaxTime.Text = summary("total user time")
                    lblTimeRemaining.Text = summary("user time remaining")
                    lbl_NumberOfUnits.Text = CStr(summary("units"))
                    Dim iTotalWidth As Integer = lblChargeableAmt.Left + lblChargeableAmt.Width
                    Dim iLeft = iTotalWidth - lblChargeableAmount.Width
                    Dim iLeft2 = iTotalWidth - lbl_NumberOfUnits.Width
                    lblChargeableAmount.Left = iLeft
                    lbl_NumberOfUnits.Left = iLeft2
                    lblWorkSummary.Text = "Work Summary:"
                    ' A user value of "none" means no single staff member, so the name label is
                    ' blanked.
                    If summary("user") = "none" Then
                        lbl_StaffName.Text = ""
                    Else
                        lbl_StaffName.Text = summary("user")
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If

        End If
    End Sub

    ''' <summary>
    ''' For unpassed rows, the client ID and client name column buttons open the client picker. When
    ''' the user confirms a client, its details are copied into the current row and the cursor moves
    ''' on to the job code column. The summary view ignores these buttons entirely.
    ''' </summary>
    Private Sub grdTimesheets_ColumnButtonClick(sender As Object, e As ColumnActionEventArgs) Handles grdTimesheets.ColumnButtonClick
        Dim currColumn As Janus.Windows.GridEX.GridEXColumn
        If fView = ViewType.Summary Then Exit Sub
        ' The type column is the column passed to updateCurrentGridRow when the edited row is
        ' written back.
        currColumn = grdTimesheets.RootTable.Columns(sType)

        ' Rows whose "passed" value is True cannot have their client changed from here.
        If grdTimesheets.GetValue("passed") = False Then
            '   get client details
            If e.Column.Key = sColClientID OrElse e.Column.Key = scolClientName Then
                ' fType holds the first character of the row's type before the picker opens.
                fType = CChar(Me.grdTimesheets.GetValue(sType))
                Dim oGridRow As Timesheet = getCurrentGridRow()
                ' A True result means a client was chosen, and the code then relies on the form
                ' fields read below holding that client's details.
                If displayClients3() Then
                    oGridRow.ClientID = fClientID
                    oGridRow.ClientName = fClientName
                    oGridRow.ClientNo = fClientNo
                    oGridRow.JobCode = fJobCode
                    oGridRow.FixedCost = fFixedCost

                    updateCurrentGridRow(oGridRow, currColumn)
                    ' fUpdate is True only for the duration of this Update call, which marks the
                    ' commit as programmatic.
                    fUpdate = True
                    grdTimesheets.Update()
                    fUpdate = False
                    ' The job code list is built from the row's client in getTimesheetJobCodes, so
                    ' it depends on the client just set.
                    grdTimesheets.CurrentColumn = grdTimesheets.RootTable.Columns(sJobCode)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Before the grid switches to another layout, Update stores the grid's present settings into
    ''' the layout being left.
    ''' </summary>
    Private Sub grdTimesheets_CurrentLayoutChanging(sender As Object, e As CancelEventArgs) Handles grdTimesheets.CurrentLayoutChanging
        If Me.grdTimesheets.CurrentLayout IsNot Nothing Then
            Me.grdTimesheets.CurrentLayout.Update()
        End If
    End Sub

    ''' <summary>
    ''' Dates only take effect in Custom View and outside form load: the grid is reloaded and the
    ''' range is saved as the selected staff member's timesheet setting. Changing both dates reloads
    ''' and saves twice.
    ''' </summary>
    Private Sub calEndDate_ValueChanged(sender As Object, e As EventArgs) Handles calEndDate.ValueChanged
        If fFormLoading = False Then
            If cboView.ComboBox.SelectedValue = "Custom View" Then
                UpdateViewGrid()
                fClientManager.UpdateUserTimesheetSetting(cboStaff.ComboBox.SelectedValue, calStartDate.Value.Date, calEndDate.Value.Date)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the end-date handler, so either picker triggers the same reload and saved setting.
    ''' </summary>
    Private Sub calStartDate_ValueChanged(sender As Object, e As EventArgs) Handles calStartDate.ValueChanged
        If fFormLoading = False Then
            If cboView.ComboBox.SelectedValue = "Custom View" Then
                UpdateViewGrid()

                fClientManager.UpdateUserTimesheetSetting(cboStaff.ComboBox.SelectedValue, calStartDate.Value.Date, calEndDate.Value.Date)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the week's start and end dates by the combo's index into fDicWeeksAndDates.Values, so
    ''' the combo order must match the dictionary's value order; iWeek(0) is the start and iWeek(1)
    ''' the end.
    ''' </summary>
    Private Sub cboWeekNos_ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboWeekNos.SelectedIndexChanged
        If fFormLoading Then
            Exit Sub
        End If
        If cboWeekNos.ComboBox.SelectedIndex >= 0 Then
            fClientManager.WeeklyTimesheets = True
            Dim iWeek As List(Of Date) = fDicWeeksAndDates.Values(cboWeekNos.ComboBox.SelectedIndex)
            Dim iWeekNumber = fClientManager.getWeekNumber(iWeek(0))
            calStartDate.ReadOnly = False
            calEndDate.ReadOnly = False
            ' Setting the pickers raises their ValueChanged handlers, but those act only in Custom
            ' View, so in weekly mode the single reload comes from UpdateViewGrid below.
            calStartDate.Value = iWeek(0)
            calEndDate.Value = iWeek(1)
            UpdateViewGrid()
            grdTimesheets.MoveFirst()
        End If
    End Sub

    ''' <summary>
    ''' First re-enables and shows everything, then applies the staff rule for the pass buttons,
    ''' then lets the per-view case override both. Because that order puts the view case last, its
    ''' settings win; for example, Summary disables the pass buttons even when one staff member is
    ''' selected.
    ''' </summary>
    Private Sub UpdateView()
        'update staff status/disable as appropriate
        Dim jcol As GridEXColumn = grdTimesheets.RootTable.Columns(sStaffcol)
        calStartDate.Visible = True
        calEndDate.Visible = True
        lblStartTime.Visible = True
        lblEndTime.Visible = True
        btn_NewEntry.Enabled = True
        btnDeleteTimesheet.Enabled = True
        btnUnpassTimesheets.Enabled = True
        btnPassTimesheets.Enabled = True
        pnlDates.Enabled = True
        If cboStaff.ComboBox.SelectedValue IsNot Nothing Then
            ' Passing and unpassing are turned off while all staff are selected; the view cases
            ' below compare the value against "All" as written.
            If cboStaff.ComboBox.SelectedValue.ToString.ToUpper = "ALL" Then
                btnPassTimesheets.Enabled = False
                btnUnpassTimesheets.Enabled = False
            Else
                btnPassTimesheets.Enabled = True
                btnUnpassTimesheets.Enabled = True
            End If
        End If
        Select Case fView
            Case ViewType.Weekly
                cboWeekNos.Visible = True
                cboYears.Visible = True
                lblStartTime.Enabled = False
                lblEndTime.Enabled = False
                calStartDate.Enabled = False
                calEndDate.Enabled = False
                ' In weekly view the job code column lists all service names, and the staff column
                ' maps user codes to names so that cells display names.
                Dim jobList As GridEXValueListItemCollection = grdTimesheets.RootTable.Columns(sJobCode).ValueList

                If jobList IsNot Nothing Then
                    jobList.PopulateValueList(fLstServices, "ServiceName", "ServiceName")

                End If
                Dim otherList As GridEXValueListItemCollection = grdTimesheets.RootTable.Columns(sStaffcol).ValueList

                If otherList IsNot Nothing Then
                    otherList.PopulateValueList(fLstUsers, "code", "name")
                End If
                ' Only timesheet managers may change the staff selection in this view.
                If bTimesheetManager Then
                    cboStaff.Enabled = True
                Else
                    cboStaff.Enabled = False
                End If
                If cboStaff.ComboBox.SelectedValue IsNot Nothing Then
                    If cboStaff.ComboBox.SelectedValue = "All" Then
                        grdTimesheets.RootTable.Columns(sStaffcol).Visible = True
                        ' Row -2 is made current before the staff column is read or written, so
                        ' GetValue and SetValue here act on that row rather than on a data row.
                        grdTimesheets.Row = -2
                        ' With "All" selected, an empty staff value on that row means no staff
                        ' filter applies. In that case weekly printing is off, all filters are
                        ' cleared and the summary panel is hidden; otherwise printing and the
                        ' summary are allowed.
                        If grdTimesheets.GetValue(sStaffcol) Is Nothing Then
                            btn_PrintWeekly.Enabled = False
                            grdTimesheets.RemoveFilters()
                            grdTimesheets.RootTable.FilterCondition = Nothing
                            pnlSummary.Hide()
                        Else
                            btn_PrintWeekly.Enabled = True
                            pnlSummary.Show()
                        End If

                    Else
                        ' For one staff member the staff column is hidden and any earlier filter
                        ' is cleared. A single equality filter on the trimmed code then replaces
                        ' it, and the same code is also written into row -2.
                        grdTimesheets.RootTable.Columns(sStaffcol).Visible = False
                        btn_PrintWeekly.Enabled = True
                        grdTimesheets.RemoveFilters()
                        grdTimesheets.RootTable.FilterCondition = Nothing
                        Dim jcFilter As GridEXFilterCondition = New GridEXFilterCondition(jcol, ConditionOperator.Equal, Trim(cboStaff.ComboBox.SelectedValue))
                        grdTimesheets.RootTable.FilterCondition = jcFilter
                        grdTimesheets.Row = -2
                        grdTimesheets.SetValue(sStaffcol, Trim(cboStaff.ComboBox.SelectedValue))
                        pnlSummary.Show()
                    End If
                End If
            ' Custom view unlocks the date pickers and hides the week and year selectors. Weekly
            ' printing is always off in this view.
            Case ViewType.Custom
                lblStartTime.Enabled = True
                lblEndTime.Enabled = True
                calStartDate.Enabled = True
                calEndDate.Enabled = True
                cboYears.Visible = False
                cboWeekNos.Visible = False
                If bTimesheetManager Then
                    cboStaff.Enabled = True
                Else
                    cboStaff.Enabled = False
                End If
                If cboStaff.ComboBox.SelectedValue = "All" Then
                    grdTimesheets.RootTable.Columns(sStaffcol).Visible = True
                    grdTimesheets.RemoveFilters()
                    grdTimesheets.RootTable.FilterCondition = Nothing
                    pnlSummary.Hide()


                Else
                    grdTimesheets.RootTable.Columns(sStaffcol).Visible = False
                    Dim jcFilter As GridEXFilterCondition = New GridEXFilterCondition(jcol, ConditionOperator.Equal, Trim(cboStaff.ComboBox.SelectedValue))
                    grdTimesheets.RootTable.FilterCondition = jcFilter
                    pnlSummary.Show()

                End If
                btn_PrintWeekly.Enabled = False
            ' Summary and TimeManager are handled identically as read-only views: all editing
            ' buttons, the date panel and the staff selector are disabled. Only the year selector
            ' stays visible, and the staff filter is left as it was.
            Case ViewType.Summary
                cboYears.Visible = True
                cboWeekNos.Visible = False
                lblStartTime.Enabled = False
                lblEndTime.Enabled = False
                calStartDate.Enabled = False
                calEndDate.Enabled = False

                lblStartTime.Enabled = False
                lblEndTime.Enabled = False
                'disable buttons
                btn_NewEntry.Enabled = False
                btnDeleteTimesheet.Enabled = False
                btnUnpassTimesheets.Enabled = False
                btnPassTimesheets.Enabled = False
                pnlDates.Enabled = False
                cboStaff.Enabled = False
                btn_PrintWeekly.Enabled = False
            Case ViewType.TimeManager
                cboYears.Visible = True
                cboWeekNos.Visible = False
                lblStartTime.Enabled = False
                lblEndTime.Enabled = False
                calStartDate.Enabled = False
                calEndDate.Enabled = False

                lblStartTime.Enabled = False
                lblEndTime.Enabled = False
                'disable buttons
                btn_NewEntry.Enabled = False
                btnDeleteTimesheet.Enabled = False
                btnUnpassTimesheets.Enabled = False
                btnPassTimesheets.Enabled = False
                pnlDates.Enabled = False
                cboStaff.Enabled = False
                btn_PrintWeekly.Enabled = False
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Fills the job code column's drop-down for the current row. In the filter row it lists every
    ''' service, non-chargeable and disbursement name, so the user can filter on any of them. In a
    ''' data row the list depends on the entry type: C, N and D each get their own list, and any
    ''' other type clears it.
    ''' </summary>
    Private Sub getTimesheetJobCodes()
        If (grdTimesheets.CurrentRow.RowType = RowType.FilterRow) Then
            fLstAllJobTypes = New List(Of String)
            fLstAllJobTypes.AddRange(lstServices)
            ' The non-chargeable and disbursement lists used here are the ones last loaded by the
            ' N and D branches below, so they must already be set.
            fLstAllJobTypes.AddRange(fNonChargeTypes.Keys)
            fLstAllJobTypes.AddRange(fDisbursementTypes.Keys)

            grdTimesheets.RootTable.Columns(sJobCode).ValueList.PopulateValueList(fLstAllJobTypes)
            grdTimesheets.RootTable.Columns(sJobCode).EditType = Janus.Windows.GridEX.EditType.Combo
            Exit Sub
        End If

        fType = CChar(Me.grdTimesheets.GetValue(sType))
        Dim rc As Timesheet = getCurrentGridRow()
        Select Case rc.Type
            Case "C"c
                ' Client job codes come from the row's own record, so a row whose client changes
                ' gets a different list.
                fLstClientJobs = fClientManager.getClientJobCodes(rc)
                grdTimesheets.RootTable.Columns(sJobCode).ValueList.PopulateValueList(fLstClientJobs, "ServiceName", "ServiceName")
                grdTimesheets.RootTable.Columns(sJobCode).EditType = Janus.Windows.GridEX.EditType.Combo

            Case "N"c

                fNonChargeTypes = fClientManager.GetNonChargeableTypes
                grdTimesheets.RootTable.Columns(sJobCode).ValueList.PopulateValueList(fNonChargeTypes.Keys)
                grdTimesheets.RootTable.Columns(sJobCode).EditType = Janus.Windows.GridEX.EditType.Combo


            Case "D"c

                fDisbursementTypes = fClientManager.GetDisbursementTypes
                grdTimesheets.RootTable.Columns(sJobCode).ValueList.PopulateValueList(fDisbursementTypes.Keys)
                grdTimesheets.RootTable.Columns(sJobCode).EditType = Janus.Windows.GridEX.EditType.Combo


            Case Else

                grdTimesheets.RootTable.Columns(sJobCode).ValueList.Clear()
        End Select
    End Sub

    ''' <summary>
    ''' Expects text shaped like "HH:MM", reading characters 1–2 as hours and 4–5 as minutes.
    ''' "08:30" passes, while "24:00" and "08:75" fail and empty text fails. Text such as "8:30",
    ''' whose first two characters aren't numeric, makes CDbl raise an exception rather than return
    ''' False.
    ''' </summary>
    Private Function ValidateTimeCell(oCellString As String) As Boolean
        Dim bValid As Boolean = True
        If oCellString.Length > 0 Then
            If CDbl(Mid(oCellString, 1, 2)) > 23 OrElse CDbl(Mid(oCellString, 4, 2)) > 59 Then
                bValid = False
            End If
        ElseIf oCellString.Length = 0 Then
            bValid = False
        Else
            bValid = True
        End If
        Return bValid
    End Function

    ''' <summary>
    ''' Result codes from ValidateTimesheet; NoError is the default when every check passes.
    ''' </summary>
    Private Enum ValidationMessage
        NoError
        MissingType
        MissingDisbursement
        DateRange
        MissingJobCode
        MissingClientDetails
        MissingUnits
        InvalidTotalTime
        MissingAmount
        MissingNonChargeable
    End Enum

    ''' <summary>
    ''' Returns only the first failing check for the record's type. A date outside the picker range
    ''' is an error only in weekly view; in other views such a record returns NoError without any
    ''' type checks. For example, with a week of the 1st to the 7th, a record dated the 9th gives
    ''' DateRange in weekly view but NoError in custom view.
    ''' </summary>
    Private Function ValidateTimesheet(oRec As Timesheet) As ValidationMessage
        Dim oMessage As ValidationMessage = ValidationMessage.NoError

        If oRec.DateSheet < calStartDate.Value.Date OrElse oRec.DateSheet > calEndDate.Value.Date Then
            If fView = ViewType.Weekly Then
                oMessage = ValidationMessage.DateRange
            End If
        Else
            Select Case oRec.Type
                ' A blank or "*" type means no entry type has been chosen.
                Case " "c, "*"c
                    oMessage = ValidationMessage.MissingType
                Case "C"c
                    If oRec.ClientNo = 0 Then
                        oMessage = ValidationMessage.MissingClientDetails

                    ElseIf oRec.JobCode = "" Then
                        oMessage = ValidationMessage.MissingJobCode

                    ElseIf oRec.Units = 0 AndAlso Not oRec.TotalTime = "00:00" Then
                        oMessage = ValidationMessage.MissingUnits

                    ElseIf Not ValidateTimeCell(oRec.TotalTime) Then
                        oMessage = ValidationMessage.InvalidTotalTime
                    End If

                ' Disbursements need a client, a job code (reported as MissingDisbursement) and a
                ' nonzero amount; their time is never checked.
                Case "D"c
                    If oRec.ClientNo = 0 Then
                        oMessage = ValidationMessage.MissingClientDetails
                    ElseIf oRec.JobCode = "" Then
                        oMessage = ValidationMessage.MissingDisbursement

                    ElseIf oRec.TotalAmount = 0 Then
                        oMessage = ValidationMessage.MissingAmount
                    End If

                ' Non-chargeable entries need only a job code, with no client.
                Case "N"c
                    If oRec.JobCode = "" Then
                        oMessage = ValidationMessage.MissingNonChargeable
                    End If

            End Select
        End If

        Return oMessage
    End Function

    ''' <summary>
    ''' Previews the grid in landscape, with margins of 20 left and right and 100 top and bottom in
    ''' hundredths of an inch. The page header text depends on the current view.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As CommandEventArgs) Handles btn_PrintPreview.Click
        Dim screenWidth As Integer = My.Computer.Screen.Bounds.Size.Width
        Dim screenHeight As Integer = My.Computer.Screen.Bounds.Size.Height
        Dim myMargins As New System.Drawing.Printing.Margins(20, 20, 100, 100)
        Dim sStaffName As String = ""

        GridEXPrintDocument1.DefaultPageSettings.Margins = myMargins
        Select Case fView
            Case ViewType.Weekly
                ' In weekly view the header uses the display text of row -2's staff cell, which is
                ' the name shown through the value list. When that is empty, it falls back to the
                ' staff combo's selected text.
                grdTimesheets.Row = -2
                If grdTimesheets.GetValue(sStaffcol) IsNot Nothing Then
                    sStaffName = grdTimesheets.GetValue(sStaffcol)
                    sStaffName = grdTimesheets.CurrentRow.Cells(sStaffcol).Text
                End If
                If sStaffName = "" Then
                    GridEXPrintDocument1.PageHeaderCenter = "Weekly Timesheet records for " & cboStaff.ComboBox.SelectedItem.Text
                Else
                    GridEXPrintDocument1.PageHeaderCenter = "Weekly Timesheet records for " & sStaffName
                End If

            ' sStaffName is still empty at this point, so the custom view header always uses the
            ' staff combo's text.
            Case ViewType.Custom
                If sStaffName = "" Then
                    GridEXPrintDocument1.PageHeaderCenter = "Selected Timesheet records for " & cboStaff.ComboBox.SelectedItem.Text
                End If


            Case ViewType.Summary
                GridEXPrintDocument1.PageHeaderCenter = "Annual Timesheet Summary for " & cboStaff.ComboBox.SelectedItem.Text
            Case ViewType.TimeManager
                GridEXPrintDocument1.PageHeaderCenter = "Time Manager View"

        End Select

        ' Column headers repeat on every page, and columns keep their grid widths instead of being
        ' scaled to fit the page.
        GridEXPrintDocument1.RepeatHeaders = True
        GridEXPrintDocument1.DefaultPageSettings.Landscape = True
        GridEXPrintDocument1.FitColumns = FitColumnsMode.NoFit

        PrintPreviewDialog1.Document = GridEXPrintDocument1


        ' Set the size of the form to match the screen size. This gives
        ' the control the maximum space possible in which to work.
        PrintPreviewDialog1.Width = screenWidth
        PrintPreviewDialog1.Height = screenHeight
        ' Mono's preview dialog (a ToolBar, where .NET's has a ToolStrip) prints nothing from its Print button.
        For Each oToolBar As ToolBar In PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
            RemoveHandler oToolBar.ButtonClick, AddressOf PreviewToolBar_ButtonClick
            AddHandler oToolBar.ButtonClick, AddressOf PreviewToolBar_ButtonClick
        Next
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints the grid from the first button of Mono's preview tool bar, its Print button, to the printer: the preview
    ''' leaves its own print controller on the document.
    ''' </summary>
    Private Sub PreviewToolBar_ButtonClick(sender As Object, e As ToolBarButtonClickEventArgs)
        If CType(sender, ToolBar).Buttons.IndexOf(e.Button) <> 0 Then Exit Sub
        GridEXPrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
        GridEXPrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' Loads the selected week's records into a freshly unbound grid and then applies the view
    ''' settings. fLoad stays True for the whole load. With no week selected the grid stays empty
    ''' and UpdateView is not called. A database error shows a generic message and leaves the grid
    ''' unbound, but UpdateView still runs.
    ''' </summary>
    Private Sub GetWeeklyTimesheets()
        fLoad = True
        Dim start, finish As Date, iYear As Integer

        iYear = Now.Year
        grdTimesheets.DataSource = Nothing
        If cboWeekNos.ComboBox.SelectedIndex >= 0 Then
            Dim iWeek As List(Of Date) = fDicWeeksAndDates.Values(cboWeekNos.ComboBox.SelectedIndex)
            start = iWeek(0)
            finish = iWeek(1)
            calStartDate.Value = iWeek(0)
            calEndDate.Value = iWeek(1)
            calStartDate.Enabled = False
            calEndDate.Enabled = False

            Try
                fLstTimesheets = fClientManager.getTimesheetObjects(start, finish)
                grdTimesheets.DataSource = fLstTimesheets
            Catch ex As Exception
                MessageBox.Show("There was an error reading the database.", "Timesheets", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            UpdateView()
        End If
        fLoad = False
    End Sub

    ''' <summary>
    ''' Unlocks the date pickers and discards the cached list before getTimesheets reloads, then
    ''' applies the view settings.
    ''' </summary>
    Private Sub GetCustomTimesheets()
        calStartDate.Enabled = True
        calEndDate.Enabled = True
        fLstTimesheets = Nothing


        getTimesheets()
        UpdateView()
    End Sub

    ''' <summary>
    ''' Binds the annual summary rows for the selected staff member and year. When a year is
    ''' selected, the pickers are set to the year's start and end dates from the manager. Any
    ''' exception shows its message and skips UpdateView.
    ''' </summary>
    Private Sub GetSummaryTimesheets()
        Try
            Dim fldata As List(Of TimesheetSummaryReport) = fClientManager.getTimesheetSummary2(cboStaff.ComboBox.SelectedValue, cboYears.ComboBox.SelectedValue)
            If cboYears.ComboBox.SelectedValue IsNot Nothing Then
                Dim fDates = fClientManager.GetTimesheetAnnualDates(cboYears.ComboBox.SelectedValue, PMDebugVersion)
                calStartDate.Value = fDates(0)
                calEndDate.Value = fDates(1)
            End If

            grdTimesheets.DataSource = fldata
            UpdateView()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Commits any pending edit first. If that succeeds and ValidTimesheets passes, grouping is
    ''' cleared and the cursor moves to the new-record row with type C. A default chargeable record
    ''' is then written into that row. Weekly view passes the week index with MinValue dates, while
    ''' other views pass index 0 with the picker dates. With "All" selected, the signed-in user's
    ''' code is used as the staff code.
    ''' </summary>
    Private Sub btn_NewEntry_Click(sender As Object, e As CommandEventArgs) Handles btn_NewEntry.Click
        Dim col As Janus.Windows.GridEX.GridEXColumn
        col = grdTimesheets.RootTable.Columns(sType)
        grdTimesheets.CurrentColumn = col
        ' When the commit fails, answering Yes cancels the current edit and refreshes the grid,
        ' discarding that edit.
        If grdTimesheets.UpdateData Then
            If ValidTimesheets Then
                grdTimesheets.Focus()
                grdTimesheets.RootTable.Groups.Clear()
                grdTimesheets.MoveToNewRecord()
                grdTimesheets.CurrentColumn = col
                grdTimesheets.SetValue(sType, "C"c)
                Dim newRow As Timesheet

                ' Find user code from selection
                If fView = ViewType.Weekly Then
                    If cboStaff.ComboBox.SelectedValue = "All" Then
                        newRow = fClientManager.createNewTimesheet("C"c, ClsUser.sUserCode, cboWeekNos.ComboBox.SelectedIndex, System.DateTime.MinValue, System.DateTime.MinValue)
                    Else
                        newRow = fClientManager.createNewTimesheet("C"c, cboStaff.ComboBox.SelectedValue, cboWeekNos.ComboBox.SelectedIndex, System.DateTime.MinValue, System.DateTime.MinValue)
                    End If
                Else
                    If cboStaff.ComboBox.SelectedValue = "All" Then
                        newRow = fClientManager.createNewTimesheet("C"c, ClsUser.sUserCode, 0, calStartDate.Value, calEndDate.Value)
                    Else
                        newRow = fClientManager.createNewTimesheet("C"c, cboStaff.ComboBox.SelectedValue, 0, calStartDate.Value, calEndDate.Value)
                    End If
                End If
                updateCurrentGridRow(newRow, col)
            End If

        Else
            If MessageBox.Show("An error occurred trying to update the grid, and you may have to lose some changes you have made. Do you want to continue?", "Grid Update Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                'need to cancel current editing and refresh grid
                'This occurs sometimes when the Taxability field is $ (Nil)
                grdTimesheets.CancelCurrentEdit()
                grdTimesheets.Refresh()

            End If
        End If
    End Sub


#End Region

End Class
