' Holds one row of the DeadLines table as an abstract base object whose properties track unsaved
' edits, and moves it to and from the database through the Dac calls. Data enters through the
' DataRow constructors or Load, and both go through RowToClass with m_Loading raised so the copy
' does not count as an edit. Setters raise m_Dirty only on a real change made outside loading.
' Save routes by RefNo to an INSERT when it is zero or an UPDATE otherwise, and both skip the
' database unless Dirty is set. Updating a completed job-stage or deadline task also marks its
' matching job stage complete.
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports DAC_DAL

Public MustInherit Class absTask

#Region "Private/ Protected Member Variables"

    ''' <summary>
    ''' Zero means the task has no database row yet; Save relies on this to choose INSERT over
    ''' UPDATE.
    ''' </summary>
    Protected m_RefNo As Long = 0
    Protected m_ClientNo As Long = 0
    ''' <summary>
    ''' Field initialisers run in order, so m_EndTime and m_SnoozeTime below read this value; all
    ''' three are derived from the same construction moment.
    ''' </summary>
    Protected m_DeadLineDate As Date = Now
    Protected m_Deadline As String = String.Empty
    ''' <summary>
    ''' Stays Nothing until a row is loaded or a save succeeds, so OldDeadlineValue returns Nothing
    ''' for a task built empty and never saved.
    ''' </summary>
    Protected m_DeadlineOLD As String = Nothing
    Protected m_Status As String = String.Empty
    Protected m_Staff As String = String.Empty
    Protected m_OldStaff As String = String.Empty
    Protected m_Priority As String = String.Empty
    Protected m_Complete As Boolean = False
    ''' <summary>
    ''' Nothing for a Date is Date.MinValue, so "= Nothing" tests elsewhere in the class are
    ''' comparisons against MinValue.
    ''' </summary>
    Protected m_DateComplete As Date = Nothing '03 Oct 2017 - To prevent confusion with indebted date
    Protected m_Type As String = String.Empty
    Protected m_Service As String = String.Empty
    Protected m_ID As String = String.Empty
    Protected m_Link As Boolean = False
    Protected m_Delay As String = String.Empty
    Protected m_Note As String = String.Empty
    ''' <summary>
    ''' Uses the midnight of the deadline's day, not the deadline itself. For example, if the object
    ''' is built at 14:30 this gives 00:15 of the same day, which is earlier than the deadline; the
    ''' save and load paths then replace it with deadline plus 15 minutes.
    ''' </summary>
    Protected m_EndTime As Date = m_DeadLineDate.Date.AddMinutes(15)
    Protected m_AllDayEvent As Boolean = False
    Protected m_Description As String = String.Empty
    Protected m_Reminder As Long = 0
    Protected m_SnoozeTime As Date = m_DeadLineDate
    Protected m_Dismissed As Boolean = False
    ''' <summary>
    ''' Read from the row when the column exists and raises Dirty through its setter, but neither
    ''' InsertData nor UpdataData writes it back.
    ''' </summary>
    Protected m_Changed As Boolean = False

    ''' <summary>
    ''' Raised by any real change through a setter and cleared by a successful load, insert or
    ''' update; a save does nothing unless this is True.
    ''' </summary>
    Protected m_Dirty As Boolean = False
    ''' <summary>
    ''' While True, setters still store values but do not raise m_Dirty, so filling the object from
    ''' a row is not seen as an edit.
    ''' </summary>
    Protected m_Loading As Boolean = False
    Protected m_Template As Boolean = False
    Protected m_TimeStamp As Date
    Protected m_DeletedTimeStamp As Date = Nothing

    ''' <summary>
    ''' Every date is sent to the database as text in this pattern, so any fraction of a second is
    ''' dropped.
    ''' </summary>
    Private Const sintDateFormat As String = "yyyy-MM-dd HH:mm:ss"

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The setter does not raise Dirty. Changing RefNo alone switches Save between INSERT and
    ''' UPDATE without making either one write.
    ''' </summary>
    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal Value As Long)
            m_RefNo = Value

        End Set
    End Property

    Public Property ClientNo() As Long
        Get
            Return m_ClientNo
        End Get
        Set(ByVal Value As Long)
            ' Every change-tracked setter below follows this pattern: assigning the value already
            ' held leaves Dirty untouched, and no assignment raises it during loading.
            If m_ClientNo <> Value Then
                m_ClientNo = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property DeadlineDate() As Date
        Get

            Return m_DeadLineDate

        End Get
        Set(ByVal Value As Date)
            If m_DeadLineDate <> Value Then
                m_DeadLineDate = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Deadline() As String
        Get

            Return m_Deadline

        End Get
        Set(ByVal Value As String)

            If m_Deadline <> Value Then
                m_Deadline = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Holds the Deadline as last loaded or saved, so callers can compare it with the current
    ''' Deadline to see whether it changed since then.
    ''' </summary>
    Public ReadOnly Property OldDeadlineValue() As String
        Get
            Return m_DeadlineOLD
        End Get
    End Property

    Public Property Status() As String
        Get

            Return m_Status

        End Get
        Set(ByVal Value As String)

            If m_Status <> Value Then
                m_Status = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Staff() As String
        Get

            Return m_Staff

        End Get
        Set(ByVal Value As String)

            If m_Staff <> Value Then
                m_Staff = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Holds Staff as last loaded or saved, refreshed alongside OldDeadlineValue.
    ''' </summary>
    Public ReadOnly Property OldStaff() As String
        Get
            Return m_OldStaff
        End Get
    End Property

    Public Property Priority() As String
        Get

            Return m_Priority

        End Get
        Set(ByVal Value As String)

            If m_Priority <> Value Then
                m_Priority = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Complete() As Boolean
        Get

            Return m_Complete

        End Get
        Set(ByVal Value As Boolean)

            If m_Complete <> Value Then
                m_Complete = Value
                ' Marking the task complete stamps today's date only if no completion date is held
                ' yet, so an earlier date set through DateComplete is kept. Clearing Complete also
                ' clears the date. This runs even while loading, but RowToClass writes the fields
                ' directly and never comes through here.
                If Value Then

                    If m_DateComplete = Nothing Then
                        m_DateComplete = Date.Today
                    End If

                Else
                    m_DateComplete = Nothing
                End If

                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property DateComplete() As Date
        Get

            Return m_DateComplete

        End Get
        Set(ByVal Value As Date)

            If m_DateComplete <> Value Then
                m_DateComplete = Value

                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Type() As String
        Get

            Return m_Type

        End Get
        Set(ByVal Value As String)

            If m_Type <> Value Then
                m_Type = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Service() As String
        Get

            Return m_Service

        End Get
        Set(ByVal Value As String)

            If m_Service <> Value Then
                m_Service = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property ID() As String
        Get

            Return m_ID

        End Get
        Set(ByVal Value As String)

            If m_ID <> Value Then
                m_ID = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set



    End Property

    Public Property Link() As Boolean
        Get

            Return m_Link

        End Get
        Set(ByVal Value As Boolean)

            If m_Link <> Value Then
                m_Link = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Delay() As String
        Get

            Return m_Delay

        End Get
        Set(ByVal Value As String)

            If m_Delay <> Value Then
                m_Delay = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Note() As String
        Get

            Return m_Note

        End Get
        Set(ByVal Value As String)

            If m_Note <> Value Then
                m_Note = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Changed() As Boolean
        Get

            Return m_Changed

        End Get
        Set(ByVal Value As Boolean)

            If m_Changed <> Value Then
                m_Changed = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Unlike the other settable properties, this one does not raise Dirty, and no column in the
    ''' insert or update is fed from it.
    ''' </summary>
    Public Property Template() As Boolean
        Get
            Return m_Template
        End Get
        Set(ByVal value As Boolean)
            m_Template = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only from outside. The only way to set it without a real edit is the two-argument
    ''' DataRow constructor.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get

    End Property

    Public Property EndTime() As Date
        Get

            Return m_EndTime

        End Get
        Set(ByVal Value As Date)

            If m_EndTime <> Value Then
                m_EndTime = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Description() As String
        Get

            Return m_Description

        End Get
        Set(ByVal Value As String)

            If m_Description <> Value Then
                m_Description = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property AllDayEvent() As Boolean
        Get

            Return m_AllDayEvent

        End Get
        Set(ByVal Value As Boolean)

            If m_AllDayEvent <> Value Then
                m_AllDayEvent = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Reminder() As Long
        Get

            Return m_Reminder

        End Get
        Set(ByVal Value As Long)

            If m_Reminder <> Value Then
                m_Reminder = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property SnoozeTime() As Date
        Get

            Return m_SnoozeTime

        End Get
        Set(ByVal Value As Date)

            If m_SnoozeTime <> Value Then
                m_SnoozeTime = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    Public Property Dismissed() As Boolean
        Get

            Return m_Dismissed

        End Get
        Set(ByVal Value As Boolean)

            If m_Dismissed <> Value Then
                m_Dismissed = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Set through here, this value is used by an insert, but an update always writes the current
    ''' time instead.
    ''' </summary>
    Public Property Timestamp() As Date
        Get
            Return m_TimeStamp
        End Get
        Set(ByVal value As Date)
            If m_TimeStamp <> value Then
                m_TimeStamp = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Any value other than Nothing makes an update write a deleted timestamp. The column receives
    ''' the current time at the save, not the value held here.
    ''' </summary>
    Public Property DeletedTimestamp() As Date
        Get
            Return m_DeletedTimeStamp
        End Get
        Set(ByVal value As Date)
            If m_DeletedTimeStamp <> value Then
                m_DeletedTimeStamp = value
                If Not m_Loading Then
                    m_Dirty = True
                End If

            End If

        End Set
    End Property


#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its initialiser, including RefNo 0, so the first Save of such an
    ''' object inserts, but only after at least one setter has raised Dirty.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal TaskRow As DataRow)

        Try

            ' Raising m_Loading around RowToClass keeps Dirty False, so a freshly built object
            ' reports no edits.
            m_Loading = True
            RowToClass(TaskRow)
            m_Loading = False
        Catch ex As Exception

            Throw
        End Try
    End Sub

    Public Sub New(ByVal TaskRow As DataRow, ByVal SetDirty As Boolean)

        Try

            m_Loading = True
            RowToClass(TaskRow)
            ' Set after RowToClass and before loading ends, so the caller's choice wins. Passing
            ' True lets a row copied from elsewhere be written on the next Save even though no
            ' setter ran.
            m_Dirty = SetDirty
            m_Loading = False
        Catch ex As Exception

            Throw
        End Try

    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Fetches the row with the given RefNo and overwrites every field from it. Returns False with
    ''' the fields left unchanged when no row matches, and True after a successful copy.
    ''' </summary>
    Public Function Load(ByVal pRefno As Long) As Boolean

        Dim blnRtnVal As Boolean = False

        ' The key is written into the SQL text as a number rather than passed as a parameter.
        Dim strSQL As String = String.Format("SELECT * FROM DeadLines WHERE RefNo = {0}", pRefno)

        Try

            m_Loading = True
            Dim dt As DataTable = Dac.ExecDataTable(strSQL)

            ' Only the first row is used. RefNo is the key the update also targets, so at most one
            ' row is expected.
            If dt.Rows.Count > 0 Then

                Dim DR As DataRow = dt.Rows(0)
                RowToClass(DR)
                m_Dirty = False
                blnRtnVal = True
            End If

        Catch ex As Exception
            blnRtnVal = False
            ' Loading is lowered before rethrowing, so a failed query does not leave later setters
            ' unable to raise Dirty.
            m_Loading = False
            Throw
        End Try

        m_Loading = False

        Return blnRtnVal
    End Function

    ''' <summary>
    ''' Returns the result of the insert or update. Both return True without touching the database
    ''' when nothing is dirty, so True does not mean a write happened.
    ''' </summary>
    Public Overloads Function Save(Optional ByVal UseTrans As Boolean = False) As Boolean

        Dim blnRtnVal As Boolean = False

        ' A zero RefNo is the only sign of a new task; a task loaded from a row with a null RefNo
        ' also reads as 0 and would be inserted.
        If m_RefNo = 0 Then
            blnRtnVal = InsertData(UseTrans)
        Else
            blnRtnVal = UpdataData(UseTrans)
        End If

        If blnRtnVal Then
            ' The old-value snapshots move only after success, so after a failed or thrown save
            ' OldDeadlineValue and OldStaff still show the last saved state.
            m_DeadlineOLD = m_Deadline
            m_OldStaff = m_Staff
        End If

        Return blnRtnVal

    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Builds the column list and the VALUES list side by side, so each column at position n pairs
    ''' with the placeholder at position n. The twenty parameters fill slots 0 to 19 in the same
    ''' order. A new column must be added to both builders and given a slot in the array.
    ''' </summary>
    Private Function InsertData(ByVal UseTrans As Boolean) As Boolean

        Dim blnRtnVal As Boolean = False

        Dim strSQL As New StringBuilder
        Dim strValues As New StringBuilder
        Dim params(19) As DbParameter
        Dim NewRefNo As Long = 0

        Try

            If m_Dirty Then

                strSQL.Append("INSERT INTO [DeadLines] (")
                strValues.Append(" VALUES(")
                strSQL.Append("[ClientNo], ")
                strValues.Append("@CN, ")
                params(0) = Dac.Parameter("@CN", m_ClientNo)

                strSQL.Append("[DeadlineDate], ")
                strValues.Append("@DLD, ")
                ' An "unassigned" status, in any letter case, stores no deadline date even when
                ' one is held. EndTime and SnoozeTime below follow the same rule.
                If m_DeadLineDate = Nothing OrElse m_Status.ToLower = "unassigned" Then
                    params(1) = Dac.Parameter("@DLD", DBNull.Value)
                Else
                    params(1) = Dac.Parameter("@DLD", Format(m_DeadLineDate, sintDateFormat))
                End If

                strSQL.Append("[Deadline], ")
                strValues.Append("@DL, ")
                ' Text fields that are empty or only spaces are stored as NULL. Each string field
                ' must not be Nothing here, or Trim throws.
                If String.IsNullOrEmpty(m_Deadline.Trim) Then
                    params(2) = Dac.Parameter("@DL", DBNull.Value)
                Else
                    params(2) = Dac.Parameter("@DL", m_Deadline)
                End If

                strSQL.Append("[Status], ")
                strValues.Append("@Status, ")
                If String.IsNullOrEmpty(m_Status.Trim) Then
                    params(3) = Dac.Parameter("@Status", DBNull.Value)
                Else
                    params(3) = Dac.Parameter("@Status", m_Status)
                End If

                strSQL.Append("[Staff], ")
                strValues.Append("@Staff, ")
                If String.IsNullOrEmpty(m_Staff.Trim) Then
                    params(4) = Dac.Parameter("@Staff", DBNull.Value)
                Else
                    params(4) = Dac.Parameter("@Staff", m_Staff)
                End If

                strSQL.Append("[Priority], ")
                strValues.Append("@Pri, ")
                If String.IsNullOrEmpty(m_Priority.Trim) Then
                    params(5) = Dac.Parameter("@Pri", DBNull.Value)
                Else
                    params(5) = Dac.Parameter("@Pri", m_Priority)
                End If

                strSQL.Append("[Complete], ")
                strValues.Append("@COMP, ")
                ' Boolean and Long fields such as this one are always written as held, with no
                ' NULL case.
                params(6) = Dac.Parameter("@COMP", m_Complete)

                strSQL.Append("[DateComplete], ")
                strValues.Append("@DC, ")
                If m_DateComplete = Nothing Then
                    params(7) = Dac.Parameter("@DC", DBNull.Value)
                Else
                    params(7) = Dac.Parameter("@DC", Format(m_DateComplete, sintDateFormat))
                End If

                strSQL.Append("[Type], ")
                strValues.Append("@Typ, ")
                If String.IsNullOrEmpty(m_Type.Trim) Then
                    params(8) = Dac.Parameter("@Typ", DBNull.Value)
                Else
                    params(8) = Dac.Parameter("@Typ", m_Type)
                End If

                strSQL.Append("[Service], ")
                strValues.Append("@SER, ")
                If String.IsNullOrEmpty(m_Service.Trim) Then
                    params(9) = Dac.Parameter("@SER", DBNull.Value)
                Else
                    params(9) = Dac.Parameter("@SER", m_Service)
                End If

                strSQL.Append("[ID], ")
                strValues.Append("@IID, ")
                If String.IsNullOrEmpty(m_ID.Trim) Then
                    params(10) = Dac.Parameter("@IID", DBNull.Value)
                Else
                    params(10) = Dac.Parameter("@IID", m_ID)
                End If

                strSQL.Append("[Link], ")
                strValues.Append("@Link, ")
                params(11) = Dac.Parameter("@Link", m_Link)

                strSQL.Append("[Delay], ")
                strValues.Append("@Delay, ")
                If String.IsNullOrEmpty(m_Delay.Trim) Then
                    params(12) = Dac.Parameter("@Delay", DBNull.Value)
                Else
                    params(12) = Dac.Parameter("@Delay", m_Delay)
                End If

                strSQL.Append("[EndTime], ")
                strValues.Append("@ETM, ")
                If m_DeadLineDate = Nothing OrElse m_Status.ToLower = "unassigned" Then
                    params(13) = Dac.Parameter("@ETM", DBNull.Value)
                Else
                    ' An end time missing or before the deadline is replaced with deadline plus 15
                    ' minutes. For example, a deadline of 09:00 with an end time of 08:30 is
                    ' written as 09:15, while an end time of 10:00 is kept.
                    If m_EndTime = Nothing OrElse m_EndTime < m_DeadLineDate Then
                        params(13) = Dac.Parameter("@ETM", Format(m_DeadLineDate.AddMinutes(15), sintDateFormat))
                    Else
                        params(13) = Dac.Parameter("@ETM", Format(m_EndTime, sintDateFormat))
                    End If

                End If

                strSQL.Append("[Note], ")
                strValues.Append("@Note, ")
                If String.IsNullOrEmpty(m_Note.Trim) Then
                    params(14) = Dac.Parameter("@Note", DBNull.Value)
                Else
                    params(14) = Dac.Parameter("@Note", m_Note)
                End If

                strSQL.Append("[AllDayEvent], ")
                strValues.Append("@ADE, ")
                params(15) = Dac.Parameter("@ADE", m_AllDayEvent)

                strSQL.Append("[Reminder], ")
                strValues.Append("@RMD, ")
                params(16) = Dac.Parameter("@RMD", m_Reminder)

                strSQL.Append("[SnoozeTime], ")
                strValues.Append("@SNT, ")
                ' With no snooze time held, the deadline itself is used as the snooze time. An
                ' "unassigned" status, or a deadline equal to MinValue, writes NULL instead.
                If m_SnoozeTime = Nothing OrElse m_Status.ToLower = "unassigned" Then
                    If m_DeadLineDate.Equals(DateTime.MinValue) OrElse m_Status.ToLower = "unassigned" Then
                        params(17) = Dac.Parameter("@SNT", DBNull.Value)

                    Else
                        params(17) = Dac.Parameter("@SNT", Format(m_DeadLineDate, sintDateFormat))
                    End If
                Else
                    params(17) = Dac.Parameter("@SNT", Format(m_SnoozeTime, sintDateFormat))
                End If

                strSQL.Append("[Dismissed], ")
                strValues.Append("@DISM, ")
                params(18) = Dac.Parameter("@DISM", m_Dismissed)

                strSQL.Append("[Timestamp]) ")
                strValues.Append("@TSTMP) ")

                ' A task with no timestamp, for example one built empty or loaded with a null
                ' Timestamp that became MinValue, is stamped with the current time. Otherwise the
                ' held timestamp is kept.
                If m_TimeStamp = Nothing Then
                    params(19) = Dac.Parameter("@TSTMP", Format(Now, sintDateFormat))
                Else
                    params(19) = Dac.Parameter("@TSTMP", Format(m_TimeStamp, sintDateFormat))

                End If

                strSQL.Append(strValues.ToString)

                If UseTrans Then
                    NewRefNo = Dac.ExecNonQueryParamWithTrans(strSQL.ToString, params)
                Else
                    NewRefNo = Dac.ExecNonQueryParam(strSQL.ToString, params)
                End If

                ' The returned value is taken as the new row's key. Any nonzero value counts as
                ' success and clears Dirty. Zero leaves RefNo at 0 and Dirty set and returns
                ' False, so the next Save tries the insert again.
                If NewRefNo Then
                    m_RefNo = NewRefNo
                    m_Dirty = False
                    blnRtnVal = True
                End If

            Else
                'Not dirty so return true
                blnRtnVal = True

            End If 'Dirty

        Catch ex As Exception
            blnRtnVal = False
            Throw
        End Try

        Return blnRtnVal

    End Function

    ''' <summary>
    ''' Rewrites every stored column of the row matching m_RefNo in one UPDATE with twenty-two
    ''' parameters, slots 0 to 21, the last one the key. Unlike the insert it also writes
    ''' DeletedTimestamp, and it always stamps Timestamp with the current time.
    ''' </summary>
    Private Function UpdataData(ByVal UseTrans As Boolean) As Boolean

        Dim blnRtnVal As Boolean = False

        Dim strSQL As New StringBuilder
        Dim paramsU(21) As DbParameter

        Try

            If m_Dirty Then

                strSQL.Append("UPDATE [DeadLines] SET ")

                strSQL.Append("[ClientNo] = @CN, ")
                paramsU(0) = Dac.Parameter("@CN", m_ClientNo)

                strSQL.Append("[DeadlineDate] = @DLD, ")
                If m_DeadLineDate = Nothing OrElse m_Status.ToLower = "unassigned" Then
                    paramsU(1) = Dac.Parameter("@DLD", DBNull.Value)
                Else
                    paramsU(1) = Dac.Parameter("@DLD", Format(m_DeadLineDate, sintDateFormat))
                End If


                strSQL.Append("[Deadline] = @DL, ")
                If String.IsNullOrEmpty(m_Deadline.Trim) Then
                    paramsU(2) = Dac.Parameter("@DL", DBNull.Value)
                Else
                    paramsU(2) = Dac.Parameter("@DL", m_Deadline)
                End If

                strSQL.Append("[Status] = @Status, ")
                If String.IsNullOrEmpty(m_Status.Trim) Then
                    paramsU(3) = Dac.Parameter("@Status", DBNull.Value)
                Else
                    paramsU(3) = Dac.Parameter("@Status", m_Status)
                End If

                strSQL.Append("[Staff] = @Staff, ")
                If String.IsNullOrEmpty(m_Staff.Trim) Then
                    paramsU(4) = Dac.Parameter("@Staff", DBNull.Value)
                Else
                    paramsU(4) = Dac.Parameter("@Staff", m_Staff)
                End If

                strSQL.Append("[Priority] = @Pri, ")
                If String.IsNullOrEmpty(m_Priority.Trim) Then
                    paramsU(5) = Dac.Parameter("@Pri", DBNull.Value)
                Else
                    paramsU(5) = Dac.Parameter("@Pri", m_Priority)
                End If

                strSQL.Append("[Complete] = @COMP, ")
                paramsU(6) = Dac.Parameter("@COMP", m_Complete)

                strSQL.Append("[DateComplete] = @DC, ")
                If m_DateComplete = Nothing Then
                    paramsU(7) = Dac.Parameter("@DC", DBNull.Value)
                Else
                    paramsU(7) = Dac.Parameter("@DC", Format(m_DateComplete, sintDateFormat))
                End If

                strSQL.Append("[Type] = @Type, ")
                If String.IsNullOrEmpty(m_Type.Trim) Then
                    paramsU(8) = Dac.Parameter("@Type", DBNull.Value)
                Else
                    paramsU(8) = Dac.Parameter("@Type", m_Type)
                End If

                strSQL.Append("[Service] = @SERV, ")
                If String.IsNullOrEmpty(m_Service.Trim) Then
                    paramsU(9) = Dac.Parameter("@SERV", DBNull.Value)
                Else
                    paramsU(9) = Dac.Parameter("@SERV", m_Service)
                End If

                strSQL.Append("[ID] = @ID, ")
                If String.IsNullOrEmpty(m_ID.Trim) Then
                    paramsU(10) = Dac.Parameter("@ID", DBNull.Value)
                Else
                    paramsU(10) = Dac.Parameter("@ID", m_ID)
                End If

                strSQL.Append("[Link] = @Link, ")
                paramsU(11) = Dac.Parameter("@Link", m_Link)

                strSQL.Append("[Delay] = @Delay, ")
                If String.IsNullOrEmpty(m_Delay.Trim) Then
                    paramsU(12) = Dac.Parameter("@Delay", DBNull.Value)
                Else
                    paramsU(12) = Dac.Parameter("@Delay", m_Delay)
                End If

                strSQL.Append("[EndTime] = @ETM, ")
                ' Only an "unassigned" status writes NULL here. Unlike the insert, a deadline
                ' equal to MinValue does not, and would yield an end time of MinValue plus 15
                ' minutes.
                If m_Status.ToLower = "unassigned" Then
                    paramsU(13) = Dac.Parameter("@ETM", DBNull.Value)
                Else
                    If m_EndTime = Nothing OrElse m_EndTime < m_DeadLineDate Then
                        paramsU(13) = Dac.Parameter("@ETM", Format(m_DeadLineDate.AddMinutes(15), sintDateFormat))
                    Else
                        paramsU(13) = Dac.Parameter("@ETM", Format(m_EndTime, sintDateFormat))
                    End If

                End If

                strSQL.Append("[Note] = @Note, ")
                If String.IsNullOrEmpty(m_Note.Trim) Then
                    paramsU(14) = Dac.Parameter("@Note", DBNull.Value)
                Else
                    paramsU(14) = Dac.Parameter("@Note", m_Note)
                End If

                strSQL.Append("[AllDayEvent] = @ADE, ")
                paramsU(15) = Dac.Parameter("@ADE", m_AllDayEvent)

                strSQL.Append("[Reminder] = @RMD, ")
                paramsU(16) = Dac.Parameter("@RMD", m_Reminder)

                strSQL.Append("[SnoozeTime] = @SNT, ")
                If m_SnoozeTime = Nothing OrElse m_Status.ToLower = "unassigned" Then
                    If m_DeadLineDate.Equals(DateTime.MinValue) OrElse m_Status.ToLower = "unassigned" Then
                        paramsU(17) = Dac.Parameter("@SNT", DBNull.Value)
                    Else
                        paramsU(17) = Dac.Parameter("@SNT", Format(m_DeadLineDate, sintDateFormat))
                    End If

                Else
                    paramsU(17) = Dac.Parameter("@SNT", Format(m_SnoozeTime, sintDateFormat))
                End If
                strSQL.Append("[Dismissed] = @DISM, ")

                paramsU(18) = Dac.Parameter("@DISM", m_Dismissed)

                strSQL.Append("[Timestamp] = @TSTMP, ")
                ' The held m_TimeStamp is ignored here, so every update records when it was saved.
                paramsU(19) = Dac.Parameter("@TSTMP", Format(Now, sintDateFormat))
                strSQL.Append("[DeletedTimestamp] = @DTSTMP ")

                If m_DeletedTimeStamp = Nothing Then
                    paramsU(20) = Dac.Parameter("@DTSTMP", DBNull.Value)
                Else
                    paramsU(20) = Dac.Parameter("@DTSTMP", Format(Now, sintDateFormat))
                End If

                ' No space follows the preceding parameter name only because the DeletedTimestamp
                ' fragment above ends with one; removing it would join the name to WHERE.
                strSQL.Append("WHERE [RefNo] = @RN")
                paramsU(21) = Dac.Parameter("@RN", m_RefNo)

                If UseTrans Then
                    ' The number of rows affected is not checked, so an update of a RefNo with no
                    ' matching row still clears Dirty and returns True.
                    Dac.ExecNonQueryParamWithTrans(strSQL.ToString, paramsU)
                Else
                    Dac.ExecNonQueryParam(strSQL.ToString, paramsU)
                End If


                ' Runs only after the task row is written, and only for these two types in any
                ' letter case. Only completion is pushed to the job stage; reopening a task leaves
                ' the job stage as it was.
                If m_Type.ToLower = "job stage" OrElse m_Type.ToLower = "deadline" Then
                    Dim js As clsJobStage = clsServiceManager.GetMatchingJobStageForTask(Me)
                    If js IsNot Nothing Then

                        If m_Complete Then

                            With js
                                ' The completion date is copied into both of the job stage's date
                                ' properties, so either one reads the task's completion date.
                                .Complete = m_Complete
                                .Date_Completed = m_DateComplete

                                'With params added 13 Dec 2017 to insert date completed
                                .DateComplete = m_DateComplete

                                ' Completion is credited to the signed-in user when there is one,
                                ' and otherwise to user number 1 under the name "Administrator".
                                If ClsUser.SystemUser IsNot Nothing Then
                                    .CompletedBy = ClsUser.SystemUser.RefNo
                                    .CompletedByName = ClsUser.sUserName
                                Else
                                    .CompletedBy = 1
                                    .CompletedByName = "Administrator"
                                End If
                                .Save(False)
                            End With
                        End If
                    End If
                End If

                ' Dirty clears only after both the task update and any job-stage save have
                ' finished. An exception from either leaves it set and is rethrown.
                m_Dirty = False
                blnRtnVal = True
            Else

                blnRtnVal = True
            End If

        Catch ex As Exception
            blnRtnVal = False
            Throw

        End Try

        Return blnRtnVal

    End Function

    ''' <summary>
    ''' Writes only ClientNo and a fresh timestamp for this RefNo, always through the transaction
    ''' variant. It ignores and leaves unchanged the Dirty flag, so a later Save still writes any
    ''' other pending edits.
    ''' </summary>
    Public Sub UpdateClientID()
        Dim strSQL As String
        Dim params(2) As DbParameter

        params(0) = Dac.Parameter("@CLIENTNO", Me.ClientNo)
        params(1) = Dac.Parameter("@TIMEST", Format(Now, sintDateFormat))
        params(2) = Dac.Parameter("@REFNO", Me.RefNo)

        strSQL = "UPDATE deadlines SET [clientno] = @CLIENTNO, [timestamp] = @TIMEST WHERE [refno] = @REFNO"

        Try
            Dac.ExecNonQueryParamWithTrans(strSQL, params)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Copies a DeadLines row into the fields directly, bypassing the setters, so Dirty is
    ''' untouched and the Complete setter's date stamping does not run. A Nothing row leaves every
    ''' field as it was.
    ''' </summary>
    Private Sub RowToClass(ByVal DR As DataRow)

        Try
            If DR IsNot Nothing Then

                'Set default in Vars above so as to ensure value if db value null
                m_RefNo = NzLong(DR("RefNo"), 0)
                m_ClientNo = NzLong(DR("ClientNo"), 0)
                ' A null deadline date becomes the time of loading, not MinValue, so a reloaded
                ' task with no deadline shows one again.
                m_DeadLineDate = NzDate(DR("DeadlineDate"), Now)
                m_Deadline = NzString(DR("Deadline"), "")
                ' The old-value snapshots are taken from the row itself, so OldDeadlineValue and
                ' OldStaff start equal to the current values.
                m_DeadlineOLD = m_Deadline
                m_Status = NzString(DR("Status"), "")
                m_Staff = NzString(DR("Staff"), "")
                m_OldStaff = m_Staff
                m_Priority = NzString(DR("Priority"), "")
                m_Complete = NzBoolean(DR("Complete"), False)

                ' A null completion date becomes MinValue, which equals Nothing, so the saves
                ' write it back as NULL.
                m_DateComplete = NzDate(DR("DateComplete"), Date.MinValue)
                m_Type = NzString(DR("Type"), "")
                m_Service = NzString(DR("Service"), "")
                m_ID = NzString(DR("ID"), "")
                m_Link = NzBoolean(DR("Link"), False)
                m_Delay = NzString(DR("Delay"), "")
                m_Note = NzString(DR("Note"), "")

                ' Columns from here on are checked before reading, so a row from a query that
                ' selects fewer columns still loads, with defaults for the absent ones.
                If DR.Table.Columns.Contains("Changed") Then
                    m_Changed = NzBoolean(DR("Changed"), False)
                Else
                    m_Changed = False
                End If

                If DR.Table.Columns.Contains("EndTime") Then
                    m_EndTime = NzDate(DR("EndTime"), m_DeadLineDate.AddMinutes(15))
                Else
                    m_EndTime = m_DeadLineDate.AddMinutes(15)
                End If

                ' Applies the same rule as the saves. A loaded end time before the deadline is
                ' reset to deadline plus 15 minutes. For example, an end of 08:00 against a 09:00
                ' deadline becomes 09:15, and this repeats on every load.
                If m_EndTime = Nothing OrElse m_EndTime < m_DeadLineDate Then
                    m_EndTime = m_DeadLineDate.AddMinutes(15)
                End If

                If DR.Table.Columns.Contains("Note") Then
                    ' Description is filled from the Note column, so both properties start with
                    ' the same text, and only Note is written back.
                    m_Description = NzString(DR("Note"), "")
                Else
                    m_Changed = False
                End If

                If DR.Table.Columns.Contains("AllDayEvent") Then
                    m_AllDayEvent = NzBoolean(DR("AllDayEvent"), False)
                Else
                    m_AllDayEvent = False
                End If

                If DR.Table.Columns.Contains("Reminder") Then
                    m_Reminder = NzLong(DR("Reminder"), 0)
                Else
                    m_Reminder = 0
                End If

                If DR.Table.Columns.Contains("SnoozeTime") Then
                    m_SnoozeTime = NzDate(DR("SnoozeTime"), m_DeadLineDate)
                Else
                    m_SnoozeTime = m_DeadLineDate
                End If

                If DR.Table.Columns.Contains("Dismissed") Then
                    m_Dismissed = NzBoolean(DR("Dismissed"), False)
                Else
                    m_Dismissed = False
                End If

                If DR.Table.Columns.Contains("Timestamp") Then
                    ' A null or absent timestamp leaves MinValue, which counts as Nothing, so an
                    ' insert of this task will stamp the current time.
                    m_TimeStamp = NzDate(DR("Timestamp"), Date.MinValue)
                Else
                    m_TimeStamp = Nothing
                End If

                If DR.Table.Columns.Contains("DeletedTimeStamp") Then
                    ' A null or absent deleted timestamp leaves MinValue, which the update writes
                    ' as NULL.
                    m_DeletedTimeStamp = NzDate(DR("DeletedTimeStamp"), Date.MinValue)
                Else
                    m_DeletedTimeStamp = Nothing
                End If

            End If

        Catch ex As Exception
            Throw 'Will pass error on up the chain where bug handler below will catch and report
        End Try
    End Sub

#End Region

End Class
