' Holds one job stage row of the JobStages table in memory, tracks changes to it, and reads and
' writes that row through the Dac data layer. Instances are built in one of three ways. A DataRow
' or Load goes through RowToClass with the loading flag set. The default-stage constructor runs
' TransformDefault, which works out the deadline date from a default stage, the service and
' sometimes a ClientStore column, then marks the stage dirty. Property setters raise m_Dirty only
' when the value changes and no load is running, and the Dirty getter also picks up changes held
' by the GUID holder. Save inserts when RefNo is zero and updates otherwise, and a save with
' nothing dirty returns True without touching the database.
Imports System.Text
Imports DAC_DAL

''' <summary>
''' Keeps one stage's column values in private fields. The public properties are the change-tracked
''' surface, while RowToClass, TransformDefault and Clone write the fields directly, so they never
''' raise the dirty flag through a setter.
''' </summary>
Public Class clsJobStage
    ''' <summary>
    ''' Primary key of the JobStages row. Zero means the stage has not been stored, and Save uses
    ''' that to choose InsertData over UpdataData. It is set only by RowToClass, a successful insert
    ''' or Clone.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_ClientNo As Long = 0
    ''' <summary>
    ''' Holds this stage's GUID strings. Its own Dirty flag is merged into this class's Dirty
    ''' getter, and both save paths write an empty GUID as N/A.
    ''' </summary>
    Private m_OtherGUIDs As New clsOTHERGUIDs

    ''' <summary>
    ''' The unset value is the Date default, which equals Date.MinValue, so a null DeadlineDate
    ''' loaded by RowToClass also counts as unset. The property getter then reports today while Save
    ''' writes DBNull.
    ''' </summary>
    Private m_DeadLineDate As Date = Nothing
    Private m_Deadline As String = String.Empty
    ''' <summary>
    ''' Deadline text as last loaded or saved. RowToClass and a successful Save copy m_Deadline here
    ''' and Clone resets it to Nothing, so a caller can compare it with Deadline to see whether the
    ''' description changed.
    ''' </summary>
    Private m_DeadlineOLD As String = Nothing
    Private m_Status As String = String.Empty
    Private m_Staff As String = String.Empty
    Private m_Priority As String = String.Empty
    Private m_Complete As Boolean = False
    Private m_DateComplete As Date? = Nothing
    Private m_Type As String = String.Empty
    Private m_Service As String = String.Empty
    Private m_ID As String = String.Empty
    Private m_Link As Boolean = False
    Private m_Delay As String = String.Empty
    Private m_Note As String = String.Empty
    ''' <summary>
    ''' Zero means nobody completed the stage; both save paths write DBNull for zero.
    ''' </summary>
    Private m_CompletedBy As Long
    ''' <summary>
    ''' Filled only when the row carries a CompletedByName column, as the row read by Load does
    ''' through its join. Neither save path writes it back.
    ''' </summary>
    Private m_CompletedByName As String
    ''' <summary>
    ''' Loaded from the Date_Completed column but not sent on save; both save paths fill that column
    ''' from m_DateComplete instead.
    ''' </summary>
    Private m_Date_Completed As Date = Nothing
    Private m_ServiceRefno As Long
    Private m_JobStagesHeaderID As Long
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' True while RowToClass runs from Load or the DataRow constructor. Every change-tracked setter
    ''' checks it, so filling an object does not mark it dirty.
    ''' </summary>
    Private m_Loading As Boolean = False
    ''' <summary>
    ''' Template, Ordinal and Days are plain values: their setters never mark the stage dirty and
    ''' neither save path writes them.
    ''' </summary>
    Private m_Template As Boolean = False
    Private m_Ordinal As Long = 0
    Private m_Days As Long = 0
    ''' <summary>
    ''' Copied from the default stage's DateKey by TransformDefault and saved as it is; there it
    ''' chose how the deadline date was derived.
    ''' </summary>
    Private m_DateKey As Long = 0
    ''' <summary>
    ''' Status held before the most recent change made through the Status setter; the Complete
    ''' setter restores it when a stage is un-completed.
    ''' </summary>
    Private m_OldStatus As String = String.Empty

    ''' <summary>
    ''' Status strings that the Complete setter and RowToClass switch between. sComplete is also
    ''' used as the column name of the Complete flag in RowToClass.
    ''' </summary>
    Private Const sInprogress As String = "In Progress"
    Private Const sComplete As String = "Complete"

    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property
    ''' <summary>
    ''' Each tracked setter follows the same rule: assign and mark dirty only when the value differs
    ''' and no load is running, so writing the same value back leaves a clean stage clean.
    ''' </summary>
    Public Property ClientNo() As Long
        Get
            Return m_ClientNo
        End Get
        Set(ByVal value As Long)
            If m_ClientNo <> value Then
                m_ClientNo = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public ReadOnly Property GUIDs() As clsOTHERGUIDs
        Get
            Return m_OtherGUIDs
        End Get
    End Property
    ''' <summary>
    ''' The getter falls back to Date.Today when no deadline date is stored, so a reader never sees
    ''' the default date. Setting a value equal to the stored one changes nothing.
    ''' </summary>
    Public Property DeadlineDate() As Date
        Get
            If m_DeadLineDate = Nothing Then
                Return Date.Today
            Else
                Return m_DeadLineDate
            End If
        End Get
        Set(ByVal value As Date)
            If m_DeadLineDate <> value Then
                m_DeadLineDate = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    ''' <summary>
    ''' On save this text is passed through clsServiceManager.PostFixDeadlineDescription together
    ''' with the deadline date, and RowToClass applies the same call to the loaded text.
    ''' </summary>
    Public Property Deadline() As String
        Get
            Return m_Deadline
        End Get
        Set(ByVal value As String)
            If m_Deadline <> value Then
                m_Deadline = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public ReadOnly Property OldDeadlineValue() As String
        Get
            Return m_DeadlineOLD
        End Get
    End Property
    ''' <summary>
    ''' A real change moves the previous status into m_OldStatus before assigning. For example,
    ''' setting Waiting over In Progress leaves m_OldStatus as In Progress.
    ''' </summary>
    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal value As String)
            If m_Status <> value Then
                m_OldStatus = m_Status
                m_Status = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property Staff() As String
        Get
            Return m_Staff
        End Get
        Set(ByVal value As String)
            If m_Staff <> value Then
                m_Staff = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property Priority() As String
        Get
            Return m_Priority
        End Get
        Set(ByVal value As String)
            If m_Priority <> value Then
                m_Priority = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    ''' <summary>
    ''' Completing forces Status to Complete without touching m_OldStatus. Un-completing restores
    ''' m_OldStatus, falling back to In Progress when that is empty or itself Complete. Example: a
    ''' row loaded with Status Waiting has m_OldStatus Waiting; Complete True gives Complete, then
    ''' Complete False gives Waiting again.
    ''' </summary>
    Public Property Complete() As Boolean
        Get
            Return m_Complete
        End Get
        Set(ByVal value As Boolean)
            If m_Complete <> value Then
                m_Complete = value
                If value Then
                    m_Status = sComplete

                Else

                    If String.IsNullOrEmpty(m_OldStatus) Then
                        m_Status = sInprogress
                    Else

                        If m_OldStatus = sComplete Then
                            m_Status = sInprogress
                        Else
                            m_Status = m_OldStatus
                        End If

                    End If

                End If
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Clearing a stored date takes the first branch. Any other value goes to the second branch,
    ''' and that includes Nothing when nothing is stored. There a missing current date alone is
    ''' enough to assign and mark dirty.
    ''' </summary>
    Public Property DateComplete() As Date?
        Get
            Return m_DateComplete
        End Get
        Set(ByVal value As Date?)
            If Not value.HasValue AndAlso m_DateComplete.HasValue Then

                m_DateComplete = Nothing
                If Not m_Loading Then m_Dirty = True
            Else
                If Not m_DateComplete.HasValue OrElse m_DateComplete <> value Then
                    m_DateComplete = value
                    If Not m_Loading Then m_Dirty = True
                End If


            End If

        End Set
    End Property

    Public Property Type() As String
        Get
            Return m_Type
        End Get
        Set(ByVal value As String)
            If m_Type <> value Then
                m_Type = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property Service() As String
        Get
            Return m_Service
        End Get
        Set(ByVal value As String)
            If m_Service <> value Then
                m_Service = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            If m_ID <> value Then
                m_ID = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property Link() As Boolean
        Get
            Return m_Link
        End Get
        Set(ByVal value As Boolean)
            If m_Link <> value Then
                m_Link = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property Delay() As String
        Get
            Return m_Delay
        End Get
        Set(ByVal value As String)
            If m_Delay <> value Then
                m_Delay = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property Note() As String
        Get
            Return m_Note
        End Get
        Set(ByVal value As String)
            If m_Note <> value Then
                m_Note = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    ''' <summary>
    ''' Set without a change check and without marking dirty; Clone always resets it to False.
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
    ''' Reading Dirty copies a pending GUID change into m_Dirty, so once the GUID holder is dirty
    ''' this stays True until a save clears both flags. Setting it False does not clear the GUID
    ''' flag, so the next read can turn it True again.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            If m_OtherGUIDs.Dirty Then m_Dirty = True
            Return m_Dirty
        End Get
        Set(ByVal value As Boolean)
            m_Dirty = value
        End Set
    End Property
    Public Property CompletedBy() As Long
        Get
            Return m_CompletedBy
        End Get
        Set(value As Long)
            If m_CompletedBy <> value Then
                m_CompletedBy = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Typed Object but stored in a String field, so the assigned value is converted to text on
    ''' assignment. The setter does not mark the stage dirty.
    ''' </summary>
    Public Property CompletedByName As Object
        Get
            Return m_CompletedByName
        End Get
        Set(value As Object)
            m_CompletedByName = value
        End Set
    End Property
    Public Property Date_Completed() As Date
        Get
            Return m_Date_Completed
        End Get
        Set(ByVal value As Date)
            If m_Date_Completed <> value Then
                m_Date_Completed = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property

    Public Property ServiceRefNo() As Long
        Get
            Return m_ServiceRefno
        End Get
        Set(value As Long)
            If m_ServiceRefno <> value Then
                m_ServiceRefno = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property JobStagesHeaderID() As Long
        Get
            Return m_JobStagesHeaderID
        End Get
        Set(value As Long)
            If m_JobStagesHeaderID <> value Then
                m_JobStagesHeaderID = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property DateKey() As Long
        Get
            Return m_DateKey
        End Get
        Set(value As Long)
            If m_DateKey <> value Then
                m_DateKey = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property Ordinal() As Long
        Get
            Return m_Ordinal
        End Get
        Set(ByVal value As Long)
            m_Ordinal = value
        End Set
    End Property
    Public Property Days() As Long
        Get
            Return m_Days
        End Get
        Set(value As Long)
            m_Days = value
        End Set
    End Property

