' Handles the timesheet grid's edits, clicks, double-clicks and row formatting on the timesheet
' form; most handlers act only in the weekly and custom views. Each edit handler takes a detached
' Timesheet snapshot of the current row with getCurrentGridRow, changes it, and may ask
' fClientManager to recompute units, total time or amount. It then writes the snapshot back with
' one of the two updateCurrentGridRow overloads. The row type code C, N or D decides which lookup
' feeds the job code list and description: fLstClientJobs for C, fNonChargeTypes for N and
' fDisbursementTypes for D. Fields shared across handlers include fType, fUpdate, fLstUsers and
' fLstClientJobs.
Imports ClientManager_BLL

Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

    '' variables to describe score columns

#Region "timesheet events"


    ''' <summary>
    ''' Runs while a cell is being edited, before CellUpdated. It reacts to changes in the job code
    ''' or type column, and the blocks below run in order on the same event.
    ''' </summary>
    Private Sub grdTimesheets_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdTimesheets.CellValueChanged
        Dim currentRow As Timesheet

        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then
            ' tCol is the type column and is passed as the changed column when writing back, so
            ' the type cell is not overwritten. tvalueList is the job code column's value list,
            ' which is refilled with the keys of the dictionary that matches the row type.
            Dim tCol As Janus.Windows.GridEX.GridEXColumn = grdTimesheets.RootTable.Columns(sType)
            Dim tvalueList As Janus.Windows.GridEX.GridEXValueListItemCollection = grdTimesheets.RootTable.Columns(sJobCode).ValueList

            ' Only existing records take part here; a new record's job code change is handled by
            ' the next block.
            If e.Column.Key = sJobCode AndAlso grdTimesheets.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                currentRow = getCurrentGridRow()


                Dim tKey As String
                Select Case currentRow.Type
                    Case "D"c
                        tKey = currentRow.JobCode
                        ' The key scan finds the matching entry by equality. When no key matches,
                        ' the description keeps the value read from the grid.
                        For Each ei As String In fDisbursementTypes.Keys
                            If ei = tKey Then
                                currentRow.Description = CType(fDisbursementTypes.Item(ei), String)
                                Exit For
                            End If
                        Next
                    Case "N"c
                        tKey = currentRow.JobCode
                        For Each ei As String In fNonChargeTypes.Keys
                            If ei = tKey Then
                                currentRow.Description = CType(fNonChargeTypes.Item(ei), String)
                                ' A type N job code forces ClientNo to 0 on the snapshot.
                                currentRow.ClientNo = 0

                                Exit For
                            End If
                        Next
                    Case "C"c
                        currentRow.Description = sColDescription
                End Select
                ' The two-argument overload skips the job code column, so the value the user is
                ' typing stays in place.
                Me.updateCurrentGridRow(currentRow, e.Column)
            End If
            ' Also covers new records. In this block only the grid's fixedcost cell is written;
            ' the currentRow snapshot is not passed back to updateCurrentGridRow.
            If e.Column.Key = sJobCode Then
                ''test on rowtype of current rows
                If grdTimesheets.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record OrElse grdTimesheets.CurrentRow.RowType = Janus.Windows.GridEX.RowType.NewRecord Then
                    '' get client id etc
                    currentRow = getCurrentGridRow()

                    ''get description for service item
                    currentRow.Description = sColDescription
                    ' Every client job whose ServiceName equals the job code cell copies its
                    ' FixedCost into the row, so the last match wins.
                    For Each item As clsServiceItem In fLstClientJobs

                        If grdTimesheets.GetValue(sJobCode) = item.ServiceName Then
                            currentRow.FixedCost = item.FixedCost
                            grdTimesheets.SetValue("fixedcost", item.FixedCost)


                        End If
                    Next
                End If
            End If

            ' A type change on the not-yet-saved row replaces the whole row with a fresh timesheet
            ' from fClientManager. That timesheet is seeded with the staff code, the selected week
            ' index and the start/end date range.
            If grdTimesheets.CurrentRow.RowType = Janus.Windows.GridEX.RowType.NewRecord Then
                Dim tStaff As String
                ' The staff filter value "All" is not a staff code, so the logged-in user's code
                ' is used instead.
                If cboStaff.ComboBox.SelectedValue = "All" Then
                    tStaff = ClsUser.sUserCode
                Else
                    tStaff = cboStaff.ComboBox.SelectedValue
                End If
                If e.Column.Key = sType Then
                    ''the type column was changed 
                    Dim typeid As Object = grdTimesheets.GetValue(sType)
                    ' typeid is an Object compared with Char literals through late binding. Any
                    ' value other than C, N or D leaves currentRow unset, and the Nothing check
                    ' below then skips the write-back.
                    If typeid = "C"c Then
                        currentRow = fClientManager.createNewTimesheet("C"c, tStaff, Me.cboWeekNos.ComboBox.SelectedIndex, Me.calStartDate.Value, Me.calEndDate.Value)
                    ElseIf typeid = "N"c Then
                        currentRow = fClientManager.createNewTimesheet("N"c, tStaff, Me.cboWeekNos.ComboBox.SelectedIndex, Me.calStartDate.Value, Me.calEndDate.Value)

                    ElseIf typeid = "D"c Then
                        currentRow = fClientManager.createNewTimesheet("D"c, tStaff, Me.cboWeekNos.ComboBox.SelectedIndex, Me.calStartDate.Value, Me.calEndDate.Value)
                        ' Only the D branch refills the job code list here.
                        tvalueList.PopulateValueList(fDisbursementTypes.Keys)
                    End If
                    If Not currentRow Is Nothing Then
                        updateCurrentGridRow(currentRow, tCol)
                    End If
                End If
            End If

            ' On an existing record a type change keeps the row but clears the client fields and
            ' resets the job code to a default suited to the new type.
            If grdTimesheets.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                If e.Column.Key = sType Then
                    ''the type column was changed 
                    currentRow = getCurrentGridRow()
                    With currentRow
                        .ClientID = ""
                        .ClientName = ""
                    End With
                    ' fType keeps the chosen type so other handlers, such as the double-click, can
                    ' read it.
                    fType = grdTimesheets.GetValue(sType)
                    Select Case fType
                        Case "C"c
                            ' The client job list is emptied so that jobs loaded for another
                            ' client cannot match a job code on this row.
                            If fLstClientJobs.Count > 0 Then
                                fLstClientJobs.Clear()
                            End If

                            currentRow.JobCode = ""
                            currentRow.Description = sColDescription


                        Case "N"c
                            If fNonChargeTypes.Count > 0 Then


                                ' The first entry in Keys and Values becomes the default job code
                                ' and description. An empty dictionary leaves the job code blank
                                ' instead.
                                tvalueList.PopulateValueList(fNonChargeTypes.Keys)
                                currentRow.ClientNo = 0
                                currentRow.JobCode = fNonChargeTypes.Keys(0)
                                currentRow.Description = fNonChargeTypes.Values(0)
                            Else
                                currentRow.JobCode = ""
                            End If
                            ' Units and TotalAmount are zeroed for type N; the D branch leaves
                            ' them as they were.
                            currentRow.Units = 0
                            currentRow.TotalAmount = 0

                        Case "D"c
                            If fDisbursementTypes.Count > 0 Then

                                tvalueList.PopulateValueList(fDisbursementTypes.Keys)

                                currentRow.JobCode = fDisbursementTypes.Keys(0)
                                currentRow.Description = fDisbursementTypes.Values(0)
                            Else
                                currentRow.JobCode = ""
                            End If
                    End Select
                    updateCurrentGridRow(currentRow, tCol)
                End If
            End If
        End If
    End Sub

