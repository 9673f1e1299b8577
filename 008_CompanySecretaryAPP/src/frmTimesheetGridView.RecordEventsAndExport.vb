' Handles record edits, exports and printing for the timesheet grid form. For the editable Weekly
' and Custom views, AddingRecord validates a new row and leaves its verdict in bValidNewTimesheet,
' and RecordAdded then reads that flag to decide whether to save. RecordUpdated relies on
' bValidExistingTimesheet being set before it runs. All three handlers work with
' bContinueTabChange: AddingRecord clears it, and the handlers set it again once the row is
' resolved. Export, print and refresh actions read the shared view state (fView, the date pickers,
' the staff combo) to choose what to export, print or reload, and grid layouts are saved per user.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.Ribbon
Imports System.IO
Imports System.Linq
Imports System.ComponentModel
Imports System.Text

Imports ClientManager_BLL
Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form


#Region "Timesheet Grid Events"

    ''' <summary>
    ''' Commits an edited row, then reloads the active view and moves back to the edited record. If
    ''' the row was not marked valid, Refetch throws away the edits instead of saving them.
    ''' </summary>
    Private Sub grdTimesheets_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.RecordUpdated 'Changed

        ' Stays 0 when the row was invalid, so the Find below then looks for refno 0.
        Dim iRefNo As Long

        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then

            If bValidExistingTimesheet Then

                Dim aTimesheet As Timesheet = getCurrentGridRow()
                iRefNo = aTimesheet.Refno

                Try

                    ' Only type "C" rows carry job-based rates. Both IDs are worked out again from
                    ' the row's job, user and date, so a changed job or date picks up the matching
                    ' grade and rate before saving.
                    If aTimesheet.Type = "C" Then

                        If aTimesheet.JobCode <> "" AndAlso aTimesheet.HasJob AndAlso aTimesheet.HasStaff Then
                            aTimesheet.JobRateGradeID = aTimesheet.User.getGradeRateID(aTimesheet.Job)
                            aTimesheet.RateID = aTimesheet.User.getRateID(aTimesheet.Job, aTimesheet.DateSheet)
                        End If

                    End If

                    fClientManager.modifyTimesheet(aTimesheet)

                Catch ex As Exception

                    MessageBox.Show("There was an error updating the timesheet. ", "Timesheet Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try

            Else

                grdTimesheets.Refetch()

            End If

            ' Reloading rebuilds the grid rows, so the cursor is lost. The Find on refno after it
            ' puts the user back on the record they just edited.
            If fView = ViewType.Weekly Then
                GetWeeklyTimesheets()
            Else
                GetCustomTimesheets()
            End If

            Dim col As Janus.Windows.GridEX.GridEXColumn = grdTimesheets.RootTable.Columns("refno")
            Dim condition As GridEXFilterCondition = New GridEXFilterCondition(col, ConditionOperator.Equal, iRefNo)
            grdTimesheets.Find(condition, -1, 1)

            Dim sUserID As String

            ' processTimesheets runs only when one staff member is selected; with "All" it is
            ' skipped.
            If cboStaff.ComboBox.SelectedValue = "All" Then
                sUserID = ClsUser.sUserCode
            Else
                sUserID = cboStaff.ComboBox.SelectedValue
                processTimesheets(sUserID)
            End If

            ' Lets tab changes happen again after AddingRecord blocked them while the row was
            ' being checked.
            bContinueTabChange = True

        End If

    End Sub

    ''' <summary>
    ''' Saves a new row only if AddingRecord marked it valid. Whether or not it saved, the grid is
    ''' then reloaded for the date range, so a row that was not saved disappears.
    ''' </summary>
    Private Sub grdTimesheets_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.RecordAdded 'Changed

        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then

            If bValidNewTimesheet Then

                Dim aNewTimesheet As Timesheet = getCurrentGridRow()

                Try

                    ' Job and User are looked up from the cached lists by job code and staff code.
                    ' A failed List.Find gives Nothing, and the HasJob/HasStaff check then skips
                    ' the rate lookup.
                    If aNewTimesheet.Type = "C" AndAlso Not String.IsNullOrEmpty(aNewTimesheet.JobCode) Then
                        aNewTimesheet.Job = lstServiceItems.Find(Function(x) x.ServiceName = aNewTimesheet.JobCode)
                        aNewTimesheet.User = fLstUsers.Find(Function(x) x.Code = aNewTimesheet.StaffCode)
                        If aNewTimesheet.HasJob AndAlso aNewTimesheet.HasStaff Then
                            aNewTimesheet.JobRateGradeID = aNewTimesheet.User.getGradeRateID(aNewTimesheet.Job)
                            aNewTimesheet.RateID = aNewTimesheet.User.getRateID(aNewTimesheet.Job, aNewTimesheet.DateSheet)
                        End If

                    End If

                    ' Stores the reference number returned by the store on the timesheet object.
                    Dim lRefNo As Long = fClientManager.AddTimesheet(aNewTimesheet)

                    aNewTimesheet.Refno = lRefNo

                Catch ex As Exception

                    MessageBox.Show("Error adding new timesheet.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End Try

            End If

            ' Passes only the date part of each picker, so the range covers whole days.
            getTimesheets(calStartDate.Value.Date, calEndDate.Value.Date)
            grdTimesheets.MoveFirst()

            Dim sUserID As String

            If cboStaff.ComboBox.SelectedValue = "All" Then
                sUserID = ClsUser.sUserCode
            Else
                sUserID = cboStaff.ComboBox.SelectedValue
                processTimesheets(sUserID)

            End If

            bContinueTabChange = True

        End If

    End Sub

    ''' <summary>
    ''' Runs before a new row is committed. It sets bValidNewTimesheet and cancels the add when the
    ''' user should go back and fix the row. DialogResult values used below: 2 is Cancel, 6 is Yes,
    ''' 7 is No.
    ''' </summary>
    Private Sub grdTimesheets_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdTimesheets.AddingRecord 'Changed
        'Allows the new row to be added even though the focus is checked

        Dim iDialog As Integer

        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then

            ' A pending delete turns this event into a one-off cancel, and the flag is cleared at
            ' the end.
            If bDeleteRecord = False Then

                bContinueTabChange = False

                Dim oCurrentRow As Timesheet = getCurrentGridRow()

                Dim eValidate As ValidationMessage = ValidateTimesheet(oCurrentRow)

                ' Any non-zero ValidationMessage counts as a failure; zero moves on to the
                ' date-range check further down.
                If eValidate > 0 Then

                    bValidNewTimesheet = False

                    Select Case eValidate

                        Case Is = ValidationMessage.MissingClientDetails

                            iDialog = MessageBox.Show("The client details are missing, if you continue any changes will be lost.", "Timesheet Entry Invalid", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

                        Case Is = ValidationMessage.MissingDisbursement

                            iDialog = MessageBox.Show("The current timesheet entry does not have a disbursement type, the timesheet cannot be saved.", "Timesheet Entry Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Case Is = ValidationMessage.MissingJobCode

                            iDialog = MessageBox.Show("The job code is missing, if you continue any changes will be lost.", "Timesheet Entry Invalid", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

                        Case Is = ValidationMessage.MissingNonChargeable

                            iDialog = MessageBox.Show("The current timesheet entry does not have a non-chargeable type, the timesheet cannot be saved.", "Timesheet Entry Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Case Is = ValidationMessage.MissingType

                            iDialog = MessageBox.Show("The type is missing, if you continue any changes will be lost.", "Timesheet Entry Invalid", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

                        Case Is = ValidationMessage.DateRange

                            iDialog = MessageBox.Show("The date of this timesheet entry is not in the selected range.", "Timesheet Entry Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Case Is = ValidationMessage.MissingUnits

                            iDialog = MessageBox.Show("The units for this timesheet entry have not been entered or calculated, is this correct? Click 'Yes' to continue or 'No' to return to the row.", "Timesheet Entry Unexpected Result", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

                        Case Is = ValidationMessage.MissingAmount

                            iDialog = MessageBox.Show("The amount for this timesheet entry has not been entered or calculated, is this correct? Click 'Yes' to continue or 'No' to return to the row.", "Timesheet Entry Unexpected Result", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

                        Case Is = ValidationMessage.InvalidTotalTime

                            ' Shows no message and behaves as if Cancel was pressed, so an invalid
                            ' total time always keeps the row open.
                            iDialog = 2 'Cancel

                    End Select


                    ' The first Select only asks the user. This second one acts on the result for
                    ' each kind of failure.
                    Select Case eValidate


                        Case Is = ValidationMessage.DateRange

                            'Don't show the error message if add the row is cancelled

                            If oCurrentRow.DateSheet = Nothing Then
                                ' No date was entered (the Date default), so the grid is reloaded
                                ' instead of flagging the row.
                                Me.grdTimesheets.Refetch()
                                bContinueTabChange = True
                            Else
                                grdTimesheets.SetValue("passed", False)
                            End If

                            ' The add is cancelled and the date cell is reset to the first date of
                            ' the selected week. For example, if the combo shows "WEEK 5",
                            ' sdatesheet becomes that week's start date.
                            e.Cancel = True

                            Dim sWeekNo As List(Of Date) = Me.fDicWeeksAndDates.Item(Me.cboWeekNos.ComboBox.SelectedItem.Text)
                            Dim dateSheet As Date = sWeekNo(0)

                            Me.grdTimesheets.SetValue(sdatesheet, dateSheet)

                        Case Is = ValidationMessage.MissingDisbursement, ValidationMessage.MissingNonChargeable

                            ' These failures come with an OK-only message, so the whole edit is
                            ' dropped.
                            grdTimesheets.CancelCurrentEdit()
                            bContinueTabChange = True

                        Case ValidationMessage.MissingAmount, ValidationMessage.MissingUnits

                            ' No (7) sends the user back to the row. Yes keeps the zero units or
                            ' amount and marks the row valid.
                            If iDialog = 7 Then
                                e.Cancel = True
                            Else 'The entry is valid
                                bValidNewTimesheet = True
                            End If

                        ' Covers missing client details, job code or type, plus invalid total
                        ' time. Cancel keeps the row open for correction. OK lets the add go on,
                        ' but the row stays invalid, so RecordAdded does not save it and the
                        ' reload removes it.
                        Case Else

                            If iDialog = 2 Then
                                e.Cancel = True
                            Else
                                bValidNewTimesheet = False
                            End If

                    End Select

                ElseIf oCurrentRow.DateSheet >= calStartDate.Value.Date AndAlso oCurrentRow.DateSheet <= calEndDate.Value.Date Then

                    bValidNewTimesheet = True

                Else

                    ' A valid row dated outside the picker range still needs a decision. Yes saves
                    ' it even though it will not show in this range, No lets the add finish
                    ' without saving, and Cancel returns to the row.
                    iDialog = MessageBox.Show("The date of this timesheet entry is not in the selected range. " &
                                      "If you click Yes to continue saving, the entry will be saved, but it will not appear in this date range. Do you want to continue?", "Timesheet Validation", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

                    If iDialog = 6 Then
                        bValidNewTimesheet = True
                    ElseIf iDialog = 7 Then
                        bValidNewTimesheet = False
                    ElseIf iDialog = 2 Then 'Cancel
                        e.Cancel = True
                    End If

                End If

            Else

                e.Cancel = True
                bDeleteRecord = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns a typed time into "HH:MM" by removing the last colon, padding to four digits and
    ''' putting the colon back at index 2. Example for a start/end column: "9:30" becomes "930",
    ''' then "0930", then "09:30". Empty input gives "00:00".
    ''' </summary>
    Private Function ResetTimeString(ByVal sIn As String, ByVal sTimeCol As String) As String

        Dim o As New StringBuilder
        Dim new_string As String

        If sIn.Length = 0 Then
            new_string = "00:00"
        Else
            new_string = sIn
        End If

        Dim nID As Integer = new_string.LastIndexOf(":")

        If nID > 0 Then
            new_string = new_string.Remove(nID, 1)
        End If

        If sTimeCol = scolstarttime OrElse sTimeCol = scolendtime Then

            ' A colon at index 1 means a one-digit hour, so a leading zero is added to keep hours
            ' in the first two digits.
            If nID = 1 Then new_string = "0" & new_string

            For j As Integer = 0 To 3 'four digits

                If j <= new_string.Length - 1 Then

                    o.Append(new_string(j))

                Else

                    o.Append("0")

                End If

            Next

            o.Insert(2 , ":") 'Insert the colon in the correct indexed position

        Else

            ' For other columns, a single digit goes into the second position. Example: "5"
            ' becomes "0500", then "05:00".
            If new_string.Length = 1 Then 'Append the digit away from the colon

                o.Append("0000")
                o.Replace("0", new_string(0), 1, 1)

            Else

                ' Longer inputs in other columns get no leading zero and are padded on the right.
                ' Example: "12:3" becomes "123", then "1230", then "12:30".
                For j As Integer = 0 To 3 'four digits

                    If j < new_string.Length Then

                        o.Append(new_string(j))

                    Else

                        o.Append("0")

                    End If

                Next

            End If

            o.Insert(2 , ":") 'Insert the colon in the correct indexed position

        End If

        Dim s As String = o.ToString()
        o.Clear()

        Return s

    End Function

    ''' <summary>
    ''' Builds "HH:MM" by splitting at the first colon. The hour is padded on the left and the
    ''' minutes on the right. Example: "9:5" gives hours "09" and minutes "50", so "09:50". If the
    ''' colon is missing or after index 2, no case matches, both parts stay empty and the result is
    ''' ":".
    ''' </summary>
    Private Function ResetTimestring2(ByVal sIn As String, ByVal sTimecol As String) As String

        'For a time column and a time string, parse the minutes and add a 0 as necessary

        Dim sHours As String = ""
        Dim sMins As String = ""
        Dim sBuf As New StringBuilder

        If sIn.Length = 0 Then

            sHours = "00"
            sMins = "00"

        Else

            Dim ncolon As Integer = sIn.IndexOf(":")

            Select Case ncolon

                Case 0

                    sHours = "00"

                    If sIn.Length >= ncolon + 2 Then
                        ' Mid is 1-based, so ncolon + 2 is the first character after the colon. A
                        ' length past the end just returns the rest of the string.
                        sMins = Mid(sIn, ncolon + 2, sIn.Length - 1)
                    End If


                    While sMins.Length < 2
                        sMins = sMins & "0"
                    End While


                Case 1

                    sHours = Mid(sIn, 1, ncolon)
                    sHours = "0" & sHours

                    If sIn.Length >= ncolon + 2 Then
                        sMins = Mid(sIn, ncolon + 2, sIn.Length - 1)
                    End If

                    While sMins.Length < 2
                        sMins = sMins & "0"
                    End While

                Case 2

                    sHours = Mid(sIn, 1, ncolon)

                    If sIn.Length >= ncolon + 2 Then
                        sMins = Mid(sIn, ncolon + 2, sIn.Length - 1)
                    End If

                    While sMins.Length < 2
                        sMins = sMins & "0"
                    End While

            End Select

        End If

        sBuf.Append(sHours & ":" & sMins)

        Return sBuf.ToString

    End Function

    ''' <summary>
    ''' Exports every grid row to an .xls file chosen by the user. The StreamWriter is only used for
    ''' its underlying stream, which the GridEX exporter writes to directly.
    ''' </summary>
    Private Sub btn_Export_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles btn_Export.Click

        Dim sFile As String = String.Empty
        frmSaveTimesheets.Filter = "Excel xls|*.xls"
        If frmSaveTimesheets.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        sFile = frmSaveTimesheets.FileName

        If Not String.IsNullOrEmpty(sFile) Then

            Dim file As StreamWriter = New StreamWriter(sFile)

            Try
            With GridEXExporter1

                .GridEX = grdTimesheets
                .SheetName = "Tasks - " & ClsUser.sUserName

                .ExportMode = ExportMode.AllRows

                ' Child tables are included only for the Summary view with all staff, where the
                ' grid is hierarchical.
                If fView = ViewType.Summary AndAlso cboStaff.ComboBox.SelectedValue = "All" Then
                    .IncludeChildTables = True
                Else
                    .IncludeChildTables = False
                End If

                .IncludeExcelProcessingInstruction = True

                .Export(file.BaseStream)
            End With
            Finally
                ' Closes the file even if Export throws. In that case the exception goes on past
                ' this point and the completion message is not shown.
                file.Close()
            End Try

            MsgBox("Export to " & sFile & " complete.", MsgBoxStyle.Information, "Task To Excel Export")

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the week-to-dates lookup for the chosen year, widens the date pickers to cover that
    ''' whole year, and reloads whichever view is active.
    ''' </summary>
    Private Sub cboYears_ComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYears.SelectedValueChanged

        fClientManager.setTimesheetWeeksAndDatesIII(cboYears.ComboBox.SelectedValue)
        fDicWeeksAndDates = fClientManager.TimesheetWeeksAndDates

        ' If the timesheet table is not there in the latest db file, then the dictionary will be nothing.
        ' If this happens, just leave the current dates in place.

        If Not fClientManager.TimesheetWeeksAndDates Is Nothing Then

            ' Each dictionary entry holds a start date at index 0 and an end date at index 1. The
            ' range runs from the start of "WEEK 1" to the end of "WEEK 53".
            Dim dt As Date = fClientManager.TimesheetWeeksAndDates("WEEK 1")(0)
            Dim dtEnd As Date = fClientManager.TimesheetWeeksAndDates("WEEK 53")(1)
            calStartDate.Value = dt
            calEndDate.Value = dtEnd

        End If

        Select Case fView

            Case ViewType.Summary

                fView = ViewType.Summary
                Me.pnlSummary.Hide()

                GetSummaryTimesheets()

            Case ViewType.TimeManager

                fView = ViewType.TimeManager

                ' Users without timesheet-manager rights only get a message, and the grid is not
                ' reloaded.
                If bTimesheetManager Then

                    fView = ViewType.TimeManager
                    cboStaff.ComboBox.SelectedValue = "All"
                    pnlSummary.Hide()

                    GetSummaryTimesheets()

                Else

                    MessageBox.Show("The user does not have access to the Time Manager View. See your administartor for help.", "Timesheets", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Case ViewType.Weekly

                fView = ViewType.Weekly
                pnlSummary.Show()
                GetWeeklyTimesheets()

            Case ViewType.Custom

                fView = ViewType.Custom
                pnlSummary.Show()
                GetCustomTimesheets()

        End Select


    End Sub

    ''' <summary>
    ''' Applies only to the editable views. It picks Weekly or Custom from the view combo text and
    ''' reloads using the picker values as they are, time part included.
    ''' </summary>
    Private Sub getTimesheets()
        'Retrieves the timesheets for the selected date range and displays them in the grid

        'This procedure fills the grid AFTER the layout is loaded so the data bindings are retained

        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then

            ' fLoad stays True only while the reload runs.
            fLoad = True

            If cboView.ComboBox.SelectedValue = "Weekly View" Then

                fView = ViewType.Weekly

            Else

                fView = ViewType.Custom

            End If

            getTimesheets(calStartDate.Value, calEndDate.Value)

            fLoad = False

        End If

    End Sub

#End Region


    ''' <summary>
    ''' Copies the summary columns of the grid's current row into a report object. The grid must be
    ''' positioned on a summary row whose layout has these columns.
    ''' </summary>
    Private Function GetTimesheetSummaryReportFromGrid() As ClientManager_BLL.TimesheetSummaryReport

        Dim oReportTS As New ClientManager_BLL.TimesheetSummaryReport

        With grdTimesheets

            oReportTS.StartDate = .GetValue("startdate")
            oReportTS.EndDate = .GetValue("enddate")
            oReportTS.WeekNo = .GetValue("weekno")
            oReportTS.ChargeableTime = .GetValue("chargeabletime")
            oReportTS.NonChargeableTime = .GetValue("nonchargeabletime")
            oReportTS.StaffName = .GetValue("staffname")
            oReportTS.TotalTime = .GetValue(stotaltime)
            oReportTS.UserTime = .GetValue("usertime")
            oReportTS.UserRemaining = .GetValue("userremaining")
            oReportTS.Week = .GetValue("week")

        End With

        Return oReportTS

    End Function

    ''' <summary>
    ''' Fills the description column's autocomplete list with the staff member's saved descriptions.
    ''' Total rows are skipped because they are not editable entries.
    ''' </summary>
    Private Sub setTimesheetDescriptions(ByVal sStaffCode As String)

        If Not grdTimesheets.CurrentRow.RowType = RowType.TotalRow Then

            fLstDescriptions = fClientManager.GetTimesheetDescriptions(sStaffCode)

            ' An empty list gets a single "Description" placeholder so the value list always has
            ' an item.
            If fLstDescriptions.Count = 0 Then

                Dim oTSDesc As New ClientManager_BLL.clsTimesheetUserDescription
                oTSDesc.Description = "Description"
                oTSDesc.UserCode = cboStaff.ComboBox.SelectedValue
                fLstDescriptions.Add(oTSDesc)

            End If

            grdTimesheets.RootTable.Columns(sColDescription).ValueList.PopulateValueList(fLstDescriptions, sColDescription, sColDescription)
            grdTimesheets.RootTable.Columns(sColDescription).EditType = EditType.AutoComplete
            ' With LimitToList off, users can type a description that is not in the list.
            grdTimesheets.RootTable.Columns(sColDescription).LimitToList = False

        End If

    End Sub

    Private Sub grdTimesheets_ColumnMoved(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles grdTimesheets.ColumnMoved
        ' Marks the layout as changed; SaveGridLayout clears the flag after writing.
        bGridLayoutChanged = True
    End Sub

    Private Sub grdTimesheets_SizingColumn(ByVal sender As Object, ByVal e As SizingColumnEventArgs) Handles grdTimesheets.SizingColumn
        bGridLayoutChanged = True
    End Sub

    ''' <summary>
    ''' Writes the grid layout to a per-user .gxl file in the data folder, overwriting any earlier
    ''' file. Nothing is written if the folder does not exist.
    ''' </summary>
    Public Sub SaveGridLayout()
        ' Save Gridex Layout

        Dim sLayoutName As String = "timesheetlayout1_" & ClientManager_BLL.ClsUser.sUserCode & ".gxl"

        If ClientManager_BLL.Utility.CheckPathExists(sReadDataPath) Then

            ' Value lists are emptied first, so the layout file stores no list items. This also
            ' empties the live grid's lists, so they must be filled again before the next edit.
            For Each oCol As Janus.Windows.GridEX.GridEXColumn In grdTimesheets.RootTable.Columns
                If oCol.HasValueList Then oCol.ValueList.Clear()
            Next

            Dim sFile As String = ClientManager_BLL.Utility.SetFilePath(sReadDataPath, sLayoutName)
            Dim fs As FileStream = New FileStream(sFile, FileMode.Create)
            Try
                grdTimesheets.SaveLayoutFile(fs)
            Finally
                fs.Close()
            End Try

            bGridLayoutChanged = False

        End If

    End Sub

    ''' <summary>
    ''' Prints the weekly timesheet report for the picker date range and one staff member. The staff
    ''' code comes from the grid value read below when there is one, and otherwise from the staff
    ''' combo.
    ''' </summary>
    Private Sub btn_PrintWeekly_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles btn_PrintWeekly.Click

        'Prints the currently filtered data in the grid

        Dim oRPTDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim oTblInfo As New TableLogOnInfo
        Dim oConInfo As New ConnectionInfo

        oRPTDoc = GetReportDocument("weeklytimesheet_practicemanager.rpt")

        oConInfo.DatabaseName = "ClientDB09A.mdb"
        oConInfo.Password = clsClientM.PMPassword
        oConInfo.ServerName = "Lanviria Client"
        oConInfo.AllowCustomConnection = True

        oTblInfo.ConnectionInfo = oConInfo

        ' The same logon info is applied to every table in the report so they all connect with the
        ' configured password.
        For Each rpttbl As CrystalDecisions.CrystalReports.Engine.Table In oRPTDoc.Database.Tables

            rpttbl.ApplyLogOnInfo(oTblInfo)

        Next

        SetReportParameters(oRPTDoc)

        ' GetValue below reads from the row this position selects, not from the record that was
        ' focused before.
        grdTimesheets.Row = -2

        Dim sStaffcode As String = ""

        If grdTimesheets.FilterRow.Cells(sStaffcol).Text Is Nothing = False Then

            sStaffcode = grdTimesheets.GetValue(sStaffcol)

        End If

        If sStaffcode = "" Then
            ' Single quotes are doubled so the staff code stays a valid Crystal string literal.
            ' The date limits come from the dtStart/dtEnd parameters set above.
            sFormula = "{TimeSheetBuildup.new_datesheet} >= {?dtStart} and {TimeSheetBuildup.new_datesheet} <= {?dtEnd} and {TimeSheetBuildup.Staff} = '" & Replace(CStr(cboStaff.ComboBox.SelectedValue), "'", "''") & "' "
        Else
            sFormula = "{TimeSheetBuildup.new_datesheet} >= {?dtStart} and {TimeSheetBuildup.new_datesheet} <= {?dtEnd} and {TimeSheetBuildup.Staff} = '" & Replace(sStaffcode, "'", "''") & "' "
        End If

        Dim MForm As FrmViewer = New FrmViewer()
        Dim strFile As String = fClientManager.ReportsPath

        Try

            oRPTDoc.RecordSelectionFormula = sFormula
            MForm.crviewer.ReportSource = oRPTDoc
            Cursor.Current = Cursors.Default
            MForm.ShowDialog()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Report Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The viewer and report are released whether or not showing the report failed.
            MForm.Dispose()
            oRPTDoc.Close()
            oRPTDoc.Dispose()
        End Try

    End Sub

    Private Function GetReportDocument(ByVal sReport As Object) As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim doc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim reppath As String

        ' The file name is added straight onto the reports path with no separator inserted, so
        ' that path must already end with one. A load failure is passed on to the caller.
        reppath = GetRegStringReportsPath() & sReport

        Try
            doc.Load(reppath)
        Catch ex As Exception
            Throw ex
        End Try

        Return doc

    End Function

    ''' <summary>
    ''' Sets five report parameters: the start and end dates (date part only), the selected week,
    ''' the maximum time label and the time remaining label. Each value is added to the field's
    ''' current values and applied, and also set through SetParameterValue.
    ''' </summary>
    Private Sub SetReportParameters(ByRef rptDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument)

        Dim param As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions
        Dim paramField As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        Dim paramFields As CrystalDecisions.Shared.ParameterValues
        Dim discreteParam As CrystalDecisions.Shared.ParameterDiscreteValue

        param = rptDoc.DataDefinition.ParameterFields
        paramField = param.Item("dtStart")
        paramFields = paramField.CurrentValues
        discreteParam = New CrystalDecisions.Shared.ParameterDiscreteValue
        discreteParam.Value = calStartDate.Value.Date
        paramFields.Add(discreteParam)
        paramField.ApplyCurrentValues(paramFields)
        rptDoc.SetParameterValue("dtStart", discreteParam)

        paramField = param.Item("dtEnd")
        paramFields = paramField.CurrentValues
        discreteParam = New CrystalDecisions.Shared.ParameterDiscreteValue
        discreteParam.Value = calEndDate.Value.Date
        paramFields.Add(discreteParam)
        paramField.ApplyCurrentValues(paramFields)
        rptDoc.SetParameterValue("dtEnd", discreteParam)

        paramField = param.Item("sWeek")
        paramFields = paramField.CurrentValues
        discreteParam = New CrystalDecisions.Shared.ParameterDiscreteValue
        discreteParam.Value = cboWeekNos.ComboBox.SelectedValue
        paramFields.Add(discreteParam)
        paramField.ApplyCurrentValues(paramFields)
        rptDoc.SetParameterValue("sWeek", discreteParam)

        paramField = param.Item("sAccHrs")
        paramFields = paramField.CurrentValues
        discreteParam = New CrystalDecisions.Shared.ParameterDiscreteValue
        discreteParam.Value = lblMaxTime.Text
        paramFields.Add(discreteParam)
        paramField.ApplyCurrentValues(paramFields)
        rptDoc.SetParameterValue("sAccHrs", discreteParam)

        paramField = param.Item("sTimeRemaining")
        paramFields = paramField.CurrentValues
        discreteParam = New CrystalDecisions.Shared.ParameterDiscreteValue
        discreteParam.Value = lblTimeRemaining.Text
        paramFields.Add(discreteParam)
        paramField.ApplyCurrentValues(paramFields)
        rptDoc.SetParameterValue("sTimeRemaining", discreteParam)

    End Sub

    ''' <summary>
    ''' Syncs timesheets through UpdateCMTimesheets and then reloads the active view. Summary and
    ''' TimeManager share one loader.
    ''' </summary>
    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        fClientManager.UpdateCMTimesheets()

        Select Case fView

            Case ViewType.Weekly

                GetWeeklyTimesheets()

            Case ViewType.Summary, ViewType.TimeManager

                GetSummaryTimesheets()

            Case ViewType.Custom

                GetCustomTimesheets()

        End Select

    End Sub

    ''' <summary>
    ''' Clears the data source before switching layouts, so the grid is empty until the next load
    ''' binds data again. Weekly and Custom use layout1 or layout2 depending on TimesheetLayout, and
    ''' only these two get the type value list.
    ''' </summary>
    Public Sub SetLayout()

        grdTimesheets.DataSource = Nothing

        If fView = ViewType.Summary Then

            grdTimesheets.CurrentLayout = grdTimesheets.Layouts("layoutsummary")

        ElseIf fView = ViewType.TimeManager Then

            grdTimesheets.CurrentLayout = grdTimesheets.Layouts("layouttimemanager")

        ElseIf fView = ViewType.Weekly OrElse fView = ViewType.Custom Then

            If fClientManager.TimesheetLayout = 1 Then

                grdTimesheets.CurrentLayout = grdTimesheets.Layouts("layout1")

            Else

                grdTimesheets.CurrentLayout = grdTimesheets.Layouts("layout2")


            End If

            LoadTypeValueList()

        End If

    End Sub

    Private Sub btn_RefreshGrid_Click(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles btn_RefreshGrid.Click

        ' UpdateData commits the pending edit. The sync and reload happen only when it succeeds
        ' and ValidTimesheets is True.
        If grdTimesheets.UpdateData Then 'Succeeds as long as there is no error
            If ValidTimesheets Then
                fClientManager.UpdateCMTimesheets()
                Select Case fView

                    Case ViewType.Weekly

                        GetWeeklyTimesheets()
                        ' Only the Weekly view also refreshes the staff grid.
                        UpdateStaffGrid()

                    Case ViewType.Summary, ViewType.TimeManager

                        GetSummaryTimesheets()

                    Case ViewType.Custom

                        GetCustomTimesheets()

                End Select
                ValidTimesheets = True
            End If

        Else

            ' The Short result is compared with MsgBoxResult.Yes, which has the same value as
            ' DialogResult.Yes. Answering Yes drops the failed edit.
            If CType(MessageBox.Show("An error occurred trying to update the grid, and you may have to lose some changes you have made. Do you want to continue?", "Grid Update Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question), Short) = MsgBoxResult.Yes Then
                grdTimesheets.CancelCurrentEdit()
                grdTimesheets.Refresh()
            End If

        End If
        ' This final refresh and commit run on every path, including after a dropped edit.
        grdTimesheets.Refresh()
        grdTimesheets.UpdateData()

    End Sub

End Class
