' Reads diary tasks from MainTasks, narrows an already loaded task table in memory, and writes
' task changes to the Deadlines table. Reads apply the same rules each time: users other than
' administrator see only rows that are unlocked or locked to their user code, and rows are limited
' to the staff set supplied by ClsUser.DiariesInClauseName. New tasks are built as clsTaskEvent
' objects through GetInstanceOf and persisted by their own Save, while snoozing, dismissing,
' renaming and deleting run direct SQL. The occurrences of a recurring task share one ID and are
' told apart by RefNo, so ID-keyed statements touch a whole series and RefNo-keyed ones touch a
' single row. Each UPDATE here also writes Timestamp, which GetTaskSyncSet uses to fetch changed
' rows, and deletion has two steps: DeleteTask marks rows with DeletedTimeStamp and
' RemoveMarkedForDelete removes them.
Imports DAC_DAL.Dac, DAC_DAL.dctFields, ClientManager_DAL

Public Class clsTaskManager
    ''' <summary>
    ''' Sortable 24-hour text format for the timestamp, snooze and sync parameters, so the database
    ''' compares the values as date-times in a fixed layout whatever the machine's culture.
    ''' </summary>
    Private Const sintDateFormat As String = "yyyy-MM-dd HH:mm:ss"
    ''' <summary>
    ''' Returns all outstanding tasks for all users.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTasks() As DataTable
        Dim sntSELECT As String = String.Empty

        Try
            sntSELECT = "SELECT * FROM MainTasks WHERE DeadlineDate is not null"
            ' The administrator test ignores case. Any other user sees only rows with no lock or a
            ' lock equal to their own user code. Single quotes in the code are doubled because it
            ' is placed inside a SQL string literal.
            If Not ClsUser.sUserName.ToLower = "administrator" Then
                sntSELECT = sntSELECT & String.Format(" AND ([LockedTo] Is Null OR [LockedTo] = '{0}')", _
                    Replace(ClsUser.sUserCode, "'", "''"))
            End If
            ' DiariesInClauseName is appended straight after "[Staff] ", so it must supply both
            ' the operator and the operand that complete that comparison.
            sntSELECT = sntSELECT & String.Format(" AND ([Staff] {0}) ORDER BY DeadlineDate", _
                ClsUser.DiariesInClauseName)
            ' Only rows that have a DeadlineDate are returned, earliest deadline first.
            Return ExecDataTable(sntSELECT)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Shared Function GetAllOccurancesOfTask(pTask As absTask) As List(Of absTask)
        Dim lReturn As New List(Of absTask)
        Dim sntSELECT As String
        Dim dtTasks As DataTable
        Dim prmParams(0) As System.Data.Common.DbParameter
        Dim lngRows As Long
        Dim nTask As absTask

        Try
            ' A recurring series is stored as several rows sharing one ID, so this query returns
            ' every occurrence of the task's series rather than a single row.
            sntSELECT = "SELECT * FROM MainTasks WHERE ID = @ID"
            prmParams(0) = Parameter("@ID", pTask.ID)
            dtTasks = ExecuteDataTable(sntSELECT, prmParams)

            If Not dtTasks Is Nothing Then
                lngRows = dtTasks.Rows.Count
                lReturn.Capacity = lngRows
                For Each drTask As DataRow In dtTasks.Rows
                    ' Each row becomes a clsTaskEvent through GetInstanceOf. If the query gives no
                    ' table, the result is an empty list rather than Nothing.
                    nTask = GetInstanceOf("Event", drTask)
                    lReturn.Add(nTask)
                    nTask = Nothing
                Next
            End If
        Catch ex As Exception
            Throw
        End Try

        GetAllOccurancesOfTask = lReturn
    End Function

    Public Shared Function GetTasksBetween(StartDate As DateTime, EndDate As DateTime) As DataTable
        Dim sntSELECT As String = String.Empty
        Dim prmParams(1) As System.Data.Common.DbParameter

        Try
            ' Both bounds are inclusive.
            sntSELECT = "SELECT * FROM MainTasks WHERE DeadlineDate >= @SD AND DeadlineDate <= @ED"
            If Not ClsUser.sUserName.ToLower = "administrator" Then
                sntSELECT = sntSELECT & String.Format(" AND ([LockedTo] Is Null OR [LockedTo] = '{0}')", _
                    Replace(ClsUser.sUserCode, "'", "''"))
            End If
            sntSELECT = sntSELECT & String.Format(" AND ([Staff] {0}) ORDER BY DeadlineDate", _
                ClsUser.DiariesInClauseName)
            ' The times passed in are replaced by the start and end of their days, so whole days
            ' are covered. For example, a StartDate at 14:30 still matches a morning deadline on
            ' that day, and an EndDate at 08:00 still matches an evening deadline on its day.
            prmParams(0) = Parameter("@SD", Format(StartDate, "yyyy-MM-dd 00:00:00"))
            prmParams(1) = Parameter("@ED", Format(EndDate, "yyyy-MM-dd 23:59:59"))

            Return ExecuteDataTable(sntSELECT, prmParams)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Shared Function GetTodaysTasksForUser(pDatatable As DataTable) As DataTable
        Dim nReturn As DataTable = Nothing
        Dim sntFilter As String
        Dim sntSort As String
        Dim sngDate As Date = Today

        ' With Monday counted as day 1, a value of 5 means Friday. On a Friday the target day
        ' becomes Sunday, so tasks snoozed until Saturday or Sunday are also in Friday's list.
        If Weekday(sngDate, vbMonday) = 5 Then
            'This is a friday, and wed have already been prompted for Sat and Sun
            sngDate = DateAdd(DateInterval.Day, 2, sngDate)
        End If
        ' A null or empty input table gives Nothing rather than an empty table.
        If Not pDatatable Is Nothing AndAlso pDatatable.Rows.Count > 0 Then
            ' The filter uses DataColumn expression syntax, where date literals go between # signs
            ' in month/day/year order. That is why the invariant culture is forced. The filter
            ' keeps incomplete rows belonging to the current user name whose SnoozeTime is no
            ' later than the end of the target day.
            sntFilter = "((SnoozeTime <= #" & sngDate.ToString("MM/dd/yyyy 23:59:59", System.Globalization.CultureInfo.InvariantCulture) & "#) OR " & _
                "(SnoozeTime <= #" & sngDate.ToString("MM/dd/yyyy 00:00:00", System.Globalization.CultureInfo.InvariantCulture) & "# AND " & _
                    "EndTime >= #" & sngDate.ToString("MM/dd/yyyy 23:59:59", System.Globalization.CultureInfo.InvariantCulture) & "#)) " & _
                "AND Staff = '" & ClsUser.sUserName.Replace("'", "''") & "' AND Complete = 0"
            ' The most recently snoozed task comes first.
            sntSort = "[SnoozeTime] DESC"
            Try
                nReturn = FilterTasks(pDatatable, sntFilter, sntSort)
            Catch ex As Exception
                nReturn = Nothing
                Throw
            End Try
        End If
        GetTodaysTasksForUser = nReturn
    End Function

    Public Shared Function GetTasksUnassigned(pDatatable As DataTable) As DataTable
        Dim nReturn As DataTable = Nothing
        Dim sntFilter As String
        Dim sntSort As String

        If Not pDatatable Is Nothing AndAlso pDatatable.Rows.Count > 0 Then
            ' An unassigned task here is one with no DeadlineDate that belongs to the current user
            ' and is neither complete nor dismissed. The empty sort keeps the source table's row
            ' order.
            sntFilter = String.Format("Deadlinedate is null AND Complete = 0 AND Staff = '{0}' AND Dismissed = 0", ClsUser.sUserName.Replace("'", "''"))
            sntSort = String.Empty
            Try
                nReturn = FilterTasks(pDatatable, sntFilter, sntSort)
            Catch ex As Exception
                nReturn = Nothing
                Throw
            End Try
        End If
        GetTasksUnassigned = nReturn
    End Function

    Public Shared Function GetFixedDateTasks(pDatatable As DataTable) As DataTable
        Dim nReturn As DataTable = Nothing
        Dim sntFilter As String
        Dim sntSort As String

        If Not pDatatable Is Nothing AndAlso pDatatable.Rows.Count > 0 Then
            sntFilter = String.Empty
            sntSort = "DeadlineDate ASC"
            Try
                ' These are the lock and staff rules used by the SQL readers, applied in memory,
                ' so the result depends on the same ClsUser state at the time of the call. Only
                ' incomplete 'deadline' rows with a non-zero Approaching value are kept.
                sntFilter = "[DeadlineDate] is not null AND [TYPE] = 'deadline' AND [Approaching] <> 0 AND [Complete] = 0"
                If Not ClsUser.sUserName.ToLower = "administrator" Then
                    sntFilter = sntFilter & String.Format(" AND ([LockedTo] Is Null OR [LockedTo] = '{0}')", _
                        Replace(ClsUser.sUserCode, "'", "''"))
                End If
                sntFilter = sntFilter & String.Format(" AND ([Staff] {0})", _
                    ClsUser.DiariesInClauseName)
                ' The ascending DeadlineDate sort puts the nearest fixed deadline first.
                nReturn = FilterTasks(pDatatable, sntFilter, sntSort)
            Catch ex As Exception
                nReturn = Nothing
                Throw
            End Try
        End If
        GetFixedDateTasks = nReturn
    End Function

    ''' <summary>
    ''' Applies a row filter and an optional sort to the given table through a DataView and returns
    ''' the matching rows as a new table. A null or empty source gives Nothing, and an invalid
    ''' filter expression throws to the caller.
    ''' </summary>
    Private Shared Function FilterTasks(pDatatable As DataTable, pFilter As String, pSort As String) As DataTable
        Dim nReturn As DataTable = Nothing
        Dim dvView As DataView

        If Not pDatatable Is Nothing AndAlso pDatatable.Rows.Count > 0 Then
            dvView = New DataView
            Try
                If String.IsNullOrEmpty(pDatatable.TableName) Then
                    ' This renames the caller's own table when it has no name, and the copy made
                    ' by ToTable carries that name.
                    pDatatable.TableName = "AllTasks"
                End If
                dvView.Table = pDatatable
                dvView.RowFilter = pFilter
                If Not String.IsNullOrEmpty(pSort) Then
                    dvView.Sort = pSort
                End If
                ' ToTable copies only the rows that pass the filter, in the view's sort order, so
                ' later changes to the result do not touch the source table.
                nReturn = dvView.ToTable
            Catch ex As Exception
                nReturn = Nothing
                Throw
            End Try
        End If
        FilterTasks = nReturn
    End Function

    ''' <summary>
    ''' Returns all outstanding tasks for current user.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTasksForUser() As DataTable
        Dim sntSELECT As String = String.Empty
        Dim dtbReturn As DataTable

        Try
            ' Unlike GetTasks there is no DeadlineDate condition, so tasks without a deadline are
            ' included. The administrator branch drops only the lock test and keeps the staff
            ' restriction.
            sntSELECT = "SELECT * FROM MainTasks WHERE"
            If Not ClsUser.sUserName.ToLower = "administrator" Then
                sntSELECT = sntSELECT & String.Format(" ([LockedTo] Is Null OR [LockedTo] = '{0}') AND ([Staff] {1}) ORDER " & _
                    "BY DeadlineDate", Replace(ClsUser.sUserCode, "'", "''"), ClsUser.DiariesInClauseName)
            Else
                sntSELECT = sntSELECT & String.Format(" ([Staff] {0}) ORDER BY DeadlineDate", ClsUser.DiariesInClauseName)
            End If
            dtbReturn = ExecDataTable(sntSELECT)
        Catch ex As Exception
            dtbReturn = Nothing
            Throw
        End Try

        Return dtbReturn
    End Function

    Public Shared Function GetInstanceOf(Type As String) As absTask
        ' Only "event", in any case, gives an object. Any other type returns Nothing, and callers
        ' that use the result straight away depend on passing "Event".
        If Type.ToLower = "event" Then
            GetInstanceOf = New clsTaskEvent
        Else
            GetInstanceOf = Nothing
        End If
    End Function

    ''' <summary>
    ''' Same rule as the overload above, with the new clsTaskEvent filled from the given row.
    ''' </summary>
    Public Shared Function GetInstanceOf(Type As String, Dr As DataRow) As absTask
        If Type.ToLower = "event" Then
            GetInstanceOf = New clsTaskEvent(Dr)
        Else
            GetInstanceOf = Nothing
        End If
    End Function

    ''' <summary>
    ''' Deletes the specified Task/Event, whether it is a recurrance or not. If AllRecurrances=True, and Task is a recurrance, then all
    ''' recurrences of that task are deleted.
    ''' </summary>
    ''' <param name="pTask">Task to be deleted</param>
    ''' <param name="AllRecurrances"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DeleteTask(pTask As absTask, AllRecurrances As Boolean) As Boolean
        Dim lReturn As Boolean = False
        Dim SQL As String = String.Empty
        Dim prmParams(2) As System.Data.Common.DbParameter

        Try
            ' Deletion is soft: rows get a DeletedTimeStamp and stay in the table until
            ' RemoveMarkedForDelete purges them. Timestamp is also set so the change shows in
            ' GetTaskSyncSet.
            prmParams(0) = Parameter("@NW", Format(Now, sintDateFormat))
            prmParams(1) = Parameter("@DTS", Format(Now, sintDateFormat))
            ' ID is shared by every occurrence of a series, while RefNo identifies one row. So the
            ' ID branch marks the whole series and the RefNo branch marks only this occurrence.
            If AllRecurrances Then
                'delete ALL occurances of the task with same ID.
                SQL = "UPDATE DeadLines SET [TimeStamp] = @NW, [DeletedTimeStamp] = @DTS WHERE [ID] = @ID"
                prmParams(2) = Parameter("@ID", pTask.ID)
            Else
                SQL = "UPDATE DeadLines SET [TimeStamp] = @NW, [DeletedTimeStamp] = @DTS WHERE [RefNo] = @RN"
                prmParams(2) = Parameter("@RN", pTask.RefNo)
            End If
            ExecNonQueryParam(SQL, prmParams)

            ' True means the statement ran. A failure is rethrown to the caller rather than
            ' reported as False.
            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try

        Return lReturn
    End Function

    ''' <summary>
    ''' Updates the specified Task/Event Deadline if the task is a recurrance in the Diary. 
    ''' All recurrences of that task are updated.
    ''' </summary>
    ''' <param name="pTask">Task to be updated</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateAllOccurencesOfTaskByID(pTask As absTask) As Boolean
        Dim lReturn As Boolean = False
        Dim WHERE As String = String.Empty
        Dim prmParams(2) As System.Data.Common.DbParameter
        Dim sntSQL As String

        Try
            ' Only the Deadline text, held in the @NAME parameter, and Timestamp change on every
            ' row with this ID. Dates and other fields of the occurrences are left as they are.
            sntSQL = "UPDATE DeadLines SET Deadline = @NAME, [Timestamp] = @TSTMP WHERE ID = @ID"
            prmParams(0) = Parameter("@NAME", pTask.Deadline)
            prmParams(1) = Parameter("@TSTMP", Format(Now, sintDateFormat))
            prmParams(2) = Parameter("@ID", pTask.ID)
            ExecNonQueryParam(sntSQL, prmParams)

            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try

        Return lReturn
    End Function

    Public Shared Function TaskIsRecurring(pTask As absTask) As Long
        ' Returns how many Deadlines rows share the task's ID, so a value above 1 means the task
        ' has several occurrences. An empty or null ID gives 0 without querying.
        Dim result As Long = 0
        Dim where As String = String.Empty

        Try
            'Decide whether were searching on ID (old) or RefNo (new)
            If Not String.IsNullOrEmpty(pTask.ID) Then
                'search by ID
                result = ExecScalar(String.Format("SELECT COUNT(*) AS RECUR FROM Deadlines WHERE ID = '{0}'", Replace(pTask.ID, "'", "''")))
            End If
        Catch ex As Exception
            result = 0
            Throw
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Creates the given task, once or recurring up to the given date, for each of the given clients.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AddNewTask(pTask As absTask, pAssignToStdStaff As Boolean, pOccurs As String, pFrequency As String, _
        pYears As Long, pUpTo As DateTime, ParamArray pClientIDs() As Long) As Boolean
        ' These defaults apply when pFrequency matches none of the cases below: the interval is
        ' one day and the per-year figure is 1.
        Dim strInterval As String = "d"
        Dim lngStep As Long = 1
        Dim lngPerYear As Long = 1
        Dim strID As String = String.Empty
        Dim lReturn As Boolean = False
        Dim dteStart As DateTime
        Dim dteEnd As DateTime
        Dim dteBaseStart As DateTime = pTask.DeadlineDate
        Dim dteBaseEnd As DateTime = pTask.EndTime
        Dim dteCurrent As DateTime = pTask.DeadlineDate
        Dim objNewTask As absTask
        Dim BLL As New ClientStoreBLL
        Dim dteTimestamp As DateTime = Now
        Dim lngOffset As Long = 0
        Dim strNote As String = String.Empty
        Dim lngTotal As Long

        ' Each frequency maps to a DateAdd interval code and a step: "d" is days, "ww" weeks, "m"
        ' months, "q" quarters and "yyyy" years. For example, "fortnightly" steps two weeks and
        ' "bi - monthly" steps two months.
        Select Case pFrequency.ToLower
            Case "daily"
                strInterval = "d"
                lngStep = 1
                lngPerYear = 365
            Case "weekly"
                strInterval = "ww"
                lngStep = 1
                lngPerYear = 52
            Case "fortnightly"
                strInterval = "ww"
                lngStep = 2
                lngPerYear = 52
            Case "4 weekly"
                strInterval = "ww"
                lngStep = 4
                lngPerYear = 52
            Case "monthly"
                strInterval = "m"
                lngStep = 1
                lngPerYear = 12
            Case "bi - monthly"
                strInterval = "m"
                lngStep = 2
                lngPerYear = 12
            Case "quarterly"
                strInterval = "q"
                lngStep = 1
                lngPerYear = 4
            Case "annually"
                strInterval = "yyyy"
                lngStep = 1
                lngPerYear = 1
        End Select

        lngTotal = pClientIDs.Length * (pYears * lngPerYear)

        ' A task that is not recurring has its end bound set to its own deadline, so the loop
        ' below runs exactly once, at offset 0.
        If Not pOccurs.ToLower = "recurring" Then
            pUpTo = pTask.DeadlineDate
        End If

        For Each lngClientID As Long In pClientIDs
            ' A single client keeps the task's existing ID. Otherwise each client's series gets a
            ' fresh GUID, so all occurrences for one client share an ID that DeleteTask and
            ' UpdateAllOccurencesOfTaskByID can act on together.
            If pClientIDs.Count = 1 AndAlso Not String.IsNullOrEmpty(pTask.ID) Then
                strID = pTask.ID
            Else
                strID = CreateSafeGUID()
            End If
            ' This overwrites the caller's pTask.Staff with the client's assigned staff, and that
            ' value is copied into every occurrence for that client.
            If pAssignToStdStaff Then
                pTask.Staff = BLL.getAssignedTo(lngClientID)
            End If
            dteBaseStart = pTask.DeadlineDate
            dteBaseEnd = pTask.EndTime
            lngOffset = 0
            ' Each occurrence is worked out from the base dates times the offset, not by adding a
            ' step to the previous result. For a monthly series starting on the 31st, offset 1
            ' lands on the last day of a shorter month and offset 2 returns to the 31st, whereas
            ' chained adds would stay on the clamped day.
            dteStart = DateAdd(strInterval, lngOffset, dteBaseStart)
            dteCurrent = DateAdd(strInterval, lngOffset, dteBaseStart)
            dteEnd = DateAdd(strInterval, lngOffset, dteBaseEnd)
            ' The bound is inclusive. For example, a fortnightly task due six weeks before pUpTo
            ' is created at offsets 0, 2, 4 and 6 weeks, which is four occurrences per client.
            Do While dteCurrent <= pUpTo
                objNewTask = GetInstanceOf("Event")
                With objNewTask
                    .ClientNo = lngClientID
                    .DeadlineDate = dteStart
                    .EndTime = dteEnd
                    .AllDayEvent = pTask.AllDayEvent
                    .Service = pTask.Service
                    .Deadline = pTask.Deadline
                    .Type = pTask.Type
                    .ID = strID
                    .Staff = pTask.Staff
                    .Status = "In Progress"
                    .SnoozeTime = pTask.SnoozeTime
                    .Reminder = pTask.Reminder
                    ' One timestamp, taken before the loop, is shared by every occurrence and
                    ' every client created in this call.
                    .Timestamp = dteTimestamp
                    ' The note gets a new line and strNote only when strNote is not empty.
                    ' Otherwise it is pTask.Note unchanged.
                    .Note = pTask.Note & IIf(String.IsNullOrEmpty(strNote), "", vbCrLf & strNote)
                    ' Runs before Save so that default midnight times are replaced by the
                    ' working-day start times before the row is written.
                    CreateReminderTimes(objNewTask)
                    .Save()
                End With
                objNewTask = Nothing
                ' Processes pending Windows messages so the UI keeps responding while a long
                ' series of rows is saved one by one.
                System.Windows.Forms.Application.DoEvents()
                lngOffset = lngOffset + lngStep
                dteStart = DateAdd(strInterval, lngOffset, dteBaseStart)
                dteCurrent = DateAdd(strInterval, lngOffset, dteBaseStart)
                dteEnd = DateAdd(strInterval, lngOffset, dteBaseEnd)
            Loop
            ' The result becomes True once any client is processed, so an empty client list
            ' returns False and saves nothing.
            lReturn = True
        Next

        Return lReturn
    End Function

    ''' <summary>
    ''' Weekend dates are moved according to ClsUser.SystemUser.DayShift: 1 moves forward to Monday,
    ''' 2 moves back to Friday, and any other value leaves the date as it is. Dates not matched as
    ''' Saturday or Sunday are returned unchanged.
    ''' </summary>
    Private Shared Function ShiftDate(TheDate As Date) As Date
        'Depending on the User.DayShiftFlag
        'Move up a tpye of event to the next day its supposed to occur.
        Select Case WeekdayName(Weekday(TheDate, Microsoft.VisualBasic.FirstDayOfWeek.Monday), False, Microsoft.VisualBasic.FirstDayOfWeek.System).ToLower
            Case "saturday"
                Select Case ClsUser.SystemUser.DayShift
                    Case 1
                        'Sat -> Mon. move 2 days forward
                        TheDate = DateAdd(DateInterval.Day, 2, TheDate)
                    Case 2
                        'Sat -> Fri, move 1 day back
                        TheDate = DateAdd(DateInterval.Day, -1, TheDate)
                End Select
            Case "sunday"
                Select Case ClsUser.SystemUser.DayShift
                    Case 1
                        'Sun -> Mon. move 1 day forward
                        TheDate = DateAdd(DateInterval.Day, 1, TheDate)
                    Case 2
                        'Sun -> Fri, move 2 day back
                        TheDate = DateAdd(DateInterval.Day, -2, TheDate)
                End Select
        End Select
        ShiftDate = TheDate
    End Function

    ''' <summary>
    ''' Builds the note text for a weekend date moved under the same DayShift rules as ShiftDate. It
    ''' says "from" when the date moves forward and "for" when it moves back, and it returns an
    ''' empty string when no move applies.
    ''' </summary>
    Private Shared Function ShiftDateNote(TheDate As Date) As String
        Dim Note As String = String.Empty
        Select Case WeekdayName(Weekday(TheDate, Microsoft.VisualBasic.FirstDayOfWeek.Monday), False, Microsoft.VisualBasic.FirstDayOfWeek.System).ToLower
            Case "saturday"
                Select Case ClsUser.SystemUser.DayShift
                    Case 1
                        'Sat -> Mon. move 2 days forward
                        Note = "Reminder from Saturday " & TheDate.ToString
                    Case 2
                        'Sat -> Fri, move 1 day back
                        Note = "Reminder for Saturday " & TheDate.ToString
                End Select
            Case "sunday"
                Select Case ClsUser.SystemUser.DayShift
                    Case 1
                        'Sun -> Mon. move 1 day forward
                        Note = "Reminder from Sunday " & TheDate.ToString
                    Case 2
                        'Sun -> Fri, move 2 day back
                        Note = "Reminder for Sunday " & TheDate.ToString
                End Select
        End Select

        ShiftDateNote = Note
    End Function

    ''' <summary>
    ''' Builds an unsaved, undated 'Unassigned' task for a service, with staff taken from the
    ''' client's assigned staff. The caller must set any dates and call Save.
    ''' </summary>
    Public Shared Function NewTaskByService(ByRef pService As clsService) As absTask
        Dim objNewTask As absTask
        Dim BLL As New ClientStoreBLL

        objNewTask = GetInstanceOf("Event")
        With objNewTask
            .ClientNo = pService.ClientNo
            .Type = "Unassigned"
            .Service = pService.Name
            .ID = CreateSafeGUID()
            ' pService is ByRef and gets the new task's GUID, which links the service to the task
            ' before anything is saved.
            pService.ID = .ID
            .Status = "Unassigned"
            .Deadline = pService.Name
            .Staff = BLL.getAssignedTo(pService.ClientNo)
            .Template = False
        End With

        Return objNewTask
    End Function

    Public Shared Function NewTaskByJobStage(ByRef pJobStage As clsJobStage) As absTask
        Dim objNewTask As absTask
        Dim BLL As New ClientStoreBLL

        objNewTask = GetInstanceOf("Event")
        With objNewTask
            .ClientNo = pJobStage.ClientNo
            ' A job stage with no type falls back to "Job Stage".
            .Type = IIf(String.IsNullOrEmpty(pJobStage.Type), "Job Stage", pJobStage.Type)
            .Service = pJobStage.Service
            .ID = CreateSafeGUID()
            pJobStage.ID = .ID
            .Status = "In Progress"
            .Deadline = pJobStage.Deadline
            .DeadlineDate = pJobStage.DeadlineDate
            ' The task lasts 15 minutes, with a 15-minute reminder. A midnight DeadlineDate
            ' therefore gives a 00:15 EndTime, which is the pattern CreateReminderTimes treats as
            ' a default and moves to 09:00–09:15 if the task is later passed to it.
            .EndTime = pJobStage.DeadlineDate.AddMinutes(15)
            .Staff = BLL.getAssignedTo(pJobStage.ClientNo)
            .Template = False
            .Reminder = 15
        End With
        Return objNewTask
    End Function

    Public Shared Function CreateTaskForDeadLine(ServiceName As String, DeadLine As String, DeadlineDate As DateTime, _
        ClientRefNo As Long, ServiceItemRefNo As Long) As String
        Dim objNewTask As absTask
        Dim strID As String
        Dim BLL As New ClientStoreBLL

        objNewTask = GetInstanceOf("Event")
        With objNewTask
            .ClientNo = ClientRefNo
            .DeadlineDate = DeadlineDate
            .Deadline = DeadLine
            .Type = "deadline"
            .Service = ServiceName
            strID = CreateSafeGUID()
            .ID = strID
            .Status = "In Progress"
            .Staff = BLL.getAssignedTo(ClientRefNo)
            ' Unlike the two builders above, this task is saved immediately. EndTime is left at
            ' whatever the new clsTaskEvent holds.
            .Save()
        End With
        ' The generated ID is returned so the caller can link the new deadline task to its own
        ' record.
        Return strID
    End Function

    Public Shared Function SetSnoozeTime(pTaskRefNo As Long, pSnoozeTime As DateTime) As Boolean
        Dim lReturn As Boolean = False
        Dim prmParams(2) As System.Data.Common.DbParameter

        Try
            ' Affects exactly the one occurrence identified by RefNo.
            Dim sntUpdate As String = "UPDATE Deadlines SET [TimeStamp] = @NW, [SnoozeTime] = @SZT WHERE [RefNo] = @RefNo"
            prmParams(0) = Parameter("@NW", Format(Now(), sintDateFormat))
            prmParams(1) = Parameter("@SZT", Format(pSnoozeTime, sintDateFormat))
            prmParams(2) = Parameter("@RefNo", pTaskRefNo)
            ExecNonQueryParam(sntUpdate, prmParams)
            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try

        SetSnoozeTime = lReturn
    End Function

    Public Shared Function SetSnoozeTimeAllUser(pSnoozeTime As TimeSpan, pSystemuser As clsSystemUser, InitTime As DateTime) As Boolean
        Dim lReturn As Boolean = False
        Dim prmParams(3) As System.Data.Common.DbParameter


        Try
            ' Pushes back every incomplete, undismissed task of this staff member that was due by
            ' InitTime. For example, with InitTime 10:00 and a 15-minute span, rows snoozed until
            ' 10:00 or earlier move to 10:15. Keying on InitTime rather than the current time
            ' leaves alone tasks that fell due after the prompt was raised.
            Dim sntUpdate As String = "UPDATE Deadlines SET [TimeStamp] = @NW, [SnoozeTime] = @SZT WHERE (SnoozeTime <= @WSNT) AND Staff = @Staff AND Complete = 0 AND Dismissed = 0"
            prmParams(0) = Parameter("@NW", Format(Now(), sintDateFormat))
            prmParams(1) = Parameter("@SZT", Format(InitTime.Add(pSnoozeTime), sintDateFormat))
            prmParams(2) = Parameter("@WSNT", Format(InitTime, sintDateFormat))
            prmParams(3) = Parameter("@Staff", pSystemuser.Name)
            ExecNonQueryParam(sntUpdate, prmParams)
            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try

        SetSnoozeTimeAllUser = lReturn
    End Function

    Public Shared Function SetDismissed(pTaskRefNo As Long, pDismissed As Boolean) As Boolean
        Dim lReturn As Boolean = False
        Dim prmParams(2) As System.Data.Common.DbParameter

        Try
            Dim sntUpdate As String
            prmParams(0) = Parameter("@NW", Format(Now(), sintDateFormat))
            prmParams(1) = Parameter("@DIS", pDismissed)
            prmParams(2) = Parameter("@RefNo", pTaskRefNo)
            ' Sets or clears Dismissed on the single occurrence identified by RefNo.
            sntUpdate = "UPDATE Deadlines SET [TimeStamp] = @NW, [Dismissed] = @DIS WHERE [RefNo] = @RefNo"
            ExecNonQueryParam(sntUpdate, prmParams)
            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try

        SetDismissed = lReturn
    End Function

    Public Shared Function SetDismissedAllUser(pDismissed As Boolean, pSystemuser As clsSystemUser, InitTime As DateTime) As Boolean
        Dim lReturn As Boolean = False
        Dim prmParams(3) As System.Data.Common.DbParameter

        Try
            Dim sntUpdate As String
            prmParams(0) = Parameter("@NW", Format(Now(), sintDateFormat))
            prmParams(1) = Parameter("@DIS", pDismissed)
            prmParams(2) = Parameter("@WSNT", Format(InitTime, sintDateFormat))
            prmParams(3) = Parameter("@Staff", pSystemuser.Name)
            ' Matches the same rows as SetSnoozeTimeAllUser: incomplete and undismissed tasks of
            ' this staff member that were due by InitTime.
            sntUpdate = "UPDATE Deadlines SET [Timestamp] = @NW, [Dismissed] = @DIS WHERE (SnoozeTime <= @WSNT) AND Staff = @Staff AND Complete = 0 AND Dismissed = 0"
            ExecNonQueryParam(sntUpdate, prmParams)
            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try

        SetDismissedAllUser = lReturn
    End Function

    Public Shared Function GetTaskSyncSet(pLastRead As DateTime) As DataTable
        Dim sntSQL As String = String.Empty
        Dim prmParams(0) As System.Data.Common.DbParameter

        prmParams(0) = Parameter("@TSTMP", Format(pLastRead, sintDateFormat))
        Try
            ' The comparison is inclusive, so rows stamped in the same second as pLastRead are
            ' returned again. Only the lock rule applies here, with no staff restriction.
            sntSQL = "SELECT * FROM MainTasks WHERE [Timestamp] >= @TSTMP"
            If Not ClsUser.sUserName.ToLower = "administrator" Then
                sntSQL = sntSQL & String.Format(" AND ([LockedTo] Is Null OR [LockedTo] = '{0}')", _
                    Replace(ClsUser.sUserCode, "'", "''"))
            End If
            Return ExecuteDataTable(sntSQL, prmParams)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Maps a stored reminder code to its lead time: 0 is none, then 1, 5, 10 and 30 minutes, and
    ''' 1, 2 and 4 hours for codes 1 to 7. For example, code 5 gives one hour.
    ''' </summary>
    Public Shared Function GetAppointmentReminderTimespan(pReminderValue As Long) As TimeSpan
        'This function simply returns a timespan to be passed to the DateAdd function
        Select Case pReminderValue
            Case 0
                GetAppointmentReminderTimespan = New TimeSpan(0, 0, 0)
            Case 1
                GetAppointmentReminderTimespan = New TimeSpan(0, 1, 0)
            Case 2
                GetAppointmentReminderTimespan = New TimeSpan(0, 5, 0)
            Case 3
                GetAppointmentReminderTimespan = New TimeSpan(0, 10, 0)
            Case 4
                GetAppointmentReminderTimespan = New TimeSpan(0, 30, 0)
            Case 5
                GetAppointmentReminderTimespan = New TimeSpan(1, 0, 0)
            Case 6
                GetAppointmentReminderTimespan = New TimeSpan(2, 0, 0)
            Case 7
                GetAppointmentReminderTimespan = New TimeSpan(4, 0, 0)
            ' Any other code, negative values included, gives 15 minutes.
            Case Else
                GetAppointmentReminderTimespan = New TimeSpan(0, 15, 0)
        End Select
    End Function

    ''' <summary>
    ''' Marks the specified task as complete and updates the database.
    ''' </summary>
    ''' <param name="Task">The task to be completed and saved.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CompleteTask(ByRef Task As absTask) As Boolean
        ' Task is ByRef, so the caller's object keeps the completed state even if Save fails.
        ' DateComplete is the date alone, at midnight.
        With Task
            .Complete = True
            .DateComplete = Today
            .Status = "Complete"
            CompleteTask = .Save
        End With
    End Function

    Public Shared Function GetOccuranceDetails(pTask As absTask) As stcOccuranceDetails
        Dim SelectSQL As String = String.Empty
        Dim dtb As DataTable
        Dim DaysBetween As Long = 0
        Dim WeeksBetween As Long = 0
        Dim MonthsBetween As Long = 0
        Dim TotalYears As Long = 0
        Dim YearsBetween As Long = 0

        ' These are the values returned when the task has no ID, has fewer than two rows, or has a
        ' date equal to the literal checked below.
        GetOccuranceDetails.Occurs = "Once"
        GetOccuranceDetails.Frequency = ""
        GetOccuranceDetails.Years = 0

        Dim firstDate As DateTime
        Dim secondDate As DateTime
        Dim lastDate As DateTime
        Dim rows As Long = 0

        Try
            'Decide whether were searching on ID (old) or RefNo (new)
            If Not String.IsNullOrEmpty(pTask.ID) Then
                'search by ID
                dtb = ExecuteDataTable(String.Format("SELECT Refno,DeadlineDate FROM Deadlines WHERE ID = '{0}' ORDER BY RefNo", Replace(pTask.ID, "'", "''")))
                If Not dtb Is Nothing Then
                    rows = dtb.Rows.Count
                    ' At least two rows are needed, because the frequency is worked out from the
                    ' gap between the first two occurrences in RefNo order. That assumes RefNo
                    ' rises in the order the occurrences were created, which AddNewTask does by
                    ' date.
                    If rows > 1 Then
                        firstDate = NzDate(dtb.Rows(0)("DeadlineDate"))
                        secondDate = NzDate(dtb.Rows(1)("DeadlineDate"))
                        lastDate = NzDate(dtb.Rows(rows - 1)("DeadlineDate"))
                        ' If any of the three dates equals the #12:00:00 PM# literal, the task is
                        ' left reported as "Once".
                        If Not firstDate.Equals(#12:00:00 PM#) AndAlso _
                            Not secondDate.Equals(#12:00:00 PM#) AndAlso _
                            Not lastDate.Equals(#12:00:00 PM#) Then

                            GetOccuranceDetails.Occurs = "Recurring"
                            ' DateDiff counts calendar boundaries crossed, not whole periods. So
                            ' two dates seven days apart across a month end give one month but
                            ' only seven days.
                            DaysBetween = DateDiff(DateInterval.Day, firstDate, secondDate)
                            WeeksBetween = DateDiff(DateInterval.WeekOfYear, firstDate, secondDate)
                            MonthsBetween = DateDiff(DateInterval.Month, firstDate, secondDate)
                            YearsBetween = DateDiff(DateInterval.Year, firstDate, secondDate)
                            TotalYears = DateDiff(DateInterval.Year, firstDate, lastDate)
                            'Bi-monthly and Quarterly are assumptions - they cannot be set via diary.
                            Select Case True
                                Case DaysBetween = 1
                                    GetOccuranceDetails.Frequency = "Daily"
                                ' The day guard is what separates monthly from weekly. A weekly
                                ' pair crossing a month end gives MonthsBetween 1 with DaysBetween
                                ' 7, so it fails this case and falls through to the week test.
                                Case MonthsBetween = 1 AndAlso DaysBetween > 14
                                    GetOccuranceDetails.Frequency = "Monthly"
                                Case MonthsBetween = 2
                                    GetOccuranceDetails.Frequency = "Bi-Monthly"
                                Case MonthsBetween = 3
                                    GetOccuranceDetails.Frequency = "Quarterly"
                                ' Same guard for years: a daily or weekly pair crossing a year end
                                ' must not be taken as annual.
                                Case YearsBetween > 0 AndAlso DaysBetween > 14
                                    GetOccuranceDetails.Frequency = "Annually"
                                Case Else
                                    ' Week boundaries crossed, minus one, select the name: a gap
                                    ' of 1 gives weekly, 2 fortnightly and 4 "4 weekly". A 3-week
                                    ' gap matches the empty case and leaves Frequency blank.
                                    Select Case WeeksBetween - 1
                                        Case 0
                                            GetOccuranceDetails.Frequency = "Weekly"
                                        Case 1
                                            GetOccuranceDetails.Frequency = "Fortnightly"
                                        Case 2
                                        Case 3
                                            GetOccuranceDetails.Frequency = "4 weekly"
                                    End Select
                            End Select

                            ' Years counts the year boundaries from the first to the last
                            ' occurrence, with a minimum of 1. Annual series add one because N
                            ' yearly occurrences cross N-1 boundaries. For example, three annual
                            ' rows give TotalYears 2 and therefore Years 3.
                            Select Case TotalYears
                                Case 0
                                    GetOccuranceDetails.Years = 1
                                Case Else
                                    If GetOccuranceDetails.Frequency = "Annually" Then
                                        'One additional instance than the number of years
                                        GetOccuranceDetails.Years = TotalYears + 1
                                    Else
                                        GetOccuranceDetails.Years = TotalYears
                                    End If
                            End Select
                        End If
                    End If
                End If
            End If

            dtb = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Shared Sub RemoveMarkedForDelete()
        ' Permanently removes every row that DeleteTask marked, whoever owns it.
        ExecNonQuery("DELETE FROM DeadLines WHERE [DeletedTimeStamp] Is Not Null")
    End Sub

    ''' <summary>
    ''' Sets the default start and end times of the given task.
    ''' </summary>
    ''' <param name="pTask"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateReminderTimes(ByRef pTask As absTask) As Boolean
        ' pTask is ByRef and is changed in place. The result is False only when pTask is Nothing,
        ' and all-day events are left untouched.
        Dim lReturn As Boolean = False
        If Not pTask Is Nothing Then
            ' 09:00 on the deadline's day is the default start, and 19:45 on the EndTime's day is
            ' the latest end allowed.
            Dim dteStartDate As DateTime = New DateTime(pTask.DeadlineDate.Year, pTask.DeadlineDate.Month, pTask.DeadlineDate.Day, 9, 0, 0)
            Dim dteEndDate As DateTime = New DateTime(pTask.EndTime.Year, pTask.EndTime.Month, pTask.EndTime.Day, 19, 45, 0)
            Dim EventLength As Integer = 15

            If pTask.AllDayEvent = False Then
                'By default, the events always start at 00:00:00 and end at 00:15:00 (for a 15min event, but they
                'don’t with appointments created manually through the diary.  
                'No action if event was already correct (Outlook creates it correctly)
                If pTask.DeadlineDate.TimeOfDay = TimeSpan.Parse("00:00:00") Then
                    'New Event - StartTime formatted to 9AM
                    pTask.DeadlineDate = dteStartDate
                End If
                ' Only the exact 00:15 end time is treated as a default; any other end time is
                ' kept.
                If pTask.EndTime.TimeOfDay = TimeSpan.Parse("00:15:00") Then
                    ' For example, a 00:00–00:15 event becomes 09:00–09:15. A 19:40 start with a
                    ' 00:15 end would finish at 19:55, past 19:45, so it is moved back to
                    ' 09:00–09:15 on the deadline day.
                    If pTask.DeadlineDate.AddMinutes(EventLength) > dteEndDate Then
                        'The new EndTime would be after 19:45 (ie after work-day finishes), 
                        'therefore, the event is moved to start at 9AM
                        pTask.DeadlineDate = dteStartDate
                        pTask.EndTime = dteStartDate.AddMinutes(EventLength)
                    Else
                        'Default Lengthening of Event
                        pTask.EndTime = pTask.DeadlineDate.AddMinutes(EventLength)
                    End If
                End If
                lReturn = True
            Else
                lReturn = True
            End If
        End If

        Return lReturn
    End Function

    Public Shared Function GetTasksByClientAndType(ByVal lRefno As Long) As DataTable
        Dim dtbData As DataTable = Nothing
        Dim sntSELECT As String = String.Empty

        ' Returns every Deadlines row for the client, of any type and status. The numeric
        ' reference is formatted straight into the statement.
        sntSELECT = String.Format("SELECT * FROM [deadlines] WHERE [clientno] = {0}", lRefno)

        Try
            dtbData = ExecDataReader(sntSELECT, False)
        Catch ex As Exception
            Throw
        End Try

        Return dtbData
    End Function

End Class