#End Region

#Region "concerns timesheet grid inteaction"


    ''' <summary>
    ''' Builds a new Timesheet by reading each column of the current grid row through GetValue. The
    ''' returned object is not the bound row, so changes to it reach the grid only through
    ''' updateCurrentGridRow.
    ''' </summary>
    Private Function getCurrentGridRow() As Timesheet
        Dim oTimesheet As New Timesheet
        'check that current row type is a of data type 
        Dim ct As Timesheet = CType(grdTimesheets.CurrentRow.DataRow, Timesheet)
        With oTimesheet
            .ClientName = CType(grdTimesheets.GetValue(scolClientName), String)
            .ClientID = CType(grdTimesheets.GetValue(sColClientID), String)
            .ClientNo = CType(grdTimesheets.GetValue(scolclientNo), Long)
            .JobCode = CType(grdTimesheets.GetValue(sJobCode), String)
            .Type = CType(grdTimesheets.GetValue(sType), Char)
            Dim tDate As String = CType(grdTimesheets.GetValue(sdatesheet), String)
            ' If the cell text is not a date, TryParse leaves DateSheet at DateTime.MinValue.
            Date.TryParse(tDate, .DateSheet)
            If Not String.IsNullOrEmpty(.JobCode) Then
                If .Type = "C"c Then
                    ' The service item is looked up only for type C rows with a job code. Find
                    ' returns Nothing when no ServiceName matches.
                    .Job = lstServiceItems.Find(Function(s) s.ServiceName = oTimesheet.JobCode)
                End If

            End If

            ' A DBNull description becomes an empty string.
            .Description = CType(IIf(IsDBNull(grdTimesheets.GetValue(sColDescription)), "", grdTimesheets.GetValue(sColDescription)), String)

            .Dirty = CType(grdTimesheets.GetValue("dirty"), Boolean)

            .StaffCode = CType(grdTimesheets.GetValue(sStaffcol), String)
            If Not String.IsNullOrEmpty(.StaffCode) Then
                ' User is resolved from fLstUsers by Code and stays Nothing when the staff code is
                ' empty or not in the list.
                .User = fLstUsers.Find(Function(s) s.Code = oTimesheet.StaffCode)
            End If
            .StartTime = CType(grdTimesheets.GetValue(scolstarttime), String)
            .EndTime = CType(grdTimesheets.GetValue(scolendtime), String)
            .TotalTime = CType(grdTimesheets.GetValue(stotaltime), String)
            .Refno = grdTimesheets.GetValue("refno")


            .TotalAmount = CType(grdTimesheets.GetValue(scoltotalamount), Double)
            .Units = CType(grdTimesheets.GetValue("units"), Integer)
            .Passed = CType(grdTimesheets.GetValue("passed"), Boolean)
            .Billed = CType(grdTimesheets.GetValue("billed"), Boolean)
            ' Refno is assigned twice, and this Long conversion is the value that remains.
            .Refno = CType(grdTimesheets.GetValue("refno"), Long)
            .FixedCost = CType(grdTimesheets.GetValue("fixedcost"), Boolean)

        End With
        Return oTimesheet
    End Function

    ''' <summary>
    ''' Writes every mapped field back, including the column that triggered the event. Passed and
    ''' Billed are not written. It is used after start/end time or units edits, where all derived
    ''' fields change together.
    ''' </summary>
    Private Sub updateCurrentGridRow(ByVal oTimesheet As Timesheet)
        With grdTimesheets
            .SetValue(scolClientName, oTimesheet.ClientName)
            .SetValue(sColClientID, oTimesheet.ClientID)
            .SetValue(scolclientNo, oTimesheet.ClientNo)
            .SetValue(sJobCode, oTimesheet.JobCode)
            .SetValue(sType, oTimesheet.Type)
            .SetValue(sColDescription, oTimesheet.Description)
            .SetValue(sStaffcol, oTimesheet.StaffCode)
            .SetValue(scolstarttime, oTimesheet.StartTime)
            .SetValue(scolendtime, oTimesheet.EndTime)
            .SetValue(stotaltime, oTimesheet.TotalTime)
            .SetValue("units", oTimesheet.Units)
            .SetValue(scoltotalamount, oTimesheet.TotalAmount)
            .SetValue("refno", oTimesheet.Refno)
            .SetValue("fixedcost", oTimesheet.FixedCost)
            .SetValue(sdatesheet, oTimesheet.DateSheet)
        End With
    End Sub

    ''' <summary>
    ''' Writes every field except the one whose column key equals currentCol's key. The key is
    ''' lowercased before the comparison, so the skip only works when the key constants are lower
    ''' case; any other key is always written. Refno is not written by this overload.
    ''' </summary>
    Private Sub updateCurrentGridRow(ByVal oTimesheet As Timesheet, ByVal currentCol As Janus.Windows.GridEX.GridEXColumn)
        Dim colKey As String = currentCol.Key.ToLower
        With grdTimesheets
            If colKey <> sJobCode Then .SetValue(sJobCode, oTimesheet.JobCode)
            If colKey <> sType Then .SetValue(sType, oTimesheet.Type)
            If colKey <> sStaffcol Then .SetValue(sStaffcol, oTimesheet.StaffCode)
            If colKey <> sColClientID Then .SetValue(sColClientID, oTimesheet.ClientID)
            If colKey <> scolClientName Then .SetValue(scolClientName, oTimesheet.ClientName)
            If colKey <> scolclientNo Then .SetValue(scolclientNo, oTimesheet.ClientNo)
            If colKey <> stotaltime Then .SetValue(stotaltime, oTimesheet.TotalTime)
            If colKey <> scolstarttime Then .SetValue(scolstarttime, oTimesheet.StartTime)
            If colKey <> scolendtime Then .SetValue(scolendtime, oTimesheet.EndTime)
            If colKey <> sdatesheet Then .SetValue(sdatesheet, oTimesheet.DateSheet)

            If colKey <> sColDescription Then .SetValue(sColDescription, oTimesheet.Description)
            If colKey <> "units" Then .SetValue("units", oTimesheet.Units)
            If colKey <> scoltotalamount Then .SetValue(scoltotalamount, oTimesheet.TotalAmount)
            If colKey <> "passed" Then .SetValue("passed", oTimesheet.Passed)
            If colKey <> "billed" Then .SetValue("billed", oTimesheet.Billed)

            If colKey <> "fixedcost" Then .SetValue("fixedcost", oTimesheet.FixedCost)

        End With

    End Sub

#End Region

#Region "handles the double click even for the whole grid"
    ''' <summary>
    ''' In the summary and time manager views a double-click drills down to the weekly view. In the
    ''' other views it offers the client picker button on eligible rows.
    ''' </summary>
    Private Sub grdTimesheets_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.DoubleClick
        Select Case Me.fView
            Case ViewType.Summary, ViewType.TimeManager
                If Not grdTimesheets.CurrentColumn Is Nothing Then
                    Dim tSummaryreport As TimesheetSummaryReport
                    ' The report is read from the clicked row. The staff combo is cleared first,
                    ' then the view, week and staff are set in that order; for example, a
                    ' getWeekNumber of 7 selects "WEEK 7".
                    tSummaryreport = GetTimesheetSummaryReportFromGrid()
                    cboStaff.ComboBox.SelectedIndex = -1
                    cboView.ComboBox.SelectedValue = "Weekly View"
                    cboWeekNos.ComboBox.SelectedValue = "WEEK " & tSummaryreport.getWeekNumber().ToString
                    cboStaff.ComboBox.SelectedValue = tSummaryreport.StaffName

                End If
            Case Else
                If Not grdTimesheets.CurrentColumn Is Nothing Then

                    Dim tclientid As Janus.Windows.GridEX.GridEXColumn
                    Dim tclientName As Janus.Windows.GridEX.GridEXColumn
                    tclientid = grdTimesheets.RootTable.Columns(sColClientID)
                    tclientName = grdTimesheets.RootTable.Columns(scolClientName)


                    ' Only rows of type C or D that are not passed get the ellipsis. ButtonStyle
                    ' is set on the whole column, not on a single cell.
                    Dim tPassed As Boolean = CType(grdTimesheets.GetValue("passed"), Boolean)

                    fType = CType(grdTimesheets.GetValue(sType), Char)
                    If fType = "C"c OrElse fType = "D"c Then
                        If grdTimesheets.CurrentColumn.Equals(tclientid) = True AndAlso tPassed = False Then
                            grdTimesheets.RootTable.Columns(sColClientID).ButtonStyle = Janus.Windows.GridEX.ButtonStyle.EllipsisButton
                        End If
                        If grdTimesheets.CurrentColumn.Equals(tclientName) = True AndAlso tPassed = False Then
                            Me.grdTimesheets.RootTable.Columns(scolClientName).ButtonStyle = Janus.Windows.GridEX.ButtonStyle.EllipsisButton
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Shows the client select form and returns its result. The form is skipped only when rows
    ''' exist and the current row is both billed and passed; in that case the function returns
    ''' False.
    ''' </summary>
    Public Function displayClients3() As Boolean
        Dim tBillingSave As Boolean


        If grdTimesheets.GetRows.Count > 0 Then
            ' For example, billed True with passed False still opens the form, because either flag
            ' being False is enough.
            If grdTimesheets.CurrentRow.Cells("billed").Value = False OrElse grdTimesheets.CurrentRow.Cells("passed").Value = False Then
                tBillingSave = displayClientSelectForm()
            End If

        Else
            tBillingSave = displayClientSelectForm()

        End If
        Return tBillingSave
    End Function


