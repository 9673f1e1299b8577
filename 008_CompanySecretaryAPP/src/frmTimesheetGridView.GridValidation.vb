' Handles the timesheet grid's events and checks the current row: it switches between weekly,
' custom, summary and time manager views, filters rows to one staff member, looks up clients, and
' expands typed times and days. UpdateViewGrid sets fView and the grid layout, reloads that view's
' data and then calls UpdateView. Staff changes go through cboStaff_ComboBox_SelectedValueChanged,
' which calls UpdateStaffGrid in weekly or custom view and the summary loader otherwise. Form
' fields such as fView, fType, fClientID, fClientName, fClientNo, fJobCode and fUpdate carry state
' between these handlers and the client picker. The validation functions show their own message
' and return False when a check fails.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Tab
Imports Janus.Windows.EditControls
' The grid's column button style, not the edit controls' one of the same name.
Imports ButtonStyle = Janus.Windows.GridEX.ButtonStyle

Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

#Region "Grid Events"

    ''' <summary>
    ''' Pending edits are committed first. The layout is reloaded, reapplied and refreshed only when
    ''' UpdateData succeeds. Clearing bGridLayoutChanged beforehand stops UpdateViewGrid from later
    ''' saving the discarded layout over the reset one.
    ''' </summary>
    Private Sub btn_ResetGridLayout_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_ResetGridLayout.Click

        If grdTimesheets.UpdateData Then

            bGridLayoutChanged = False
            LoadLayout2()
            SetLayout()
            btn_RefreshGrid_Click(sender, e)

        Else

            ' If the commit fails, the user decides. Yes cancels the current edit and redraws the
            ' grid. No leaves both the edit and the layout as they were.
            If MessageBox.Show("An error occurred trying to update the grid, and you may have to lose some changes you have made. Do you want to continue?", _
                      "Grid Update Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                grdTimesheets.CancelCurrentEdit()
                grdTimesheets.Refresh()

            End If

        End If

    End Sub
    ''' <summary>
    ''' The grid's filters are always cleared first. Only in weekly or custom view with a specific
    ''' staff member is the grid filtered again, to that member's code, and processTimesheets run
    ''' for them. Every other case hides the summary panel. The staff and date range setting is
    ''' saved on every call, whichever branch ran.
    ''' </summary>
    Public Sub UpdateStaffGrid()

        grdTimesheets.RemoveFilters()

        grdTimesheets.RootTable.FilterCondition = Nothing

        If cboView.ComboBox.SelectedValue = "Weekly View" OrElse cboView.ComboBox.SelectedValue = "Custom View" Then

            If cboStaff.ComboBox.SelectedValue = "All" Then

                pnlSummary.Hide()

            Else

                ' The filter uses an exact Equal match against the trimmed staff value, so rows
                ' whose staff column differs only in case or inner spacing are hidden.
                Dim col As GridEXColumn = grdTimesheets.RootTable.Columns(sStaffcol)

                Dim fc As New GridEXFilterCondition(col, Janus.Windows.GridEX.ConditionOperator.Equal, Trim(cboStaff.ComboBox.SelectedValue))
                grdTimesheets.RootTable.FilterCondition = fc

                Call processTimesheets(cboStaff.ComboBox.SelectedItem.Value)
                ' The code moves to row position -2 before writing the staff value, so the
                ' SetValue below targets that row and not the data row that was current.
                grdTimesheets.Row = -2
                grdTimesheets.SetValue(sStaffcol, cboStaff.ComboBox.SelectedValue)

            End If

        Else

            pnlSummary.Hide()

        End If

        ModGlobal.fClientManager.UpdateUserTimesheetSetting(cboStaff.ComboBox.SelectedValue, calStartDate.Value.Date, calEndDate.Value.Date)


    End Sub
    ''' <summary>
    ''' Nothing happens while no view is selected. A changed layout is saved before any branch calls
    ''' SetLayout, so changes to the outgoing layout are kept. Each branch sets WeeklyTimesheets and
    ''' fView, clears the filters and loads its data. UpdateView runs at the end whatever the view.
    ''' </summary>
    Public Sub UpdateViewGrid()

        Dim v As Object

        If cboView.ComboBox.SelectedIndex < 0 Then Exit Sub
        If bGridLayoutChanged Then
            Call SaveGridLayout()
        End If

        v = cboView.ComboBox.SelectedValue

        If v = "Weekly View" Then

            ModGlobal.fClientManager.WeeklyTimesheets = True

            ' The weekly layout is reapplied only when the form was in another view or the stored
            ' layout is not current. TimesheetLayout is treated as 1-based, so a value of 1 checks
            ' Layouts(0).
            If fView <> ViewType.Weekly OrElse Not grdTimesheets.Layouts(ModGlobal.fClientManager.TimesheetLayout - 1).IsCurrentLayout Then
                fView = ViewType.Weekly
                SetLayout()
            End If

            ' Filters are removed before GetWeeklyTimesheets so a previous staff filter cannot
            ' hide the reloaded rows. The filter is added back below when a specific staff member
            ' is selected.
            grdTimesheets.RemoveFilters()
            grdTimesheets.RootTable.FilterCondition = Nothing

            Call GetWeeklyTimesheets()

            ' Amount columns in both grids and their labels are shown or hidden together,
            ' depending on whether the user's group may view financial information.
            If ClientManager_BLL.ClsUser.SystemUser.Group.TaskPermissions.TaskViewFinancialInfo Then
                grdTimesheets.RootTable.Columns(scoltotalamount).Visible = True
                grdDailyBreakdown.RootTable.Columns("amount").Visible = True
                lblChargeableAmount.Visible = True
                lblAmount.Visible = True
            Else
                grdTimesheets.RootTable.Columns(scoltotalamount).Visible = False
                grdDailyBreakdown.RootTable.Columns("amount").Visible = False
                lblChargeableAmount.Visible = False
                lblAmount.Visible = False
            End If

            ' The null check comes first because the comparison with "All" needs a selected value.
            If cboStaff.ComboBox.SelectedValue IsNot Nothing Then
                If cboStaff.ComboBox.SelectedValue <> "All" Then


                    Dim col As GridEXColumn = grdTimesheets.RootTable.Columns(sStaffcol)

                    Dim fc As New GridEXFilterCondition(col, Janus.Windows.GridEX.ConditionOperator.Equal, Trim(cboStaff.ComboBox.SelectedValue))
                    grdTimesheets.RootTable.FilterCondition = fc

                    Call processTimesheets(cboStaff.ComboBox.SelectedItem.Value)

                    grdTimesheets.Refresh()

                End If
            End If

        ElseIf v = "Custom View" Then

            ModGlobal.fClientManager.WeeklyTimesheets = False

            ' Unlike the weekly branch, custom view reapplies its layout on every call.
            fView = ViewType.Custom

            SetLayout()

            grdTimesheets.RemoveFilters()
            grdTimesheets.RootTable.FilterCondition = Nothing

            Call GetCustomTimesheets()

            If cboStaff.ComboBox.SelectedValue IsNot Nothing Then

                If cboStaff.ComboBox.SelectedValue <> "All" Then

                    Dim col As GridEXColumn = grdTimesheets.RootTable.Columns(sStaffcol)

                    Dim fc As New GridEXFilterCondition(col, Janus.Windows.GridEX.ConditionOperator.Equal, Trim(cboStaff.ComboBox.SelectedValue))
                    grdTimesheets.RootTable.FilterCondition = fc

                    Call processTimesheets(cboStaff.ComboBox.SelectedItem.Value)

                End If

            End If

        ElseIf v = "Summary View" Then

            ModGlobal.fClientManager.WeeklyTimesheets = False

            fView = ViewType.Summary

            SetLayout()


            grdTimesheets.RemoveFilters()
            grdTimesheets.RootTable.FilterCondition = Nothing

            ' Summary view needs a single staff member. When "All" is selected, the combo is
            ' switched to the current user's code. Since fView is already Summary, the resulting
            ' staff-change handler hides the panel and calls GetSummaryTimesheets itself.
            ' Otherwise the year resets to the first entry and the data loads here.
            If cboStaff.ComboBox.SelectedValue = "All" Then

                cboStaff.ComboBox.SelectedValue = ClientManager_BLL.ClsUser.sUserCode

            Else

                pnlSummary.Hide()

                If cboYears.ComboBox.Items.Count > 0 Then
                    cboYears.ComboBox.SelectedIndex = 0
                End If

                Call GetSummaryTimesheets()

            End If

        ElseIf v = "Time Manager View" Then

            ModGlobal.fClientManager.WeeklyTimesheets = False

            fView = ViewType.TimeManager

            SetLayout()


            grdTimesheets.RemoveFilters()
            grdTimesheets.RootTable.FilterCondition = Nothing

            ' Time manager view works the other way round: it needs "All". Selecting "All" fires
            ' the staff-change handler, which loads the summary data because fView is already
            ' TimeManager. Users without bTimesheetManager only get the message.
            If bTimesheetManager Then
                If cboStaff.ComboBox.SelectedValue <> "All" Then

                    cboStaff.ComboBox.SelectedValue = "All"

                Else

                    pnlSummary.Hide()

                    If cboYears.ComboBox.Items.Count > 0 Then
                        cboYears.ComboBox.SelectedIndex = 0
                    End If


                    Call GetSummaryTimesheets()

                End If
            Else
                MessageBox.Show("The user does not have access to the Time Manager View. See your administrator for help.", "Timesheets", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If


        End If

        Call UpdateView()

    End Sub
    ''' <summary>
    ''' Runs only in weekly or custom view, and only when sCurrentColumn is the job code, staff or
    ''' total time column. A job code cell reloads the job code list. For chargeable "C" rows the
    ''' amount is recalculated from the row's Timesheet and written back only when it differs from
    ''' the cell.
    ''' </summary>
    Private Sub grdTimesheets_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.CurrentCellChanged

        Dim ts As Timesheet
        Dim dAmount As Double

        If fView <> ViewType.Weekly AndAlso fView <> ViewType.Custom Then Exit Sub
        If grdTimesheets.CurrentColumn Is Nothing Then Exit Sub

        If sCurrentColumn <> sJobCode AndAlso sCurrentColumn <> sStaffcol AndAlso sCurrentColumn <> stotaltime Then Exit Sub
        If sCurrentColumn = sJobCode Then
            getTimesheetJobCodes()
        End If

        If grdTimesheets.GetValue(sType) = "C"c Then
            ts = getCurrentGridRow()
            dAmount = fClientManager.getTimesheetAmount(ts)
            If dAmount <> grdTimesheets.GetValue(scoltotalamount) Then
                grdTimesheets.SetValue(scoltotalamount, dAmount)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Despite its name, the function checks the whole current row through ValidateTimesheet.
    ''' grdCol only decides whether to skip the check, for the client id and type columns.
    ''' bNoMessage suppresses the dialogs, but an invalid row still returns False. Any
    ''' ValidationMessage value greater than NoError counts as an error.
    ''' </summary>
    Private Function ValidateJobCode(ByVal grdCol As Janus.Windows.GridEX.GridEXColumn, ByVal bNoMessage As Boolean) As Boolean

        Dim ts As Timesheet

        Dim bOK As Boolean = True
        Dim vm As ValidationMessage

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'The client id and type columns are not validated here.
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If grdCol.Key = sColClientID OrElse grdCol.Key = sType Then Return True

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Save the current row so that the messages returned from the check on the row 
        'status can be compared with the current row type.
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ts = getCurrentGridRow()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'If an error in the row is found, then display the appropriate error message 
        'depending upon the message returned in the rowstatus variable.
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        vm = ValidateTimesheet(ts)

        ' Each known ValidationMessage has its own dialog. An error value with no Case below still
        ' makes the function return False, just without a message.
        If vm > ValidationMessage.NoError And Not bNoMessage Then

            Select Case vm

                Case ValidationMessage.MissingClientDetails
                    MessageBox.Show("This timesheet entry is invalid, the client details are required.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case ValidationMessage.MissingDisbursement
                    MessageBox.Show("This timesheet entry is invalid, a disbursement type is required.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case ValidationMessage.MissingJobCode
                    MessageBox.Show("This timesheet entry is invalid, a job code is required.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case ValidationMessage.MissingNonChargeable
                    MessageBox.Show("This timesheet entry is invalid, a non chargeable type is required.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case ValidationMessage.MissingType
                    MessageBox.Show("This timesheet entry is invalid, a type is required.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case ValidationMessage.DateRange
                    MessageBox.Show("This timesheet entry is invalid, the date is not in the selected range.", "Timesheet Validation", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            End Select

        End If

        If vm > ValidationMessage.NoError Then
            bOK = False
        End If

        Return bOK

    End Function
    ''' <summary>
    ''' Non-chargeable "N" rows are skipped and return True. A client id that is typed and differs
    ''' from the cached fClientID is looked up in the database. An empty id, or one equal to
    ''' fClientID, takes the picker path instead. False means an unknown client, no jobs, no
    ''' disbursement types or a database error.
    ''' </summary>
    Private Function GetClientID() As Boolean

        Dim ts As Timesheet
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Declare variables
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim sClientID As String
        Dim c As clsClient
        Dim bOK As Boolean = True

        With grdTimesheets

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Convert the grid value to a string value.
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If .GetValue(sType) <> "N" Then

                If .GetValue(sColClientID) = String.Empty Then
                    sClientID = ""
                Else
                    sClientID = .GetValue(sColClientID)
                End If

                ' Re-entering the cached id skips the database. For example, with fClientID "A1"
                ' and the cell holding "A1", control goes to the picker path further down.
                If sClientID.Length > 0 AndAlso fClientID <> sClientID Then
                    If .GetValue(sColClientID) <> "" Then
                        Try
                            ' If the lookup throws, the error is shown and c stays Nothing. The
                            ' "Invalid client id" message then follows as well.
                            c = ModGlobal.fClientManager.FindClientFromId(sClientID)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                        If c Is Nothing Then
                            MessageBox.Show("Invalid client id.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' An unknown id is replaced by the last valid cached id rather than
                            ' left in the cell.
                            .SetValue(sColClientID, fClientID)
                            bOK = False
                        Else

                            ' The client found is copied both to the row's Timesheet object and to
                            ' the cached fields. A later entry of the same id then skips the
                            ' lookup.
                            ts = getCurrentGridRow()
                            ts.ClientID = c.ClientID

                            ts.ClientName = c.ClientName

                            ts.ClientNo = c.Refno

                            fClientID = c.ClientID
                            fClientName = c.ClientName
                            fClientNo = c.Refno

                            Try

                                ' Chargeable rows load the client's jobs into the job code
                                ' drop-down. The first job becomes the default, together with its
                                ' fixed cost, and the description is set to the literal
                                ' "Description".
                                If .GetValue(sType) = "C"c Then

                                    fLstClientJobs = ModGlobal.fClientManager.getClientJobCodes(ts)

                                    If fLstClientJobs.Count = 0 Then
                                        MessageBox.Show("No jobs present on client record.", "Timesheet Validiation", _
                                                                                                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        bOK = False
                                    Else

                                        .RootTable.Columns(sJobCode).ValueList.PopulateValueList(fLstClientJobs, "ServiceName", "ServiceName")
                                        grdTimesheets.SetValue(sJobCode, fLstClientJobs(0).ServiceName)
                                        grdTimesheets.SetValue(sColDescription, "Description")
                                        grdTimesheets.SetValue("fixedcost", fLstClientJobs(0).FixedCost)

                                        ' fUpdate is False while Update commits the row and True
                                        ' again afterwards, so code that reads the flag sees False
                                        ' during this commit.
                                        fUpdate = False
                                        .Update()
                                        fUpdate = True

                                    End If
                                Else
                                    ' The other types that reach this branch load the disbursement
                                    ' types. Here only an empty list is treated as an error.
                                    fDisbursementTypes = ModGlobal.fClientManager.GetDisbursementTypes()

                                    If fDisbursementTypes.Count = 0 Then
                                        MessageBox.Show("No disbursements present.", "Timesheet Validiation", _
                                                                                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        bOK = False
                                    End If

                                End If

                                ' The client cells are written after either branch, even when no
                                ' jobs or disbursement types were found.
                                .SetValue(sColClientID, fClientID)
                                .SetValue(scolClientName, fClientName)
                                .SetValue(scolclientNo, fClientNo)


                            Catch ex As Exception
                                MessageBox.Show(ex.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                bOK = False
                            End Try
                        End If
                    End If

                Else

                    ' On the picker path, a new row opens displayClients3 for "C" or "D" types and
                    ' copies the chosen client and job into the Timesheet and the cells. An
                    ' existing row opens it only while the ellipsis button is shown.
                    Select Case .CurrentRow.RowType

                        Case RowType.NewRecord

                            If fType = "C"c OrElse fType = "D"c Then

                                ts = getCurrentGridRow()

                                If displayClients3() Then
                                    ts.ClientID = fClientID
                                    ts.ClientName = fClientName
                                    ts.ClientNo = fClientNo
                                    ts.JobCode = fJobCode
                                    ts.FixedCost = fFixedCost
                                    .SetValue(sColClientID, ts.ClientID)
                                    .SetValue(scolClientName, ts.ClientName)
                                    .SetValue(scolclientNo, ts.ClientNo)
                                    .SetValue(sJobCode, ts.JobCode)
                                    .SetValue("fixedcost", ts.FixedCost)
                                End If

                            End If

                        Case RowType.Record
                            If .CurrentColumn.ButtonStyle = ButtonStyle.EllipsisButton Then

                                If fType = "C"c OrElse fType = "D"c Then

                                    ts = getCurrentGridRow()

                                    If displayClients3() Then
                                        grdTimesheets.SetValue(sColClientID, fClientID)
                                        grdTimesheets.SetValue(scolClientName, fClientName)
                                        grdTimesheets.SetValue(scolclientNo, fClientNo)
                                        grdTimesheets.SetValue(sJobCode, fJobCode)
                                        grdTimesheets.SetValue("fixedcost", fFixedCost)
                                        fUpdate = False
                                        .Update()
                                        fUpdate = True
                                    End If
                                End If
                                ' The button is hidden again whether or not a client was picked;
                                ' ShowEllipsesButton turns it back on.
                                .CurrentColumn.ButtonStyle = ButtonStyle.NoButton
                            End If
                    End Select
                End If
            End If
        End With

        Return bOK


    End Function
    ''' <summary>
    ''' The value comes from whichever of start, end or total time is being edited. Values shorter
    ''' than five characters go through ResetTimestring2, are validated and then written back in
    ''' that form. Longer values are validated as typed and never rewritten.
    ''' </summary>
    Private Function ValidateTimes() As Boolean

        Dim sFull As String
        Dim sColName As String
        Dim sValue As String
        Dim bOK As Boolean = True

        With grdTimesheets
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Get the value of the time column being edited.
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Select Case .CurrentColumn.Key

                Case scolstarttime
                    sFull = .GetValue(scolstarttime)
                    sColName = scolstarttime

                Case scolendtime
                    sFull = .GetValue(scolendtime)
                    sColName = scolendtime

                Case stotaltime
                    sFull = .GetValue(stotaltime)
                    sColName = stotaltime

            End Select

            If sFull.Length < 5 Then
                sValue = ResetTimestring2(sFull, .CurrentColumn.Key)
                If Not ValidateTimeCell(sValue) Then
                    MessageBox.Show("Invalid time entry.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bOK = False
                Else
                    .SetValue(sColName, sValue)
                End If
            ElseIf Not ValidateTimeCell(sFull) Then
                MessageBox.Show("Invalid time entry.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                bOK = False
            End If
        End With

        Return bOK

    End Function
    ''' <summary>
    ''' Expands a one- or two-digit day typed into the date column into a full date string, using
    ''' the month and year of calStartDate. For example, "5" becomes "05", and with a start month of
    ''' 3 the string becomes "05/3/" followed by the year.
    ''' </summary>
    Private Sub PopulateDateString()

        Dim dgTimesheet As GridEX
        Dim sDate As String
        Dim sday As String
        Dim sYear As String
        Dim sDateString As String
        Dim lstDates As List(Of Date)
        Dim DateStart As Date
        Dim DateEnd As Date

        dgTimesheet = grdTimesheets

        If dgTimesheet.CurrentColumn.Key <> sdatesheet Then Exit Sub

        sDate = dgTimesheet.GetValue(sdatesheet)
        ' The method exits for nothing, more than two characters or non-numeric text, so full
        ' dates typed by the user are left as they are.
        If sDate Is Nothing Then Exit Sub
        If sDate.Length > 2 Then Exit Sub
        If Not IsNumeric(sDate) Then
            Exit Sub
        Else
            If sDate.Length < 2 Then
                sDate = "0" & sDate
            End If
        End If

        sday = calStartDate.Value.Month
        sYear = calStartDate.Value.Year

        ' The month here is not zero-padded, unlike the month built in the fallback further down.
        sDateString = sDate & "/" & sday & "/" & sYear

        If Not IsDate(sDateString) Then
            Exit Sub
        Else

            Dim dtNewDate As Date = Convert.ToDateTime(sDateString)

            If fView = ViewType.Weekly Then

                ' The selected week's text looks up its date list: item 0 is the first day of the
                ' week and item 1 the last.
                lstDates = fDicWeeksAndDates.Item(cboWeekNos.ComboBox.SelectedItem.Text)
                DateStart = lstDates.Item(0)
                DateEnd = lstDates.Item(1)

                ' Any date on or after the week start is accepted at once. The week's end is
                ' checked only in the fallback.
                If dtNewDate >= DateStart Then
                    grdTimesheets.SetValue(sdatesheet, sDateString)
                Else

                    ' A day before the week start is rebuilt in the end month only when the week
                    ' crosses a month boundary. For a week running from the 29th to the 4th,
                    ' typing "2" first gives the 2nd of the start month, which is earlier than the
                    ' 29th. It is then rebuilt in the end month and falls inside the week. If both
                    ' ends share a month, nothing is written here.
                    If Month(DateStart) <> Month(DateEnd) Then
                        sday = Month(DateEnd).ToString
                        If Month(DateEnd) < 10 Then
                            sday = "0" & Month(DateEnd).ToString
                        Else
                            sday = Month(DateEnd).ToString
                        End If

                        Dim sDateString2 As String = sDate & "/" & sday & "/" & Year(DateEnd).ToString

                        Dim dtNewDate2 As Date
                        If IsDate(sDateString2) Then dtNewDate2 = Convert.ToDateTime(sDateString2)

                        ' Both ends are included, so only a date outside the week falls back to
                        ' the first date string.
                        If IsDate(sDateString2) AndAlso dtNewDate2 >= DateStart AndAlso dtNewDate2 <= DateEnd Then
                            grdTimesheets.SetValue(sdatesheet, sDateString2)
                        Else
                            grdTimesheets.SetValue(sdatesheet, sDateString)
                        End If

                    End If


                End If

            Else

                grdTimesheets.SetValue(sdatesheet, sDateString)

            End If

        End If


    End Sub
    ''' <summary>
    ''' A type of "*" means the user has not chosen a type yet.
    ''' </summary>
    Private Function ValidateType() As Boolean

        Dim bOK As Boolean = True

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'This sub validates the type column. If the type is * then no type has been 
        'chosen by the user, and a message asking them to do so, must be displayed.
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If grdTimesheets.GetValue(sType) = "*" Then
            MessageBox.Show("The current row does not have a type. Please go to Type column and select a type.", _
                                                                "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bOK = False
        End If

        Return bOK

    End Function
    ''' <summary>
    ''' New timesheets are created for the selected staff member, or for the current user when "All"
    ''' is selected.
    ''' </summary>
    Private Sub UpdateTimesheetRow(ByVal grdCol As Janus.Windows.GridEX.GridEXColumn)

        Dim ts As Timesheet
        Dim grdColType As GridEXColumn
        Dim sStaffSelected As String

        grdColType = grdTimesheets.RootTable.Columns(sType)

        If cboStaff.ComboBox.SelectedValue = "All" Then
            sStaffSelected = ClientManager_BLL.ClsUser.sUserCode
        Else
            sStaffSelected = cboStaff.ComboBox.SelectedValue
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'If the cell being edited is in the last column, clear the client details.
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        With grdTimesheets

            ' Editing the last column of a new row clears the cached client, job and job list, so
            ' the next client entry starts from empty.
            If grdCol.Index = .RootTable.Columns.Count - 1 Then
                If .CurrentRow.RowType = RowType.NewRecord Then

                    fClientID = ""
                    fClientName = ""
                    fJobCode = ""
                    If fLstClientJobs IsNot Nothing Then
                        fLstClientJobs.Clear()
                    End If

                End If

            Else

                If .CurrentRow.RowType = RowType.NewRecord Then


                    If .CurrentColumn.Key = sType Then
                        ' While fType is still "*", the first value-list entry is written to the
                        ' type cell and a new "C" Timesheet is built. In weekly mode it uses the
                        ' selected week index; otherwise it uses the calendar range with week 0.
                        ' updateCurrentGridRow then fills the row from it.
                        If fType = "*"c Then

                            .SetValue(sType, .RootTable.Columns(sType).ValueList.Item(0).Value)

                            If fClientManager.WeeklyTimesheets Then
                                ts = fClientManager.createNewTimesheet("C"c, sStaffSelected, cboWeekNos.ComboBox.SelectedIndex, Nothing, Nothing)
                            Else
                                ts = fClientManager.createNewTimesheet("C"c, sStaffSelected, 0, calStartDate.Value, calEndDate.Value)
                            End If

                            Call updateCurrentGridRow(ts, grdColType)

                        End If
                    End If

                    If .CurrentColumn.Key = sJobCode Then
                        getTimesheetJobCodes()
                    End If

                    If .CurrentColumn.Key = sColDescription Then
                        setTimesheetDescriptions(grdTimesheets.GetValue(sStaffcol))
                    End If
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Each call flips the ellipsis button on the client id column only. GetClientID opens the
    ''' client picker on existing rows only while it is shown.
    ''' </summary>
    Private Sub ShowEllipsesButton(ByVal grdCol As Janus.Windows.GridEX.GridEXColumn)

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Check to see if the current column is the clientid filed. If it is then show 
        'or hide the ... button. Otherwise exit the sub.
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If grdCol.Key <> sColClientID Then Exit Sub
        If grdCol.ButtonStyle = ButtonStyle.NoButton Then
            grdCol.ButtonStyle = ButtonStyle.EllipsisButton
        Else
            grdCol.ButtonStyle = ButtonStyle.NoButton
        End If

    End Sub
    ''' <summary>
    ''' The database delete uses fTimesheet, captured in DeletingRecords. It runs only for saved
    ''' rows with Refno above zero. Tab changes are allowed again after the refresh.
    ''' processTimesheets runs only for a specific staff member; with "All" the handler returns
    ''' early.
    ''' </summary>
    Private Sub grdTimesheets_RecordsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.RecordsDeleted

        If fTimesheet.Refno > 0 Then
            Dim numRowsUpdated As String = fClientManager.deleteTimesheet(fTimesheet).ToString & " rows deleted." & vbCrLf
        End If

        btn_Refresh_Click(sender, e)
        bContinueTabChange = True

        Dim sUserCode As String

        If cboStaff.ComboBox.SelectedValue = "All" Then
            sUserCode = ClientManager_BLL.ClsUser.sUserCode
            Return
        Else
            sUserCode = cboStaff.ComboBox.SelectedValue
        End If

        processTimesheets(sUserCode)

    End Sub
    ''' <summary>
    ''' The row is captured before the grid removes it, and tab changes stay blocked until
    ''' RecordsDeleted sets bContinueTabChange back to True.
    ''' </summary>
    Private Sub grdTimesheets_DeletingRecords(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdTimesheets.DeletingRecords

        If grdTimesheets.CurrentRow IsNot Nothing Then
            bContinueTabChange = False
            fTimesheet = getCurrentGridRow()
        End If

    End Sub
    ''' <summary>
    ''' In summary and time manager views, clicking the "weekno" header sorts by the "week" column.
    ''' If any sort key exists, the first one's order is flipped, whichever column it belongs to.
    ''' Otherwise an ascending key on "week" is added.
    ''' </summary>
    Private Sub grdTimesheets_ColumnHeaderClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdTimesheets.ColumnHeaderClick

        Dim sg1 As GridEXSortKey

        If fView = ViewType.TimeManager Or fView = ViewType.Summary Then
            If e.Column.Key = "weekno" Then
                Dim grdCol As GridEXColumn

                grdCol = grdTimesheets.RootTable.Columns("week")

                If grdTimesheets.RootTable.SortKeys.Count > 0 Then

                    With grdTimesheets.RootTable.SortKeys.Item(0)
                        If .SortOrder = Janus.Windows.GridEX.SortOrder.Ascending Then
                            .SortOrder = Janus.Windows.GridEX.SortOrder.Descending
                        Else
                            .SortOrder = Janus.Windows.GridEX.SortOrder.Ascending
                        End If
                    End With

                Else

                    sg1 = New GridEXSortKey(grdCol, Janus.Windows.GridEX.SortOrder.Ascending)
                    grdTimesheets.RootTable.SortKeys.Add(sg1)

                End If

            End If
        End If

    End Sub
    Private Sub cboStaff_ComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStaff.SelectedValueChanged

        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then
            UpdateStaffGrid()
        Else
            pnlSummary.Hide()
            GetSummaryTimesheets()
        End If

        UpdateView()

    End Sub
    ''' <summary>
    ''' View changes are ignored while the form is loading. Focus returns to the combo in every
    ''' case.
    ''' </summary>
    Private Sub cboView_ComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboView.SelectedValueChanged

        If fFormLoading = False Then
            UpdateViewGrid()
        End If

        cboView.ComboBox.Focus()


    End Sub
    ''' <summary>
    ''' Pending edits are committed when focus leaves the grid, but only when it is bound to data.
    ''' </summary>
    Private Sub grdTimesheets_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.Leave

        If grdTimesheets.DataSource Is Nothing Then Return
        grdTimesheets.UpdateData()

    End Sub
    ''' <summary>
    ''' Only layouts "layout1" and "layout2" get this list. The order C, N, D puts "C" at item 0,
    ''' the value UpdateTimesheetRow writes when defaulting a new row's type.
    ''' </summary>
    Private Sub LoadTypeValueList()

        If grdTimesheets.CurrentLayout Is Nothing Then Exit Sub

        If grdTimesheets.CurrentLayout.Key <> "layout1" And grdTimesheets.CurrentLayout.Key <> "layout2" Then Exit Sub

        Dim vl = grdTimesheets.RootTable.Columns(sType).ValueList
        Dim mylist As New List(Of Char)
        mylist.Add("C"c)
        mylist.Add("N"c)
        mylist.Add("D"c)
        vl.PopulateValueList(mylist, sType)

    End Sub

#End Region

End Class