#Region "Constructors / Destructor"

    'WE WANT TO BE SURE TO CALL THE SUB NEW WITH THE ADD NEW OPTION 
    Public Sub New()
        'default constructor
    End Sub
    ''' <summary>
    ''' Builds an unsaved stage from a default stage. RefNo stays zero and TransformDefault marks
    ''' the stage dirty, so a later Save inserts it. Any failure in TransformDefault, such as a
    ''' client date that is not filled in, reaches the caller unchanged.
    ''' </summary>
    Public Sub New(pClientRefNo As Long, pService As clsService, pDefStage As clsDefaultJobStage)
        'Create a Job stage for the client and service refno, with the passed default Job Stage
        Try
            TransformDefault(pClientRefNo, pService, pDefStage)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Fills the stage from a row the caller has already read, with the loading flag set so nothing
    ''' is marked dirty. The row must hold every column RowToClass reads unconditionally; the GUID
    ''' and CompletedByName columns are optional.
    ''' </summary>
    Public Sub New(JobStageRow As DataRow)
        Try
            m_Loading = True
            RowToClass(JobStageRow)
            m_Loading = False
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "Main Subs"
    ''' <summary>
    ''' Reads one JobStages row by RefNo and returns True only when a row was found. With no
    ''' matching row the object keeps its previous state and the result is False. On an exception
    ''' the loading flag is reset before rethrowing.
    ''' </summary>
    Public Function Load(pRefno As Long) As Boolean
        Load = False
        ' The LEFT JOIN keeps stages whose Completed_By has no matching user; their
        ' CompletedByName comes back null and RowToClass turns it into empty text.
        Dim sSQl As String = String.Format("SELECT JS.*,SU.[Name] As CompletedByName FROM JobStages AS JS LEFT JOIN SYS_USER AS SU ON JS.[Completed_By] = SU.RefNo WHERE JS.RefNo = {0}" _
                                           , pRefno)
        Try
            m_Loading = True
            Dim dt As DataTable = Dac.ExecDataTable(sSQl)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.Rows(0)
                RowToClass(dr)
                ' Clears the stage's own flag after RowToClass; the GUID holder's flag is reset
                ' inside RowToClass itself.
                m_Dirty = False
                Load = True

            End If
        Catch ex As Exception
            Load = False
            m_Loading = False
            Throw

        End Try
        m_Loading = False

    End Function
    ''' <summary>
    ''' Chooses insert or update by RefNo and passes UseTrans through, which picks the Dac method
    ''' with WithTrans in its name instead of the plain one.
    ''' </summary>
    Public Function Save(Optional ByVal UseTrans As Boolean = False) As Boolean
        Save = False
        If m_RefNo = 0 Then
            Save = InsertData(UseTrans)
        Else
            Save = UpdataData(UseTrans)
        End If

        ' The old deadline value follows the current one only when Save returns True, and that
        ' includes the case where nothing was dirty.
        If Save Then m_DeadlineOLD = m_Deadline

    End Function

    ''' <summary>
    ''' Builds the column list and the VALUES list in step, one named parameter per column, then
    ''' runs the statement. Empty or whitespace-only strings go in as DBNull, empty GUIDs as N/A,
    ''' and the PMSet column gets the literal True. The Dac call's result is taken as the new RefNo;
    ''' a zero result leaves the stage dirty and returns False.
    ''' </summary>
    Private Function InsertData(ByVal UseTrans As Boolean) As Boolean
        InsertData = False
        Dim sFields As New StringBuilder
        Dim sValues As New StringBuilder
        Dim NewRefNo As Long = 0
        ' Slots 0 to 24 hold the 25 parameters. Slot 21 belongs to @DCC and is filled in the
        ' DateComplete step, although its column and placeholder are added further down.
        Dim lParams(24) As System.Data.Common.DbParameter

        Try
            ' This tests the Dirty property, so a change made only to the GUIDs is also
            ' written. When nothing has changed the method returns True without touching the
            ' database.
            If Dirty Then
                sFields.Append("INSERT INTO [JobStages] (")
                sValues.Append(" VALUES(")

                sFields.Append("[ClientNo], ")
                sValues.Append("@CN, ")
                lParams(0) = Dac.Parameter("@CN", m_ClientNo)

                sFields.Append("[GUIDCT],")
                sValues.Append("@GCT,")
                If String.IsNullOrEmpty(m_OtherGUIDs.CT) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(1) = Dac.Parameter("@GCT", "N/A")
                Else
                    lParams(1) = Dac.Parameter("@GCT", m_OtherGUIDs.CT)
                End If

                sFields.Append("[GUIDAP],")
                sValues.Append("@GAP,")
                If String.IsNullOrEmpty(m_OtherGUIDs.AP) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(2) = Dac.Parameter("@GAP", "N/A")
                Else
                    lParams(2) = Dac.Parameter("@GAP", m_OtherGUIDs.AP)
                End If
                sFields.Append("[GUIDPay],")
                sValues.Append("@GPAY,")
                If String.IsNullOrEmpty(m_OtherGUIDs.Pay) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(3) = Dac.Parameter("@GPAY", "N/A")
                Else
                    lParams(3) = Dac.Parameter("@GPAY", m_OtherGUIDs.Pay)
                End If
                sFields.Append("[GUIDTRUSTS],")
                sValues.Append("@GTRUST,")
                If String.IsNullOrEmpty(m_OtherGUIDs.Trusts) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(4) = Dac.Parameter("@GTRUST", "N/A")
                Else
                    lParams(4) = Dac.Parameter("@GTRUST", m_OtherGUIDs.Trusts)
                End If

                sFields.Append("[GUIDP11D],")
                sValues.Append("@GP11D,")
                If String.IsNullOrEmpty(m_OtherGUIDs.P11D) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(5) = Dac.Parameter("@GP11D", "N/A")
                Else
                    lParams(5) = Dac.Parameter("@GP11D", m_OtherGUIDs.P11D)
                End If

                sFields.Append("[GUIDTAX],")
                sValues.Append("@GTAX,")
                If String.IsNullOrEmpty(m_OtherGUIDs.TAX) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(6) = Dac.Parameter("@GTAX", "N/A")
                Else
                    lParams(6) = Dac.Parameter("@GTAX", m_OtherGUIDs.TAX)
                End If

                sFields.Append("[DeadlineDate], ")
                sValues.Append("@DLD, ")
                ' Nothing here is the Date default, so an unset or MinValue deadline date goes in
                ' as DBNull rather than as the today's date the property would report.
                If m_DeadLineDate = Nothing Then
                    lParams(7) = Dac.Parameter("@DLD", DBNull.Value)
                Else
                    ' Sent as text in yyyy-MM-dd HH:mm:ss form; the update path sends the Date
                    ' value itself for this column.
                    lParams(7) = Dac.Parameter("@DLD", Format(m_DeadLineDate, "yyyy-MM-dd HH:mm:ss"))
                End If

                sFields.Append("[Deadline], ")
                sValues.Append("@DL, ")
                ' Whitespace-only text counts as empty. A non-empty description is stored after
                ' PostFixDeadlineDescription combines it with the deadline date, while m_Deadline
                ' itself is left as it is.
                If String.IsNullOrEmpty(m_Deadline.Trim) Then
                    lParams(8) = Dac.Parameter("@DL", DBNull.Value)
                Else
                    lParams(8) = Dac.Parameter("@DL", clsServiceManager.PostFixDeadlineDescription(m_Deadline, m_DeadLineDate))
                End If

                sFields.Append("[Status], ")
                sValues.Append("@Status, ")
                If String.IsNullOrEmpty(m_Status.Trim) Then
                    lParams(9) = Dac.Parameter("@Status", DBNull.Value)
                Else
                    lParams(9) = Dac.Parameter("@Status", m_Status)
                End If

                sFields.Append("[Staff], ")
                sValues.Append("@Staff, ")
                If String.IsNullOrEmpty(m_Staff.Trim) Then
                    lParams(10) = Dac.Parameter("@Staff", DBNull.Value)
                Else
                    lParams(10) = Dac.Parameter("@Staff", m_Staff)
                End If

                sFields.Append("[Priority], ")
                sValues.Append("@Pri, ")
                If String.IsNullOrEmpty(m_Priority.Trim) Then
                    lParams(11) = Dac.Parameter("@Pri", DBNull.Value)
                Else
                    lParams(11) = Dac.Parameter("@Pri", m_Priority)
                End If

                sFields.Append("[Complete], ")
                sValues.Append("@COMP, ")
                ' Booleans are always written; Complete and Link have no null case.
                lParams(12) = Dac.Parameter("@COMP", m_Complete)

                sFields.Append("[DateComplete], ")
                sValues.Append("@DC, ")
                ' A missing or MinValue completion date nulls both DateComplete and
                ' Date_Completed. Otherwise both get the same formatted text, so it is
                ' m_DateComplete, not m_Date_Completed, that reaches the Date_Completed column.
                If m_DateComplete Is Nothing OrElse m_DateComplete = Date.MinValue Then
                    lParams(13) = Dac.Parameter("@DC", DBNull.Value)
                    lParams(21) = Dac.Parameter("@DCC", DBNull.Value)
                Else
                    lParams(13) = Dac.Parameter("@DC", Format(m_DateComplete, "yyyy-MM-dd HH:mm:ss"))
                    lParams(21) = Dac.Parameter("@DCC", Format(m_DateComplete, "yyyy-MM-dd HH:mm:ss"))
                End If

                sFields.Append("[Type], ")
                sValues.Append("@Typ, ")
                If String.IsNullOrEmpty(m_Type.Trim) Then
                    lParams(14) = Dac.Parameter("@Typ", DBNull.Value)
                Else
                    lParams(14) = Dac.Parameter("@Typ", m_Type)
                End If

                sFields.Append("[Service], ")
                sValues.Append("@SER, ")
                If String.IsNullOrEmpty(m_Service.Trim) Then
                    lParams(15) = Dac.Parameter("@SER", DBNull.Value)
                Else
                    lParams(15) = Dac.Parameter("@SER", m_Service)
                End If

                sFields.Append("[ID], ")
                sValues.Append("@IID, ")
                If String.IsNullOrEmpty(m_ID.Trim) Then
                    lParams(16) = Dac.Parameter("@IID", DBNull.Value)
                Else
                    lParams(16) = Dac.Parameter("@IID", m_ID)
                End If

                sFields.Append("[Link], ")
                sValues.Append("@Link, ")
                lParams(17) = Dac.Parameter("@Link", m_Link)

                sFields.Append("[Delay], ")
                sValues.Append("@Delay, ")
                If String.IsNullOrEmpty(m_Delay.Trim) Then
                    lParams(18) = Dac.Parameter("@Delay", DBNull.Value)
                Else
                    lParams(18) = Dac.Parameter("@Delay", m_Delay)
                End If

                sFields.Append("[Completed_By], ")
                sValues.Append("@COMPBY, ")
                If m_CompletedBy = 0 Then
                    lParams(19) = Dac.Parameter("@COMPBY", DBNull.Value)
                Else
                    lParams(19) = Dac.Parameter("@COMPBY", m_CompletedBy)
                End If

                sFields.Append("[Notes], ")
                sValues.Append("@Note, ")
                If String.IsNullOrEmpty(m_Note.Trim) Then
                    lParams(20) = Dac.Parameter("@Note", DBNull.Value)
                Else
                    lParams(20) = Dac.Parameter("@Note", m_Note)
                End If

                ' Only the placeholder is added here; its value was put in slot 21 with
                ' DateComplete.
                sFields.Append("[Date_Completed], ")
                sValues.Append("@DCC, ")

                sFields.Append("[ServiceRefno], ")
                sValues.Append("@SREFNO, ")
                lParams(22) = Dac.Parameter("@SREFNO", m_ServiceRefno)

                sFields.Append("[JobStagesHeaderID], ")
                sValues.Append("@JSHID, ")
                lParams(23) = Dac.Parameter("@JSHID", m_JobStagesHeaderID)

                sFields.Append("[DateKey], ")
                sValues.Append("@DateKey, ")
                lParams(24) = Dac.Parameter("@DateKey", m_DateKey)

                ' PMSet is the last column, so it closes both lists, and its value is a literal in
                ' the SQL rather than a parameter.
                sFields.Append("[PMSet])")
                sValues.Append("True)")

                ' Appends the VALUES text to the column text to form a single INSERT statement.
                sFields.Append(sValues.ToString)

                If Not UseTrans Then
                    NewRefNo = Dac.ExecNonQueryParam(sFields.ToString, lParams)
                Else
                    NewRefNo = Dac.ExecNonQueryParamWithTrans(sFields.ToString, lParams)

                End If


                ' Both dirty flags are cleared only after a non-zero result, so after a failed
                ' insert the changes are still pending and can be saved again.
                If NewRefNo <> 0 Then
                    m_RefNo = NewRefNo
                    m_Dirty = False
                    m_OtherGUIDs.Dirty = m_Dirty
                    Return True
                End If
            Else
                Return True 'not dirty so nothing has changed so we say it saved ok. 
            End If
        Catch
            InsertData = False
            Throw
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Writes every column back by RefNo with the same DBNull and N/A rules as the insert, but
    ''' without PMSet. Once the Dac call returns without throwing, both dirty flags are cleared and
    ''' True is returned; the result of the call is not checked.
    ''' </summary>
    Private Function UpdataData(ByVal UseTrans As Boolean) As Boolean
        UpdataData = False
        Dim sFields As New StringBuilder
        ' Slots 0 to 24 mirror the insert, and slot 25 carries the RefNo for the WHERE clause.
        Dim lParams(25) As System.Data.Common.DbParameter

        Try
            ' As in the insert, this tests the Dirty property, so GUID-only changes count.
            If Dirty Then
                sFields.Append("UPDATE [JobStages] SET ")
                sFields.Append("[ClientNo] = @CN, ")
                lParams(0) = Dac.Parameter("@CN", m_ClientNo)

                sFields.Append("[GUIDCT] = @GCT,")
                If String.IsNullOrEmpty(m_OtherGUIDs.CT) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(1) = Dac.Parameter("@GCT", "N/A")
                Else
                    lParams(1) = Dac.Parameter("@GCT", m_OtherGUIDs.CT)
                End If
                sFields.Append("[GUIDAP] = @GAP,")
                If String.IsNullOrEmpty(m_OtherGUIDs.AP) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(2) = Dac.Parameter("@GAP", "N/A")
                Else
                    lParams(2) = Dac.Parameter("@GAP", m_OtherGUIDs.AP)
                End If
                sFields.Append("[GUIDPay] = @GPAY,")
                If String.IsNullOrEmpty(m_OtherGUIDs.Pay) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(3) = Dac.Parameter("@GPAY", "N/A")
                Else
                    lParams(3) = Dac.Parameter("@GPAY", m_OtherGUIDs.Pay)
                End If

                sFields.Append("[GUIDTRUSTS] = @GTRUST,")
                If String.IsNullOrEmpty(m_OtherGUIDs.Trusts) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(4) = Dac.Parameter("@GTRUST", "N/A")
                Else
                    lParams(4) = Dac.Parameter("@GTRUST", m_OtherGUIDs.Trusts)
                End If
                sFields.Append("[GUIDP11D] = @GP11D,")
                If String.IsNullOrEmpty(m_OtherGUIDs.P11D) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(5) = Dac.Parameter("@GP11D", "N/A")
                Else
                    lParams(5) = Dac.Parameter("@GP11D", m_OtherGUIDs.P11D)
                End If

                sFields.Append("[GUIDTAX] = @GTAX,")
                If String.IsNullOrEmpty(m_OtherGUIDs.TAX) Then
                    'dont want to save Empty GUIDs, so we save N/A
                    lParams(6) = Dac.Parameter("@GTAX", "N/A")
                Else
                    lParams(6) = Dac.Parameter("@GTAX", m_OtherGUIDs.TAX)
                End If

                sFields.Append("[DeadlineDate] = @DLD, ")
                If m_DeadLineDate = Nothing Then
                    lParams(7) = Dac.Parameter("@DLD", DBNull.Value)
                Else
                    ' Passed as a Date value here, unlike the formatted text the insert sends for
                    ' the same column.
                    lParams(7) = Dac.Parameter("@DLD", m_DeadLineDate)
                End If

                sFields.Append("[Deadline] = @DL, ")
                If String.IsNullOrEmpty(m_Deadline.Trim) Then
                    lParams(8) = Dac.Parameter("@DL", DBNull.Value)
                Else
                    lParams(8) = Dac.Parameter("@DL", clsServiceManager.PostFixDeadlineDescription(m_Deadline, m_DeadLineDate))
                End If

                sFields.Append("[Status] = @Status, ")
                If String.IsNullOrEmpty(m_Status.Trim) Then
                    lParams(9) = Dac.Parameter("@Status", DBNull.Value)
                Else
                    lParams(9) = Dac.Parameter("@Status", m_Status)
                End If

                sFields.Append("[Staff] = @Staff, ")
                If String.IsNullOrEmpty(m_Staff.Trim) Then
                    lParams(10) = Dac.Parameter("@Staff", DBNull.Value)
                Else
                    lParams(10) = Dac.Parameter("@Staff", m_Staff)
                End If

                sFields.Append("[Priority] = @Pri, ")
                If String.IsNullOrEmpty(m_Priority.Trim) Then
                    lParams(11) = Dac.Parameter("@Pri", DBNull.Value)
                Else
                    lParams(11) = Dac.Parameter("@Pri", m_Priority)
                End If

                sFields.Append("[Complete] = @COMP, ")
                lParams(12) = Dac.Parameter("@COMP", m_Complete)

                sFields.Append("[DateComplete] = @DC, ")
                If m_DateComplete Is Nothing OrElse m_DateComplete = Date.MinValue Then
                    lParams(13) = Dac.Parameter("@DC", DBNull.Value)
                    lParams(21) = Dac.Parameter("@DCC", DBNull.Value)
                Else
                    lParams(13) = Dac.Parameter("@DC", Format(m_DateComplete, "yyyy-MM-dd HH:mm:ss"))
                    lParams(21) = Dac.Parameter("@DCC", Format(m_DateComplete, "yyyy-MM-dd HH:mm:ss"))
                End If
                sFields.Append("[Type] = @Typ, ")

                If String.IsNullOrEmpty(m_Type.Trim) Then
                    lParams(14) = Dac.Parameter("@Typ", DBNull.Value)
                Else
                    lParams(14) = Dac.Parameter("@Typ", m_Type)
                End If

                sFields.Append("[Service] = @SER, ")
                If String.IsNullOrEmpty(m_Service.Trim) Then
                    lParams(15) = Dac.Parameter("@SER", DBNull.Value)
                Else
                    lParams(15) = Dac.Parameter("@SER", m_Service)
                End If

                sFields.Append("[ID] = @IID, ")
                If String.IsNullOrEmpty(m_ID.Trim) Then
                    lParams(16) = Dac.Parameter("@IID", DBNull.Value)
                Else
                    lParams(16) = Dac.Parameter("@IID", m_ID)
                End If

                sFields.Append("[Link] = @Link, ")
                lParams(17) = Dac.Parameter("@Link", m_Link)

                sFields.Append("[Delay] = @Delay, ")
                If String.IsNullOrEmpty(m_Delay.Trim) Then
                    lParams(18) = Dac.Parameter("@Delay", DBNull.Value)
                Else
                    lParams(18) = Dac.Parameter("@Delay", m_Delay)
                End If

                sFields.Append("[Completed_By] = @COMPBY, ")
                If m_CompletedBy = 0 Then
                    lParams(19) = Dac.Parameter("@COMPBY", DBNull.Value)
                Else
                    lParams(19) = Dac.Parameter("@COMPBY", m_CompletedBy)
                End If
                sFields.Append("[Notes] = @Note, ")
                If String.IsNullOrEmpty(m_Note.Trim) Then
                    lParams(20) = Dac.Parameter("@Note", DBNull.Value)
                Else
                    lParams(20) = Dac.Parameter("@Note", m_Note)
                End If

                sFields.Append("[Date_Completed] = @DCC, ")

                sFields.Append("[ServiceRefno] = @SREFNO, ")
                lParams(22) = Dac.Parameter("@SREFNO", m_ServiceRefno)

                sFields.Append("[JobStagesHeaderID] = @JSHID, ")
                lParams(23) = Dac.Parameter("@JSHID", m_JobStagesHeaderID)

                ' This is the last assignment, so it has no trailing comma; the WHERE clause
                ' follows directly.
                sFields.Append("[DateKey] = @DateKey ")
                lParams(24) = Dac.Parameter("@DateKey", m_DateKey)


                sFields.Append("WHERE RefNo = @RefNo")
                lParams(25) = Dac.Parameter("@RefNo", m_RefNo)

                If UseTrans Then
                    Dac.ExecNonQueryParamWithTrans(sFields.ToString, lParams)
                Else
                    Dac.ExecNonQueryParam(sFields.ToString, lParams)
                End If

                m_Dirty = False
                m_OtherGUIDs.Dirty = m_Dirty
                Return True
            Else
                Return True
            End If

        Catch ex As Exception
            UpdataData = False
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Copies a row straight into the fields, bypassing the setters. The Nz helpers replace nulls
    ''' with defaults: zero for numbers, empty text for strings, MinValue for dates and In Progress
    ''' for the status. A Nothing row leaves the object untouched.
    ''' </summary>
    Private Sub RowToClass(DR As DataRow)
        Try
            If DR IsNot Nothing Then
                m_RefNo = NzLong(DR("RefNo"), 0)
                m_ClientNo = NzLong(DR("ClientNo"), 0)
                m_DeadLineDate = NzDate(DR("DeadlineDate"), Date.MinValue)
                ' The deadline date is read first because the description is built from the stored
                ' text combined with that date.
                m_Deadline = clsServiceManager.PostFixDeadlineDescription(NzString(DR("Deadline"), ""), m_DeadLineDate)

                m_DeadlineOLD = m_Deadline
                m_Status = NzString(DR("Status"), sInprogress)
                ' Status and old status start out equal, so un-completing a loaded stage returns
                ' it to its loaded status.
                m_OldStatus = m_Status
                m_Staff = NzString(DR("Staff"), "")
                m_Priority = NzString(DR("Priority"), "")
                ' The Complete flag is read through the sComplete constant, which matches the
                ' column name.
                m_Complete = NzBoolean(DR(sComplete), False)
                m_DateComplete = NzNullableOfDate(DR("DateComplete"), Nothing)
                m_Type = NzString(DR("Type"), "")
                m_Service = NzString(DR("Service"), "")
                m_ID = NzString(DR("ID"), "")
                m_Link = NzBoolean(DR("Link"), False)
                m_Delay = NzString(DR("Delay"), "")
                m_Note = NzString(DR("Notes"), "")

                'Job Lines doesnt have these columns so they never get set.
                'I think this is something to do with job lines

                If DR.Table.Columns.Contains("GUIDTAX") Then
                    m_OtherGUIDs.TAX = NzString(DR("GUIDTAX"), "")
                End If
                If DR.Table.Columns.Contains("GUIDCT") Then
                    m_OtherGUIDs.CT = NzString(DR("GUIDCT"), "")
                End If
                If DR.Table.Columns.Contains("GUIDAP") Then
                    m_OtherGUIDs.AP = NzString(DR("GUIDAP"), "")
                End If
                If DR.Table.Columns.Contains("GUIDPay") Then
                    m_OtherGUIDs.Pay = NzString(DR("GUIDPay"), "")
                End If
                If DR.Table.Columns.Contains("GUIDTRUSTS") Then
                    m_OtherGUIDs.Trusts = NzString(DR("GUIDTRUSTS"), "")
                End If
                If DR.Table.Columns.Contains("GUIDP11D") Then
                    m_OtherGUIDs.P11D = NzString(DR("GUIDP11D"), "")
                End If
                If DR.Table.Columns.Contains("GUIDAccountsPlus") Then
                    m_OtherGUIDs.AccountsPlus = NzString(DR("GUIDAccountsPlus"), "")
                End If
                ' Reset after the GUID assignments, so a freshly filled stage reads as clean
                ' through the Dirty getter.
                m_OtherGUIDs.Dirty = False

                m_CompletedBy = NzLong(DR("Completed_By"), 0)
                ' Present only in rows from Load's join; other rows leave the name as it was.
                If DR.Table.Columns.Contains("CompletedByName") Then
                    m_CompletedByName = NzString(DR("CompletedbyName"), "")
                End If
                m_Date_Completed = NzDate(DR("Date_Completed"), Date.MinValue)

                m_ServiceRefno = NzLong(DR("ServiceRefNo"), 0)
                m_JobStagesHeaderID = NzLong(DR("JobStagesHeaderID"), 0)

                m_DateKey = NzLong(DR("DateKey"), 0)

                ' Runs last, so a completed row always shows Complete as its status whatever the
                ' Status column held, while m_OldStatus keeps the stored value.
                If m_Complete Then
                    m_Status = sComplete
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Fills a new stage from a default stage and its service. The default's DateKey chooses one of
    ''' three sources for the deadline date. Key 1 parses the default's date against the service's
    ''' year. Keys 2 to 7 read a named ClientStore column. Any other key takes the default's own
    ''' date together with its Days. Missing inputs, unparsable dates and empty client dates all
    ''' raise FormatException.
    ''' </summary>
    Private Function TransformDefault(pClientRefNo As Long, pService As clsService, pDef As clsDefaultJobStage) As Boolean
        'Date Fields come from the Client Store 
        'we work out the Deadline Date from this 
        Dim sField As String = String.Empty
        Dim sDateDesc As String = String.Empty
        Dim bNoDate As Boolean = False
        Dim bParseError As Boolean = False

        Try

            ' Both objects are required; when either is Nothing the Else branch throws rather than
            ' building part of a stage.
            If pDef IsNot Nothing AndAlso pService IsNot Nothing Then

                'We know they are both here so we are OK to Continue 
                If pService.ClientNo <> 0 Then
                    'Some Services are created with a client - others as a Development without a client .
                    'When created without a client the Client No is passed in as well .
                    m_ClientNo = pService.ClientNo
                Else
                    m_ClientNo = pClientRefNo
                End If

                With pDef
                    'Get the Deadline Date
                    'This is Complex as we currently have multiple fields that hold dates - we need to get
                    'information for each of the Job Stages and combine it to give an actual date for the Deadline Date .
                    'There are 2 aspects to this.
                    'First get a definitive field that holds the date for each type of date
                    'Then Parse as it could be a date "21/03/2010" or a year "14" as a month "March"
                    Select Case .DateKey
                        Case 1
                            ' ParseDateYear writes its result straight into m_DeadLineDate; a
                            ' False return is turned into a FormatException below.
                            bParseError = Not ParseDateYear(.DeadlineDate, pService.Year, m_DeadLineDate)
                            m_Days = 0
                        Case 2
                            ' Keys 2 to 7 only pick a ClientStore column and a readable name for
                            ' the error message; the date itself is read after the Select.
                            sField = "Next_ACS_MadeUpTo"
                            sDateDesc = "Next Accounts Made Up To"
                            m_Days = 0
                        Case 3
                            sField = "Next_ACS_Due"
                            sDateDesc = "Next Accounts Due"
                            m_Days = 0
                        Case 4
                            sField = "Last_AR_MadeUpTo"
                            sDateDesc = "Last Annual Return Made Up To"
                            m_Days = 0
                        Case 5
                            sField = "Next_AR_MadeUpTo"
                            sDateDesc = "Next Annual Return Made Up To"
                            m_Days = 0
                        Case 6
                            sField = "Next_AR_Due"
                            sDateDesc = "Next Annual Return Due"
                            m_Days = 0
                        Case 7
                            sField = "LastFullMembersList"
                            sDateDesc = "Last Full Members List"
                            m_Days = 0
                        Case Else
                            ' Any other key, including zero, takes the default's own deadline date
                            ' and day count unchanged.
                            m_DeadLineDate = .DeadlineDate
                            m_Days = .Days
                    End Select
                  
                End With

                If bParseError Then
                    Throw New FormatException("Unable to Parse Job Date!")
                End If

                'NOTE: we need to determin if we are using a stored date or deposilt on days Delayed from a passed date
                '      this is not fully understood but there is a field (Days) maybe used to calulate this
                '      when working out the Client Store date fields there is also an OrGreaterThan Option .
                '      NOTE - Status Management Work.... 


                If Not String.IsNullOrEmpty(sField) Then

                    'GET DATE VALUE 
                    m_DeadLineDate = GetField(m_ClientNo, sField)
                    ' GetField returns MinValue for a null column and the Date default when no row
                    ' is found. Both equal Nothing, so either case counts as not filled in.
                    If m_DeadLineDate = Nothing Then
                        'Could not get the field value - bail out now 
                        bNoDate = True
                    End If
                End If

                ' The message names the missing date using the description set in the Select.
                If bNoDate Then
                    Throw New FormatException("Date '" & sDateDesc & "' is not filled in!")
                End If

                'SERVICE
                'Deadline
                'TYPE
                'Priority ?????????????
                'Note
                'Jobstages ID  - This is the Primary Key for Jobstage Records


                With pDef
                    ' Priority, Note and Link are not taken from the default and keep their
                    ' initial values.
                    m_Deadline = .DeadLine
                    m_Type = .Type
                    m_Status = sInprogress
                    m_Service = pService.Name
                    m_Staff = .Staff
                    m_ServiceRefno = pService.RefNo
                    m_DateKey = .DateKey
                End With

                'Not sure what this is used for - but if a job stage has values in this field and it is copied
                'the copy job stage is then a Template job stage 

                m_ID = ""
                ' A stage built from a default is marked dirty, so Save on it (RefNo 0) inserts it.
                m_Dirty = True
                ' Returns True on success; every failure path throws instead of returning False.
                Return True
            Else
                Throw New FormatException("Job or Default Job Stage is Nothing!")
            End If

        Catch
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Reads one date column of the client's ClientStore row, with the column name in brackets and
    ''' the client number formatted into the SQL text. A null value gives MinValue and no row gives
    ''' the Date default, and the caller treats both as missing.
    ''' </summary>
    Private Function GetField(ClientRefNo As Long, Fieldname As String) As Date
        Dim sSQL As String = String.Format("SELECT [{0}] FROM ClientStore WHERE RefNo = {1}", Fieldname, ClientRefNo)
        Dim dRow As DataRow

        GetField = Nothing

        Try

            dRow = Dac.ExecuteFirstDataRow(sSQL, Nothing)

            If dRow IsNot Nothing Then
                Return NzDate(dRow.Item(Fieldname), Date.MinValue)
            End If

            dRow = Nothing

        Catch
            GetField = Nothing
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Builds a date from TheDate's day and month and a year taken from TwoDateString, and returns
    ''' it through ReturnDate. It returns False only when the long form does not split into two
    ''' valid dates. A short string that is not numeric makes CLng throw instead.
    ''' </summary>
    Private Function ParseDateYear(TheDate As Date, TwoDateString As String, ByRef ReturnDate As Date) As Boolean
        '  Given A Date "15/07/2010" and date String "31/12/10" 
        '     OR
        '     Given A Date "15/07/2010" and year String "13" 
        Dim sDates() As String
        Dim dDate1 As Date
        Dim dDate2 As Date

        ParseDateYear = False

        ' More than four characters selects the two-date form split on a hyphen. A year such as 13
        ' or 2013 takes the other branch.
        If TwoDateString.Length > 4 Then
            'Microsoft Fix!!! If there is a date in the string we split the date into its constituent parts
            '                 And use them as dates.
            sDates = TwoDateString.Split("-")

            ' Example with day-first dates: TheDate 15/02/2010 and 01/04/2013-31/03/2014 give
            ' 15/02/2014. That is before 31/03/2014, so the result moves on a year to 15/02/2015.
            ' TheDate 15/07/2010 gives 15/07/2014, which is kept.
            If sDates.Length = 2 AndAlso IsDate(sDates(0)) AndAlso IsDate(sDates(1)) Then
                'We need the year part from the second date and the DayMonth from the given date "First Date"
                dDate1 = Format(TheDate.Day, "00") & "/" & Format(TheDate.Month, "00") & "/" & Format(CDate(sDates(1)).Year.ToString, "0000")

                'Now see if the constructed date is before the second Date given
                'If it is we add a year to it, it so we do nothing . 
                '
                If dDate1 < CDate(sDates(1)) Then
                    ReturnDate = DateAdd(DateInterval.Year, 1, dDate1)
                Else
                    ReturnDate = dDate1
                End If

                ParseDateYear = True
            End If


        Else
            'We need to take a Day & Month from a given Date ( first Date ) 
            'then add a year to the second date and create a date from it, 
            'if the constructed date is before the date we made from the first date we add a year to the first date
            ' If it is not before the second Date we use it. 
            ' Note: The given second date is only a year from which we buld a date in the order of dd/mm/yyyy 

            dDate1 = CDate(Format(TheDate.Day, "00") & "/" & Format(TheDate.Month, "00") & "/" & CLng(TwoDateString))
            ' The comparison date is the fixed day and month in the literal, with the string's
            ' year padded to four digits. A constructed date earlier than it is moved on by one
            ' year.
            dDate2 = CDate("05/04/" & Format(CLng(TwoDateString), "0000"))
            If dDate1 < dDate2 Then
                ReturnDate = DateAdd(DateInterval.Year, 1, dDate1)
            Else
                ReturnDate = dDate1
            End If

            ParseDateYear = True
            Exit Function


        End If

    End Function
    ''' <summary>
    ''' Copies another stage's values into this one, with a fresh GUID holder and a clean dirty
    ''' state. Because the copy starts clean, Save does nothing until a property changes. With a
    ''' non-zero copied RefNo the save then updates the source's row rather than inserting.
    ''' DeadlineDate is read through the property, so an unset source date becomes today. ID,
    ''' CompletedByName and Template are not copied.
    ''' </summary>
    Public Sub Clone(Jobstage As clsJobStage)
        With Jobstage
            m_RefNo = .RefNo
            m_ClientNo = .ClientNo
            ' A new holder, so the copy's GUID changes are tracked apart from the source's.
            m_OtherGUIDs = New clsOTHERGUIDs
            m_DeadLineDate = .DeadlineDate
            m_Deadline = .Deadline
            ' Cleared rather than copied, so OldDeadlineValue is Nothing until the copy is saved.
            m_DeadlineOLD = Nothing
            m_Status = .Status
            m_Staff = .Staff
            m_Priority = .Priority
            m_Complete = .Complete
            m_DateComplete = .DateComplete
            m_Type = .Type
            m_Service = .Service
            m_ServiceRefno = .ServiceRefNo
            m_Link = .Link
            m_Delay = .Delay
            m_Note = .Note
            m_CompletedBy = .CompletedBy
            m_Date_Completed = .Date_Completed
            m_ServiceRefno = .ServiceRefNo
            m_JobStagesHeaderID = .JobStagesHeaderID
            m_Dirty = False
            m_Loading = False
            m_Template = False
            m_Ordinal = .Ordinal
            m_Days = .Days
            m_DateKey = .DateKey
            ' Cleared, so un-completing the copy sets In Progress instead of a status carried over
            ' from the source.
            m_OldStatus = String.Empty
        End With
    End Sub

#End Region


End Class