#End Region

#Region "handles the timesheet cells updates"

    ''' <summary>
    ''' Runs after a cell edit is committed. Depending on the edited column, it recomputes total
    ''' time, units and amount through fClientManager and pushes the snapshot back to the grid.
    ''' </summary>
    Private Sub grdTimesheets_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdTimesheets.CellUpdated
        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then
            Dim descriptionColindex As Janus.Windows.GridEX.GridEXColumn = grdTimesheets.RootTable.Columns(sColDescription)
            Dim curTimesheet As Timesheet = getCurrentGridRow()

            ' A start or end time edit derives the total time as HH:MM. For example, 09:15 to
            ' 11:45 gives 9000 seconds, so hour = 9000 \ 3600 = 2 ("02") and minutes = (9000 Mod
            ' 3600) \ 60 = 30, giving "02:30".
            If e.Column.Key = scolendtime OrElse e.Column.Key = scolstarttime Then
                Dim tstarttime As DateTime = Convert.ToDateTime(curTimesheet.StartTime)
                Dim tEndtime As DateTime = Convert.ToDateTime(curTimesheet.EndTime)
                Dim secondsDiff As String = DateDiff(DateInterval.Second, tstarttime, tEndtime)
                If CType(secondsDiff, Double) > 0 Then
                    Dim hour As String
                    Dim minutes As String


                    hour = CType(secondsDiff, Long) \ (60 * 60)
                    ' Only single-digit values are padded, so 100 or more hours shows three
                    ' digits.
                    If hour.Length = 1 Then
                        hour = "0" & hour
                    End If

                    minutes = CType(secondsDiff, Double) Mod (60 * 60)
                    minutes = CType(minutes, Long) \ 60
                    If minutes.Length = 1 Then
                        minutes = "0" & minutes
                    End If

                    curTimesheet.TotalTime = hour & ":" & minutes
                Else
                    curTimesheet.TotalTime = "00:00"
                End If
                ' Units are recomputed before the amount, and the full overload is used because
                ' every derived field changed.
                fClientManager.updateTimesheetUnits(curTimesheet)
                fClientManager.getTimesheetAmount(curTimesheet)

                updateCurrentGridRow(curTimesheet)

            End If
            ' For these columns the edited cell is skipped on write-back and the other derived
            ' fields are refreshed.
            If e.Column.Key = stotaltime OrElse e.Column.Key = sStaffcol OrElse e.Column.Key = sdatesheet OrElse e.Column.Key = sJobCode Then
                fClientManager.updateTimesheetUnits(curTimesheet)
                fClientManager.getTimesheetAmount(curTimesheet)

                updateCurrentGridRow(curTimesheet, e.Column)

            End If
            ' A units edit works in the other direction: total time is derived from units, then
            ' the amount is recomputed.
            If e.Column.Key = "units" Then
                fClientManager.updateTimeSheetTotalTime(curTimesheet)

                fClientManager.getTimesheetAmount(curTimesheet)
                updateCurrentGridRow(curTimesheet)

            End If
            If grdTimesheets.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record OrElse grdTimesheets.CurrentRow.RowType = Janus.Windows.GridEX.RowType.NewRecord Then
                ' Only cells whose data really changed are passed to setPreviousTimesheet, so a
                ' click that leaves a cell unchanged does not record it.
                If grdTimesheets.CurrentRow.Cells(e.Column).DataChanged Then
                    fClientManager.setPreviousTimesheet(curTimesheet)
                End If
            End If


            If e.Column.Key = sJobCode Then

                Dim obj As Object = grdTimesheets.GetValue(sType)
                ' The description is taken from the dictionary that matches the type, keyed by the
                ' job code cell. A blank job code leaves the description as it is.
                If obj = "N"c Then
                    If curTimesheet.JobCode <> "" Then
                        grdTimesheets.SetValue(descriptionColindex, fNonChargeTypes.Item(CType(grdTimesheets.GetValue(sJobCode), String)))

                    End If
                ElseIf obj = "D"c Then
                    If curTimesheet.JobCode <> "" Then
                        grdTimesheets.SetValue(descriptionColindex, fDisbursementTypes.Item(CType(grdTimesheets.GetValue(sJobCode), String)))
                    End If
                ElseIf obj = "C"c Then
                    grdTimesheets.SetValue(descriptionColindex, sColDescription)
                End If

            End If
        End If
    End Sub

