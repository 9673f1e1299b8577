' Handles the timesheet grid's key, cell, record and filter events, the ribbon buttons that pass,
' unpass and delete timesheets, loading of saved grid layouts, and the client picker used during
' entry. Most grid handlers act only when fView is Weekly or Custom, so in other views they do
' nothing. Entry moves from KeyDown and CurrentCellChanging, which validate single cells and set
' which cells are enabled, to UpdatingRecord, which validates the whole row. UpdatingRecord leaves
' its verdict in bValidExistingTimesheet and bContinueTabChange for the rest of the class. fType
' caches the Type cell and steers both the F4 editor and displayClientSelectForm, which branches
' on whatever value it holds at the time. LoadLayout and LoadLayout2 both fall back to default
' layout files under sReadDataPath when the user's own file cannot be used.
Imports ClientManager_BLL
Imports ClientManager_BLL.Utility
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Job codes of the client last chosen in displayClientSelectForm. The list is replaced on each
    ''' chargeable selection and becomes the job code column's value list; its first item supplies
    ''' the default job code and fixed cost.
    ''' </summary>
    Private fLstClientJobs As New List(Of clsServiceItem)
    Private fLstClientNos As New List(Of Long)
    ''' <summary>
    ''' Layout number appended to the file names in LoadLayout2. With 3, it reads
    ''' "&lt;user&gt;_timesheetlayout3.gxl" and falls back to "timesheetlayoutdefault3.gxl".
    ''' </summary>
    Private fLayoutNumber As Integer = 3

#Region "Timesheet Grid Field Names"

#End Region

    ''' <summary>
    ''' Reuses fClientManager when it is already set and creates a CMCoordinator only when it is
    ''' Nothing, so the grid's data calls have a coordinator once construction ends.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If fClientManager Is Nothing Then
            fClientManager = New ClientManager_BLL.CMCoordinator
        End If

    End Sub

    ''' <summary>
    ''' Per-key handling for the editable views: F4 opens the cell's ellipsis editor, Enter
    ''' validates and commits the current cell, and other keys on a non-chargeable row block typing
    ''' into the client columns.
    ''' </summary>
    Private Sub grdTimesheets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdTimesheets.KeyDown

        If fView = ViewType.Weekly Or fView = ViewType.Custom Then
            With grdTimesheets
                ' Total rows and a missing current column have no editable cell, so every key is
                ' ignored there.
                If .CurrentRow.RowType = RowType.TotalRow Then Exit Sub
                If .CurrentColumn Is Nothing Then Exit Sub
                'fType is updated when the TYPE cell is newly updated (using CellUpdated).
                'If the TYPE cell is already set to N and you press F4 an error occurs in the Value List.
                If (.CurrentRow.RowType = RowType.Record And e.KeyCode = Keys.F4) Then
                    If .GetValue(stype) <> "N"c Then ShowEllipsesButton(grdTimesheets.CurrentColumn)
                End If

                If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
                    ' fType is refreshed from the cell on every Enter, so ValidateType and the
                    ' helpers below run with the value now in the Type cell rather than the one
                    ' last cached by CellUpdated.
                    fType = .GetValue(sType)
                    If .CurrentColumn.Key <> stype Then
                        'Date validation call - validate StartDate, EndTime, TotalTime
                        If Not ValidateType() Then
                            ' Suppressing the key stops the grid from acting on this Enter, so the
                            ' user stays in the cell that failed.
                            e.SuppressKeyPress = True
                        Else
                            Select Case .CurrentColumn.Key
                                Case scolendtime, stotaltime, scolstarttime
                                    If Not ValidateTimes() Then
                                        e.SuppressKeyPress = True
                                    End If

                                Case sdatesheet
                                    PopulateDateString()

                                Case Else
                            End Select
                        End If
                        ' This second check runs whether or not ValidateType passed, so the client
                        ' ID lookup and job code validation still happen on a row whose Type
                        ' failed.
                        Select Case .CurrentColumn.Key
                            Case sColClientID
                                ' On the client ID column, GetClientID decides whether Enter is
                                ' accepted. Every other column goes through ValidateJobCode, and
                                ' UpdateTimesheetRow is called only when that succeeds.
                                If Not GetClientID() Then e.SuppressKeyPress = True
                            Case Else
                                If ValidateJobCode(grdTimesheets.CurrentColumn, True) Then
                                    UpdateTimesheetRow(grdTimesheets.CurrentColumn)
                                End If
                        End Select
                    Else
                        'note: fView must be Weekly or Custom
                        UpdateTimesheetRow(grdTimesheets.CurrentColumn)
                        'if cell values are blank and another cell value pressed enter then the Timeunit is updated.

                        UpdateTypetoDefault()
                    End If

                ' Reached for any key other than Enter or Return. On an N row the arrow keys still
                ' move through the client columns, but any other key shows the warning and empties
                ' both client cells, so typed text never stays there.
                ElseIf .GetValue(stype) = "N"c Then
                    'if a non-chargeable type do not allow editing of client details.
                    If .CurrentColumn.Key = sColClientID Or .CurrentColumn.Key = scolClientName Then
                        If e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Right And e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
                            MessageBox.Show("Non-chargeable timesheets do not have client details. Press enter to continue or change the Type value.", "Timesheet Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            grdTimesheets.SetValue(sColClientID, "")
                            grdTimesheets.SetValue(scolClientName, "")
                        End If
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Validates the whole row before the grid commits it; cancelling e keeps the row in edit mode.
    ''' Otherwise bValidExistingTimesheet records whether the committed row counts as valid. In this
    ''' handler, bContinueTabChange becomes True only when the edit is discarded.
    ''' </summary>
    Private Sub grdTimesheets_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdTimesheets.UpdatingRecord
        If fView = ViewType.Weekly Or fView = ViewType.Custom Then
            bContinueTabChange = False
            Dim result As ValidationMessage
            Dim resultBox As DialogResult
            Dim tmr As Timesheet

            tmr = getCurrentGridRow()
            result = ValidateTimesheet(tmr)

            ' A result above zero is a failure code, and each code gets its own message. The
            ' buttons decide the outcome: OKCancel and YesNo let the user override, while OK only
            ' acknowledges.
            If result > 0 Then
                Select Case result
                    Case ValidationMessage.MissingClientDetails
                        resultBox = MessageBox.Show("The Client details are required. If you continue the changes will not be saved.", "Timesheet Entry Invalid ", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                    Case ValidationMessage.MissingDisbursement
                        resultBox = MessageBox.Show("The current timesheet entry does not have a disbursement type. The details will not be saved.", "Timesheet Entry Invalid. ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case ValidationMessage.MissingJobCode
                        resultBox = MessageBox.Show("A Job code required for this timesheet entry. If you continue the changes will not be saved.", "Timesheet Entry Invalid", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                    Case ValidationMessage.MissingNonChargeable
                        resultBox = MessageBox.Show("The current timesheet entry does not have a non-chargeable type. The details will not be saved.", "Timesheet Entry Invalid", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case ValidationMessage.MissingType
                        resultBox = MessageBox.Show("Type required. If you continue the changes will be lost.", "Timesheet Entry Invalid", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                    Case ValidationMessage.DateRange
                        resultBox = MessageBox.Show("The date is outside of the selected date values.", "Timesheet Entry Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case ValidationMessage.MissingUnits
                        resultBox = MessageBox.Show("There are no calculated units for this timesheet entry. Is this correct? Click 'Yes' to continue or 'No' to return to the timesheet entry.", "Timeheet Entry Unexpected Result", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    Case ValidationMessage.MissingAmount
                        resultBox = MessageBox.Show("There is no calculated amount for this timesheet entry. Is this correct? Click 'Yes' to continue or 'No' to return to the timesheet entry.", "Timeheet Entry Unexpected Result", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    Case ValidationMessage.InvalidTotalTime
                        ' No dialog is shown for an invalid total time. Treating it as Cancel
                        ' makes the second Select cancel the commit.
                        resultBox = Windows.Forms.DialogResult.Cancel
                End Select

                Select Case result
                    ' These three failures cannot be overridden. The commit is cancelled, the
                    ' current edit is discarded, and bContinueTabChange is raised.
                    Case ValidationMessage.MissingDisbursement, _
                            ValidationMessage.MissingNonChargeable, _
                            ValidationMessage.DateRange
                        e.Cancel = True
                        grdTimesheets.CancelCurrentEdit()
                        bContinueTabChange = True
                    Case ValidationMessage.MissingUnits, ValidationMessage.MissingAmount
                        ' Missing units or a missing amount is only a warning. Yes commits and
                        ' marks the row valid; No keeps the user editing.
                        If resultBox = Windows.Forms.DialogResult.No Then
                            e.Cancel = True
                        Else
                            bValidExistingTimesheet = True
                        End If
                    Case Else
                        ' Covers missing client details, job code and type. Cancel keeps editing,
                        ' while OK lets the commit go ahead with bValidExistingTimesheet False. A
                        ' code not listed above leaves resultBox at its default,
                        ' DialogResult.None, which also lands here as "not Cancel".
                        If resultBox = Windows.Forms.DialogResult.Cancel Then
                            e.Cancel = True
                        Else
                            bValidExistingTimesheet = False
                        End If
                End Select

            Else
                ' A valid new entry (fUpdate False) is checked against the calendar range. For
                ' example, with a range from day 1 to day 7 and an entry on day 9, Yes saves it as
                ' valid, No lets the commit proceed but flags it invalid, and Cancel keeps
                ' editing.
                If Not fUpdate Then 'need to check if adding a new timesheet event that the date is within the date selection.
                    If tmr.DateSheet < CalStartDate.Value.Date OrElse tmr.DateSheet > CalEndDate.Value.Date Then
                        resultBox = MessageBox.Show("The date of this entry is outside the date range.  If you click Yes to continue saving the entry will be saved, but it will not appear in this date range. Do you want to continue?", "Timesheet Validation", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                        If resultBox = Windows.Forms.DialogResult.Yes Then
                            bValidExistingTimesheet = True
                        ElseIf resultBox = Windows.Forms.DialogResult.No Then
                            bValidExistingTimesheet = False
                        ElseIf resultBox = Windows.Forms.DialogResult.Cancel Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    Else
                        bValidExistingTimesheet = True
                    End If
                Else
                    bValidExistingTimesheet = True
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Loads the timesheets between dt1 and dt2 from the coordinator, runs UpdateView and rebinds
    ''' the grid. If the load throws, the message is shown and whatever fLstTimesheets held before
    ''' (possibly Nothing) is bound again.
    ''' </summary>
    Public Sub getTimesheets(ByVal dt1 As Date, ByVal dt2 As Date)
        Try
            fLstTimesheets = CType(fClientManager.getTimesheetObjects(dt1, dt2), List(Of Timesheet))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        UpdateView()
        grdTimesheets.DataSource = fLstTimesheets

    End Sub

    ''' <summary>
    ''' Runs before focus moves to another cell. It validates the time cell being left and sets the
    ''' enabled state of the destination row's cells.
    ''' </summary>
    Private Sub grdTimesheets_CurrentCellChanging(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.CurrentCellChangingEventArgs) Handles grdTimesheets.CurrentCellChanging
        If fView = ViewType.Weekly Or fView = ViewType.Custom Then
            If grdTimesheets.Row >= 0 Then
                'The event needs to be overidden by the Column otherwise the cell update is washed out.
                ' handled in PopulateTimesheetRow
                If e.Row.RowType = RowType.Record Or e.Row.RowType = RowType.NewRecord Then
                    If Not grdTimesheets.CurrentColumn Is Nothing Then
                        ' Leaving a start, end or total time cell with invalid times cancels the
                        ' move, so the user cannot leave an invalid time cell.
                        If grdTimesheets.CurrentColumn.Key = stotaltime OrElse grdTimesheets.CurrentColumn.Key = scolstarttime OrElse grdTimesheets.CurrentColumn.Key = scolendtime Then
                            If Not ValidateTimes() Then e.Cancel = True
                        End If
                    End If

                    If Not e.Column Is Nothing Then
                        sCurrentColumn = e.Column.Key
                        ' Disbursement rows (Type D) take an amount instead of time: total time,
                        ' start, end and units are locked and total amount is opened. Every other
                        ' type gets the reverse. Fixed cost is never editable on record rows.
                        If CChar(e.Row.Cells(sType).Value) = "D"c Then   'dealing with a disbursement
                            e.Row.Cells(stotaltime).Enabled = False
                            e.Row.Cells(scolstarttime).Enabled = False
                            e.Row.Cells(scolendtime).Enabled = False
                            e.Row.Cells("units").Enabled = False
                            e.Row.Cells(scoltotalamount).Enabled = True
                        Else
                            e.Row.Cells(stotaltime).Enabled = True
                            e.Row.Cells(scolstarttime).Enabled = True
                            e.Row.Cells(scolendtime).Enabled = True
                            e.Row.Cells("units").Enabled = True
                            e.Row.Cells(scoltotalamount).Enabled = False
                        End If
                        e.Row.Cells("fixedcost").Enabled = False
                    End If
                ElseIf e.Row.RowType = RowType.TotalRow Then ' fixed cost total row.
                    e.Row.Cells("fixedcost").Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opening the Type drop-down first turns a "*" Type into "C" via UpdateTypetoDefault, so the
    ''' row holds C before a choice is made.
    ''' </summary>
    Private Sub grdTimesheets_DropDown(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdTimesheets.DropDown
        If fView = ViewType.Weekly Or fView = ViewType.Custom Then
            Dim aColType As GridEXColumn
            aColType = grdTimesheets.RootTable.Columns(stype)
            If e.Column.Equals(aColType) Then
                UpdateTypetoDefault()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the "*" Type with "C" and leaves any other Type as it is. It then caches the cell's
    ''' value in fType for the checks in KeyDown and displayClientSelectForm.
    ''' </summary>
    Sub UpdateTypetoDefault()
        If grdTimesheets.GetValue(stype) = "*"c Then grdTimesheets.SetValue(stype, "C")
        fType = grdTimesheets.GetValue(sType)
    End Sub
    ''' <summary>
    ''' Reacts only when the current column is the staff column. A non-Nothing staff filter value is
    ''' passed to processTimesheets, and UpdateView runs even when the value is Nothing.
    ''' </summary>
    Private Sub grdTimesheets_FilterApplied(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.FilterApplied
        Dim aColStaff As GridEXColumn
        Dim sFilterValue As String
        If fView = ViewType.Weekly Or fView = ViewType.Custom Then
            aColStaff = grdTimesheets.RootTable.Columns(sStaffcol)
            If Not grdTimesheets.CurrentColumn Is Nothing Then
                If grdTimesheets.CurrentColumn.Equals(aColStaff) Then
                    sFilterValue = grdTimesheets.FilterRow.Cells(sStaffcol).Value

                    If Not sFilterValue Is Nothing Then
                        processTimesheets(sFilterValue)
                    End If
                    UpdateView()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks a typed start, end or total time before it is written into the cell; cancelling keeps
    ''' the old value. Only the total time key is lowercased before the comparison, so that match
    ''' depends on stotaltime itself being lower case.
    ''' </summary>
    Private Sub grdTimesheets_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles grdTimesheets.UpdatingCell
        If fView = ViewType.Weekly Or fView = ViewType.Custom Then
            If e.Column.Key = scolstarttime OrElse e.Column.Key = scolendtime OrElse e.Column.Key.ToLower = stotaltime Then
                If Not ValidateTimeCell(e.Value) Then e.Cancel = True
            End If
        End If

    End Sub

#Region "Ribbon Buttons"

    ''' <summary>
    ''' UpdateData commits any pending grid edit first, and rows are passed only when that succeeds
    ''' and ValidTimesheets holds. If the commit fails, the user may drop the pending edit and pass
    ''' anyway. The empty list assigned here is replaced by the grid's bound list inside
    ''' PassingGridTimesheets.
    ''' </summary>
    Private Sub btnPassTimesheets_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnPassTimesheets.Click
        fLstTimesheets = New List(Of Timesheet)
        If grdTimesheets.UpdateData Then
            If ValidTimesheets Then
                PassingGridTimesheets(True)
            End If
        Else
            Dim result As Int16 = MessageBox.Show("An error occurred trying to update the grid, and you may have to lose some changes you have made. Do you want to continue?", "Grid Update Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' MessageBox returns DialogResult.Yes, whose numeric value equals vbYes, so the Int16
            ' comparison matches.
            If result = vbYes Then
                grdTimesheets.CancelCurrentEdit()
                PassingGridTimesheets(True)
                grdTimesheets.Refresh()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets Passed to bStatus on each unbilled row of the bound list that falls within the calendar
    ''' range, belongs to the staff member chosen in cboStaff and lacks that status. For example,
    ''' with bStatus True an unbilled row with Passed False becomes True, while billed rows, rows
    ''' outside the range and rows for other staff stay as they are. The coordinator then applies
    ''' the same status for that staff member and range.
    ''' </summary>
    Private Sub PassingGridTimesheets(ByVal bStatus As Boolean)
        Try
            fLstTimesheets = CType(grdTimesheets.DataSource, List(Of Timesheet))
            For Each tmr As Timesheet In fLstTimesheets
                'data within range and correct staff member
                If tmr.DateSheet >= calStartDate.Value.Date And tmr.DateSheet <= calEndDate.Value.Date AndAlso tmr.StaffCode = cboStaff.ComboBox.SelectedValue Then
                    'data that is not billed and needs updating
                    If tmr.Billed = False And tmr.Passed = Not bStatus Then
                        tmr.Passed = bStatus
                        grdTimesheets.UpdateData()
                    End If
                End If
            Next
            'if there is a cancel during the update in Pass/unpass we need to update the listof timesheets too
            fClientManager.ModifyTimesheetsStatus(cboStaff.ComboBox.SelectedValue, calStartDate.Value, calEndDate.Value, bStatus)
            ' Rebinding the same list and calling Refetch makes the grid reload the changed Passed
            ' values. An exception earlier in the loop skips the coordinator call and this
            ' rebinding, leaving only the error message.
            grdTimesheets.DataSource = fLstTimesheets
            grdTimesheets.Refetch()

        Catch ex As Exception
            MessageBox.Show("An error ocurred:" & ex.Message, "Pass / UnPass Timesheets", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Mirrors the pass button with bStatus False, then sets fLstTimesheets to Nothing. The grid
    ''' still holds its own reference to the list through DataSource.
    ''' </summary>
    Private Sub btnUnpassTimesheets_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnUnpassTimesheets.Click
        fLstTimesheets = New List(Of Timesheet)
        If grdTimesheets.UpdateData Then
            If ValidTimesheets Then
                PassingGridTimesheets(False)
            End If
        Else
            Dim result As Int16
            result = MessageBox.Show("An error occurred trying to update the grid, and you may have to lose some changes you have made. Do you want to continue?", "Grid Update Error", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = vbYes Then
                grdTimesheets.CancelCurrentEdit()
                PassingGridTimesheets(False)
                grdTimesheets.Refresh()

            Else
                'do nothing : user doesn't want to process unpassed timesheets.
            End If
        End If
        fLstTimesheets = Nothing
    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing the row's client name, job code and description.
    ''' bDeleteRecord is True only while the deletion runs. A row still on the new-record line is
    ''' discarded by running the refresh button's handler instead of calling Delete.
    ''' </summary>
    Private Sub btnDeleteTimesheet_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnDeleteTimesheet.Click
        Dim tmr As Timesheet
        tmr = Me.getCurrentGridRow
        Select Case MessageBox.Show("Do you want to delete current row - " & tmr.ClientName & " " & tmr.JobCode & " " & tmr.Description & "?", "Delete Timesheet Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            Case Windows.Forms.DialogResult.Yes
                bDeleteRecord = True
                If grdTimesheets.CurrentRow.RowType = RowType.NewRecord Then
                    btn_Refresh_Click(sender, e)
                Else
                    grdTimesheets.Delete()
                End If
                bDeleteRecord = False
            Case Windows.Forms.DialogResult.No

        End Select
    End Sub

    ''' <summary>
    ''' Loads the user's numbered layout file. If that yields no layouts, or any step throws, the
    ''' shared default file for the same number is loaded instead. LoadTypeValueList then runs,
    ''' unless the fallback load itself throws.
    ''' </summary>
    Public Sub LoadLayout2()
        Dim sLayoutPath As String
        Dim fsLayout As FileStream = Nothing
        Try
            If CheckPathExists(sReadDataPath) Then
                fLayoutFileString = ClsUser.sUserCode & "_timesheetlayout" & fLayoutNumber.ToString & ".gxl" 'sets filename and the view type
                sLayoutPath = SetFilePath(sReadDataPath, fLayoutFileString)
                ' FileMode.Open throws when the file is missing, which sends control to the Catch
                ' fallback.
                fsLayout = New FileStream(sLayoutPath, FileMode.Open)
                grdTimesheets.LoadLayoutFile(fsLayout)
                fsLayout.Close()
            End If
            ' This is checked even when the data path does not exist, so a missing path with no
            ' layouts still tries the default file.
            If grdTimesheets.Layouts.Count = 0 Then
                fLayoutFileString = "timesheetlayoutdefault" & fLayoutNumber.ToString & ".gxl"
                sLayoutPath = SetFilePath(sReadDataPath, fLayoutFileString)
                fsLayout = New FileStream(sLayoutPath, FileMode.Open)
                grdTimesheets.LoadLayoutFile(fsLayout)
                fsLayout.Close()
            End If
        Catch ex As Exception
            ' The stream is closed before retrying so the earlier handle is released. The default
            ' file is loaded only when the data path exists.
            If fsLayout IsNot Nothing Then fsLayout.Close()
            If CheckPathExists(sReadDataPath) Then
                fLayoutFileString = "timesheetlayoutdefault" & fLayoutNumber.ToString & ".gxl"
                sLayoutPath = SetFilePath(sReadDataPath, fLayoutFileString)
                fsLayout = New FileStream(sLayoutPath, FileMode.Open)
                Me.grdTimesheets.LoadLayoutFile(fsLayout)
                fsLayout.Close()
            End If

        End Try
        LoadTypeValueList()

    End Sub

    ''' <summary>
    ''' Loads "timesheetlayout1_&lt;user&gt;.gxl", then picks the layout for fView: layout1 or
    ''' layout2 for Weekly and Custom, chosen by the coordinator's TimesheetLayout setting;
    ''' layoutsummary for Summary; and layouttimemanager for TimeManager. Any other view leaves
    ''' selectedLayout as Nothing.
    ''' </summary>
    Public Sub LoadLayout()

        Dim sLayoutPath As String
        Dim fsLayout As FileStream = Nothing
        Dim layoutfile As String
        layoutfile = "timesheetlayout1" & "_" & ClsUser.sUserCode & ".gxl"
        Dim selectedLayout As GridEXLayout = Nothing
        Try
            If CheckPathExists(sReadDataPath) Then
                sLayoutPath = SetFilePath(sReadDataPath, layoutfile)
                fsLayout = New FileStream(sLayoutPath, FileMode.Open)
                grdTimesheets.LoadLayoutFile(fsLayout)
                fsLayout.Close()
                ' A loaded layout whose EnterKeyBehavior is not NextCell is set aside, and
                ' LoadDefaultLayout is called instead.
                If Me.grdTimesheets.EnterKeyBehavior <> Janus.Windows.GridEX.EnterKeyBehavior.NextCell Then
                    LoadDefaultLayout()
                End If

                Select Case fView
                    Case ViewType.Weekly, ViewType.Custom
                        If fClientManager.TimesheetLayout = 1 Then
                            selectedLayout = grdTimesheets.Layouts("layout1")
                        Else
                            selectedLayout = grdTimesheets.Layouts("layout2")
                        End If
                    Case ViewType.Summary
                        selectedLayout = grdTimesheets.Layouts("layoutsummary")
                    Case ViewType.TimeManager
                        selectedLayout = grdTimesheets.Layouts("layouttimemanager")
                End Select
                grdTimesheets.CurrentLayout = selectedLayout

                LoadTypeValueList()
                ' Saved filters are cleared, and the staff column is forced to a select-all filter
                ' button with a Contains comparison. That is the filter row cell FilterApplied
                ' reads.
                grdTimesheets.RemoveFilters()

                If grdTimesheets.RootTable.Columns(sStaffcol).FilterRowButtonStyle <> Janus.Windows.GridEX.FilterRowButtonStyle.SelectAllValuesButton Then
                    grdTimesheets.RootTable.Columns(sStaffcol).FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.SelectAllValuesButton
                    grdTimesheets.RootTable.Columns(sStaffcol).DefaultFilterRowComparison = Janus.Windows.GridEX.FilterConditionOperator.Contains
                End If
            Else
                MessageBox.Show("There was a problem reading the timesheet layout from your datapath. Please check it exists.", "Timesheet Layout", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' The failing user file is deleted and the plain default file is loaded. If the user
            ' file is then absent, the first default layout is made current and saved under the
            ' user's name, so a later load finds a user file. Finally, every layout is cleared
            ' from the grid.
            MessageBox.Show(ex.Message, "Error loading grid layout", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'current layout file is corrupted or doesn't load. Delete if it exists.

            If fsLayout IsNot Nothing Then fsLayout.Close()
            System.IO.File.Delete(sLayoutPath)

            sLayoutPath = SetFilePath(sReadDataPath, "timesheetlayoutdefault.gxl")
            fsLayout = New FileStream(sLayoutPath, FileMode.Open)
            grdTimesheets.LoadLayoutFile(fsLayout)
            fsLayout.Close()

            Dim lay, lay0 As GridEXLayout
            lay = Me.grdTimesheets.Layouts(0)
            lay0 = Me.grdTimesheets.Layouts(1)
            If Directory.Exists(sReadDataPath) Then
                If Not File.Exists(sReadDataPath & "\timesheetlayout1" & "_" & ClsUser.sUserCode & ".gxl") Then
                    Dim dr As Janus.Windows.GridEX.GridEXColumn
                    For Each dr In grdTimesheets.RootTable.Columns
                        ' Value lists are emptied before saving, so the saved layout file carries
                        ' no value list items.
                        If dr.HasValueList Then dr.ValueList.Clear()
                    Next

                    'need to save current settings as timesheet layout is updated on exit.

                    Me.grdTimesheets.CurrentLayout = lay

                    sLayoutPath = sReadDataPath & "\timesheetlayout1" & "_" & ClsUser.sUserCode & ".gxl"
                    fsLayout = New FileStream(sLayoutPath, FileMode.Create)

                    grdTimesheets.SaveLayoutFile(fsLayout)
                    fsLayout.Close()
                End If
            End If

            Me.grdTimesheets.Layouts.Clear()
        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Opens the single-select client picker and, on OK, copies the chosen client's ref number, ID
    ''' and name into the form fields. It then prepares the job code column according to fType.
    ''' Having no declared return type, it returns an Object holding True when a client was chosen
    ''' and False on cancel.
    ''' </summary>
    Public Function displayClientSelectForm()
        Dim bResult As Boolean
        ' Cleared first, so a cancelled pick leaves no earlier client or job code behind.
        fClientID = ""
        fClientName = ""
        fJobCode = ""

        Dim clientSelection As New FrmSelection
        clientSelection.Mode = FrmSelection.Modes.AllSingleSelect

        If clientSelection.ShowDialog = DialogResult.OK Then
            With clientSelection.GRDSelection
                fClientNo = CType(clientSelection.GRDSelection.GetValue("refno"), Long)
                fClientID = NzString(clientSelection.GRDSelection.GetValue("client id"), "")
                fClientName = NzString(clientSelection.GRDSelection.GetValue("name"), "")


                ' For a chargeable Type (C), the client's job codes become the combo list, and the
                ' first supplies the default job code and fixed cost. For example, jobs A then B
                ' give fJobCode A with A's FixedCost. With no job codes, the column and these
                ' defaults are left unchanged.
                If fType = "C"c Then
                    'Updates for a chargeable Timesheet Entry
                    fLstClientJobs = fClientManager.getClientJobCodes(fClientNo)
                    If fLstClientJobs.Count > 0 Then
                        Me.grdTimesheets.RootTable.Columns(sJobCode).ValueList.PopulateValueList(fLstClientJobs, "ServiceName", "ServiceName")
                        Me.grdTimesheets.RootTable.Columns(sJobCode).EditType = Janus.Windows.GridEX.EditType.Combo
                        If fLstClientJobs.Count > 0 Then
                            fJobCode = fLstClientJobs(0).ServiceName
                            fDescription = "Description"
                            fFixedCost = fLstClientJobs(0).FixedCost
                        End If
                    End If
                    'set the Client Details 
                    If Not fClientManager.NewTimesheetEntry Is Nothing Then
                        fClientManager.updateNewTimesheetWithClientDetails(.GetValue("refno"), fClientID, fClientName, "")
                    End If
                    bResult = True 'for chargeable we need to return true of client is selected.
                Else
                    'Updates for the non chargeable types
                    Me.grdTimesheets.RootTable.Columns(sJobCode).ValueList.PopulateValueList(fDisbursementTypes.Keys)
                    Me.grdTimesheets.RootTable.Columns(sJobCode).EditType = Janus.Windows.GridEX.EditType.Combo
                    If fDisbursementTypes.Count > 0 Then
                        fJobCode = fDisbursementTypes.Keys.ElementAtOrDefault(0)
                        fDescription = fDisbursementTypes.Values.ElementAtOrDefault(0)
                        fTotalTime = "00:00"
                    End If
                    If Me.grdTimesheets.CurrentRow.RowType = RowType.NewRecord Then
                        fClientManager.updateNewTimesheetWithClientDetails(.GetValue("refno"), fClientID, fClientName, "")
                    End If
                    bResult = True 'for non-chargeable we need to return true of client is selected.

                End If
            End With
        Else
            ' Nothing assigned to a Boolean gives False.
            bResult = Nothing
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its values are read.
        clientSelection.Dispose()
        Return bResult
    End Function

End Class