#End Region

#Region "grid click event"

    ''' <summary>
    ''' Prepares the clicked column in the weekly and custom views. It loads job codes or
    ''' descriptions, commits the passed checkbox, toggles the client picker button, or refreshes
    ''' the staff list.
    ''' </summary>
    Private Sub grdTimesheets_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTimesheets.Click

        Dim tcurrentColumn As Janus.Windows.GridEX.GridEXColumn = grdTimesheets.CurrentColumn
        If Not tcurrentColumn Is Nothing Then
            If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then
                Select Case grdTimesheets.CurrentColumn.Key
                    Case sJobCode
                        getTimesheetJobCodes()
                    Case sColDescription
                        ' The row's staff code is passed so the descriptions offered depend on
                        ' that staff member.
                        setTimesheetDescriptions(CType(grdTimesheets.GetValue(sStaffcol), String))
                End Select
                If grdTimesheets.Row >= 0 Then
                    If Not grdTimesheets.CurrentColumn Is Nothing Then
                        Select Case grdTimesheets.CurrentColumn.Key
                            Case "passed"

                                If grdTimesheets.CurrentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then
                                Else
                                    ' fUpdate is True only while UpdateData commits the passed
                                    ' checkbox on an existing record. The handler then returns at
                                    ' once.
                                    fUpdate = True
                                    grdTimesheets.UpdateData()

                                    fUpdate = False

                                    Exit Sub
                                End If

                            Case sColClientID, scolClientName

                                ' AndAlso binds tighter than OrElse, so a type C row always gets
                                ' the ellipsis. A type D row gets it only when the client name and
                                ' ID are empty and the row is not passed.
                                If grdTimesheets.GetValue(sType) = "C" OrElse grdTimesheets.GetValue(sType) = "D" AndAlso (grdTimesheets.GetValue(scolClientName) = "" AndAlso grdTimesheets.GetValue(sColClientID) = "" AndAlso grdTimesheets.GetValue("passed") = False) Then
                                    grdTimesheets.RootTable.Columns(grdTimesheets.CurrentColumn.Key).ButtonStyle = Janus.Windows.GridEX.ButtonStyle.EllipsisButton
                                Else
                                    grdTimesheets.CurrentColumn.ButtonStyle = Janus.Windows.GridEX.ButtonStyle.NoButton

                                End If

                            Case sStaffcol

                                ' The allowed-user list is rebuilt on each click, and the staff
                                ' column is turned into a combo showing names while storing codes.
                                ClsUser.setAssignedUsers()

                                fLstUsers = ClsUser.ListofAllowedUsers

                                grdTimesheets.RootTable.Columns(sStaffcol).ValueList.PopulateValueList(fLstUsers, "code", "name")
                                grdTimesheets.RootTable.Columns(sStaffcol).EditType = Janus.Windows.GridEX.EditType.Combo

                            Case sJobCode

                        End Select
                    End If
                End If

            End If
        End If

    End Sub

#End Region
#Region "formatttinng grid"

    ''' <summary>
    ''' Sets which cells of each record can be edited, based on the row type.
    ''' </summary>
    Private Sub grdTimesheets_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdTimesheets.FormattingRow

        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then
            If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
                With e.Row
                    Select Case .DataRow.Type
                        ' Types C and N are entered by time or units, and their amount is derived,
                        ' so it is disabled. Every other type has the amount entered directly,
                        ' with the time fields and units disabled.
                        Case "C"c, "N"c

                            .Cells.Item(scoltotalamount).Enabled = False
                            .Cells.Item("units").Enabled = True
                            .Cells.Item(stotaltime).Enabled = True
                            .Cells.Item(scolstarttime).Enabled = True
                            .Cells.Item(scolendtime).Enabled = True
                        Case Else
                            .Cells.Item(scoltotalamount).Enabled = True
                            .Cells.Item("units").Enabled = False
                            .Cells.Item(stotaltime).Enabled = False
                            .Cells.Item(scolstarttime).Enabled = False
                            .Cells.Item(scolendtime).Enabled = False
                    End Select

                    ' A ClientNo of -1 blanks the displayed client ID and name text and disables
                    ' both cells.
                    If e.Row.DataRow.ClientNo = -1 Then
                        e.Row.Cells(sColClientID).Text = ""
                        e.Row.Cells(scolClientName).Text = ""
                        e.Row.Cells(sColClientID).Enabled = False
                        e.Row.Cells(scolClientName).Enabled = False
                    End If
                End With
            ElseIf e.Row.RowType = Janus.Windows.GridEX.RowType.FilterRow Then

                ' The filter row re-enables amount, units and fixedcost so those columns can be
                ' filtered.
                e.Row.Cells(scoltotalamount).Enabled = True
                e.Row.Cells("units").Enabled = True
                e.Row.Cells("fixedcost").Enabled = True


            End If

        End If

    End Sub

#End Region


End Class
