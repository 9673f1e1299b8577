' Loads, inserts and updates one JobStagesHeader row, keeping its twelve columns in private fields
' behind change-tracking properties. Load fetches a row either by reference number or by a
' service's RefNo, and GetData hands that row to RowToClass, which copies each column while
' m_Loading stops the dirty flag being set. Save picks InsertData while m_ID is still zero and
' UpdateData otherwise. Both skip the database and report success when nothing has changed. Read
' failures come back as False, while insert and update errors are rethrown to the caller of Save.
Imports System.Text
Imports System.Data.Common
Imports DAC_DAL


Public Class clsJobStagesHeader
#Region "Class Level Variables and Constructors"
    ''' <summary>
    ''' Primary key; zero means the row has never been stored, which is the test Save uses to choose
    ''' between insert and update. It changes only through RowToClass or a successful insert.
    ''' </summary>
    Dim m_ID As Long = 0
    Dim m_ClientNo As Long = 0
    ''' <summary>
    ''' Nothing for a Date is Date.MinValue, and the save routines treat that value as no date,
    ''' writing DBNull instead.
    ''' </summary>
    Dim m_StartDate As Date = Nothing
    Dim m_DateCompleted As Date = Nothing
    Dim m_Complete As Boolean = Nothing
    Dim m_Job As String = String.Empty
    Dim m_ServicesRefno As Long = 0
    Dim m_Frequency As String = String.Empty
    Dim m_ReturnSubmitted As Boolean = Nothing
    Dim m_SubmittedDate As Date = Nothing
    Dim m_SubmittedStaff As String = String.Empty
    ''' <summary>
    ''' New instances default to True, but a row whose CopyStartDate is null loads as False.
    ''' </summary>
    Dim m_CopyStartDate As Boolean = True
    ''' <summary>
    ''' True only while RowToClass copies a row, so assignments made there never mark the object as
    ''' changed.
    ''' </summary>
    Dim m_Loading As Boolean = False
    ''' <summary>
    ''' Set by any property setter that receives a different value outside loading; cleared by
    ''' RowToClass and by successful inserts and updates. InsertData and UpdateData write nothing
    ''' while it is False.
    ''' </summary>
    Dim m_Dirty As Boolean = False

#End Region

#Region "Properties"

    Public ReadOnly Property ID() As Long
        Get
            Return m_ID
        End Get
    End Property
    Public Property ClientNo() As Long
        Get
            Return m_ClientNo
        End Get
        Set(ByVal value As Long)
            ' Assigning the current value leaves the object clean, so re-entering unchanged data
            ' does not cause a database write; the same guard is used by every writable property
            ' below.
            If m_ClientNo <> value Then
                m_ClientNo = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return m_StartDate
        End Get
        Set(ByVal value As Date)
            If m_StartDate <> value Then
                m_StartDate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property



    Public Property DateCompleted() As Date
        Get
            Return m_DateCompleted
        End Get
        Set(ByVal value As Date)
            If m_DateCompleted <> value Then
                m_DateCompleted = value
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
        Set(ByVal value As Boolean)
            If m_Complete <> value Then
                m_Complete = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Job() As String
        Get
            Return m_Job
        End Get
        Set(ByVal value As String)
            If m_Job <> value Then
                m_Job = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property ServicesRefno() As Long
        Get
            Return m_ServicesRefno
        End Get
        Set(ByVal value As Long)
            If m_ServicesRefno <> value Then
                m_ServicesRefno = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Frequency() As String
        Get
            Return m_Frequency
        End Get
        Set(ByVal value As String)
            If m_Frequency <> value Then
                m_Frequency = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property ReturnSubmitted() As Boolean
        Get
            Return m_ReturnSubmitted
        End Get
        Set(ByVal value As Boolean)
            If m_ReturnSubmitted <> value Then
                m_ReturnSubmitted = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property SubmittedDate() As Date
        Get
            Return m_SubmittedDate
        End Get
        Set(ByVal value As Date)
            If m_SubmittedDate <> value Then
                m_SubmittedDate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property SubmittedStaff() As String
        Get
            Return m_SubmittedStaff
        End Get
        Set(ByVal value As String)
            If m_SubmittedStaff <> value Then
                m_SubmittedStaff = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property CopyStartDate() As Boolean
        Get
            Return m_CopyStartDate
        End Get
        Set(ByVal value As Boolean)
            If m_CopyStartDate <> value Then
                m_CopyStartDate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property
#End Region

#Region "Constructors"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The Boolean from Load is discarded, so a missing row leaves a blank object with ID zero,
    ''' while a zero argument throws InvalidConstraintException out of the constructor.
    ''' </summary>
    Public Sub New(ByVal pRefNo As Long)
        Load(pRefNo)
    End Sub

    ''' <summary>
    ''' The row must carry all twelve columns read by RowToClass; if one is missing, the fields
    ''' assigned before it keep their values and the failure is not reported.
    ''' </summary>
    Public Sub New(ByVal pDataRow As DataRow)
        RowToClass(pDataRow)
    End Sub
#End Region

    ''' <summary>
    ''' Returns True when a row was found and copied, and False when no row came back or the read
    ''' threw, because GetData swallows exceptions. Zero is rejected before any query is built.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim sResult As Boolean = False
        Dim sSQL As String = String.Empty

        If pRefNo <> 0 Then
            ' The column list matches exactly the columns RowToClass reads, so adding a column
            ' means changing both places.
            sSQL = String.Format("SELECT [ID],[ClientNo],[StartDate], [DateCompleted],[Complete],[Job],[ServicesRefno],[Frequency],[ReturnSubmitted],[SubmittedDate],[SubmittedStaff],[CopyStartDate] FROM JobStagesHeader WHERE [RefNo] = {0}", pRefNo)
            sResult = GetData(sSQL)
        Else
            'Not a valid reference number passed
            Throw New System.Data.InvalidConstraintException
        End If

        Return sResult

    End Function

    ''' <summary>
    ''' Finds the header by the service's RefNo, so only the single row returned by
    ''' Dac.ExecuteFirstDataRow is loaded even if several headers share that service. Passing
    ''' Nothing throws InvalidConstraintException.
    ''' </summary>
    Public Function Load(ByVal pService As clsService) As Boolean
        Dim sResult As Boolean = False
        Dim sSQL As String = String.Empty

        If Not pService Is Nothing Then
            sSQL = String.Format("SELECT [ID],[ClientNo],[StartDate], [DateCompleted],[Complete],[Job],[ServicesRefno],[Frequency],[ReturnSubmitted],[SubmittedDate],[SubmittedStaff],[CopyStartDate] FROM JobStagesHeader WHERE [ServicesRefno] = {0}", pService.RefNo)
            sResult = GetData(sSQL)
        Else
            'No service passed
            Throw New System.Data.InvalidConstraintException
        End If

        Return sResult

    End Function

#Region "DB Actions"

    ''' <summary>
    ''' A zero key means insert and any other key means update. Either path returns True without
    ''' touching the database when the object is not dirty, so a freshly constructed object whose
    ''' properties were never changed is not inserted and keeps ID zero. Database errors propagate
    ''' from here.
    ''' </summary>
    Public Function Save() As Boolean

        Dim sResult As Boolean = False

        If Me.m_ID = 0 Then
            'No Primary Key (ID), so this record needs Inserting into the database
            sResult = InsertData()
        Else
            'Has a Valid Primary Key (ID), so Update the Data.
            sResult = UpdateData()
        End If
        Return sResult

    End Function

    ''' <summary>
    ''' Used by both Load overloads; a missing row or any exception, including one from bad SQL
    ''' text, yields False rather than an error.
    ''' </summary>
    Private Function GetData([Sql] As String, ParamArray [Params]() As DbParameter) As Boolean

        Dim dr As DataRow
        Dim sResult As Boolean = False

        Try
            ' Both Load overloads call without parameters, so for them this branch passes Nothing
            ' to the data layer.
            If Params Is Nothing OrElse Params.Length = 0 Then
                dr = Dac.ExecuteFirstDataRow([Sql], Nothing)
            Else
                dr = Dac.ExecuteFirstDataRow([Sql], [Params])
            End If

            If dr IsNot Nothing Then
                sResult = RowToClass(dr)
            End If
        Catch ex As Exception
            sResult = False
        End Try

        Return sResult

    End Function


    ''' <summary>
    ''' Writes all eleven data columns and leaves ID for the database to assign. The column list and
    ''' the VALUES list are built in parallel StringBuilders and joined at the end, so adding a
    ''' column means appending to both and enlarging p, whose indexes 0 to 10 give eleven slots.
    ''' </summary>
    Private Function InsertData() As Boolean

        Dim sResult As Boolean = False
        Dim sSQL As StringBuilder = New StringBuilder
        Dim sValues As StringBuilder = New StringBuilder

        'Parameters
        Dim p(10) As System.Data.Common.DbParameter
        ' The value returned by Dac.ExecNonQueryParam is taken as the new primary key, and zero is
        ' treated as a failed write.
        Dim NewRefno As Long = 0

        Try
            ' A new object is dirty only after at least one property was set to a different value;
            ' otherwise nothing is inserted.
            If m_Dirty Then
                'Build the Insert statement for the Stage Header
                sSQL.Append("INSERT INTO [JobStagesHeader](")
                sValues.Append(" VALUES(")

                'Client No
                sSQL.Append("[ClientNo], ")
                sValues.Append("@ClientNo,")
                p(0) = Dac.Parameter("@ClientNo", m_ClientNo)

                'StartDate
                sSQL.Append("[StartDate], ")
                sValues.Append("@StartDate, ")
                ' Null dates round-trip: RowToClass loads a null StartDate as Date.MinValue, which
                ' equals Nothing here, so saving writes null back instead of year 1.
                If m_StartDate.Equals(Nothing) Then
                    p(1) = Dac.Parameter("@StartDate", System.DBNull.Value)
                Else
                    ' Sent as a yyyy-MM-dd string, so any time of day is dropped; DateCompleted
                    ' and SubmittedDate are handled the same way.
                    p(1) = Dac.Parameter("@StartDate", Format(m_StartDate, "yyyy-MM-dd"))
                End If

                'DateCompleted
                sSQL.Append("[DateCompleted], ")
                sValues.Append("@DateCompleted, ")
                If m_DateCompleted.Equals(Nothing) Then
                    p(2) = Dac.Parameter("@DateCompleted", System.DBNull.Value)
                Else
                    p(2) = Dac.Parameter("@DateCompleted", Format(m_DateCompleted, "yyyy-MM-dd"))
                End If

                'Complete
                sSQL.Append("[Complete], ")
                sValues.Append("@Complete,")
                p(3) = Dac.Parameter("@Complete", m_Complete)

                'Job
                sSQL.Append("[Job], ")
                sValues.Append("@Job, ")
                If String.IsNullOrEmpty(m_Job) Then
                    p(4) = Dac.Parameter("@Job", String.Empty)
                Else
                    p(4) = Dac.Parameter("@Job", m_Job)
                End If

                'ServicesRefno
                sSQL.Append("[ServicesRefno], ")
                sValues.Append("@SRN,")
                p(5) = Dac.Parameter("@SRN", m_ServicesRefno)

                'Frequency
                sSQL.Append("[Frequency], ")
                sValues.Append("@FREQ, ")
                If String.IsNullOrEmpty(m_Frequency) Then
                    ' An empty Frequency is stored as N/A and reloads as N/A, so a save-and-load
                    ' cycle does not give back the empty string.
                    p(6) = Dac.Parameter("@FREQ", "N/A")
                Else
                    p(6) = Dac.Parameter("@FREQ", m_Frequency)
                End If

                'ReturnSubmitted
                sSQL.Append("[ReturnSubmitted], ")
                sValues.Append("@RS,")
                p(7) = Dac.Parameter("@RS", m_ReturnSubmitted)

                'SubmittedDate
                sSQL.Append("[SubmittedDate], ")
                sValues.Append("@SubmittedDate, ")
                If m_SubmittedDate.Equals(Nothing) Then
                    p(8) = Dac.Parameter("@SubmittedDate", System.DBNull.Value)
                Else
                    p(8) = Dac.Parameter("@SubmittedDate", Format(m_SubmittedDate, "yyyy-MM-dd"))
                End If


                'SubmittedStaff
                sSQL.Append("[SubmittedStaff], ")
                sValues.Append("@SS, ")
                If String.IsNullOrEmpty(m_SubmittedStaff) Then
                    p(9) = Dac.Parameter("@SS", String.Empty)
                Else
                    p(9) = Dac.Parameter("@SS", m_SubmittedStaff)
                End If

                'CopyStartDate
                sSQL.Append("[CopyStartDate])")
                sValues.Append("@CSD)")
                p(10) = Dac.Parameter("@CSD", m_CopyStartDate)


                'Compile Statement
                sSQL.Append(sValues.ToString)

                'Execute and Retrieve the Inserted ID
                NewRefno = Dac.ExecNonQueryParam(sSQL.ToString, p)

                'If present then record successfully written
                If NewRefno <> 0 Then
                    'Update with new Primary Key
                    m_ID = NewRefno
                    'Mark as Not Dirty
                    m_Dirty = False
                    ' When the returned key is zero the method returns False and leaves m_Dirty
                    ' set, so a later Save tries the insert again.
                    sResult = True
                End If
            Else
                'Not Dirty so nothing to do.
                sResult = True
            End If
        Catch ex As Exception
            'Re-Throw the error
            Throw

        End Try

        ' Exceptions from the insert reach the caller of Save unchanged, unlike read failures,
        ' which GetData turns into False.
        Return sResult

    End Function
    ''' <summary>
    ''' Rewrites every column of the row matched by m_ID, whether or not that column changed, so the
    ''' object must hold current values for all fields before saving.
    ''' </summary>
    Private Function UpdateData() As Boolean
        Dim sResult As Boolean = False
        Dim sSQL As StringBuilder = New StringBuilder

        ' Indexes 0 to 10 carry the data columns in the same order as InsertData, and index 11
        ' carries the WHERE key.
        Dim p(11) As System.Data.Common.DbParameter ' 11 Data Elements and 1 Where Clause Field.


        Try
            If Me.m_Dirty Then
                'Statements Itself
                sSQL.Append("UPDATE [JobStagesHeader] SET ")

                'Client No
                sSQL.Append("[ClientNo] = @ClientNo,")
                p(0) = Dac.Parameter("@ClientNo", m_ClientNo)


                'StartDate
                sSQL.Append("[StartDate] = @StartDate, ")
                If m_StartDate.Equals(Nothing) Then
                    p(1) = Dac.Parameter("@StartDate", System.DBNull.Value)
                Else
                    p(1) = Dac.Parameter("@StartDate", Format(m_StartDate, "yyyy-MM-dd"))
                End If

                'DateCompleted
                sSQL.Append("[DateCompleted] = @DateCompleted, ")
                If m_DateCompleted.Equals(Nothing) Then
                    p(2) = Dac.Parameter("@DateCompleted", System.DBNull.Value)
                Else
                    p(2) = Dac.Parameter("@DateCompleted", Format(m_DateCompleted, "yyyy-MM-dd"))
                End If

                'Complete
                sSQL.Append("[Complete] = @Complete,")
                p(3) = Dac.Parameter("@Complete", m_Complete)

                'Job
                sSQL.Append("[Job] = @Job, ")
                If String.IsNullOrEmpty(m_Job) Then
                    p(4) = Dac.Parameter("@Job", String.Empty)
                Else
                    p(4) = Dac.Parameter("@Job", m_Job)
                End If

                'ServicesRefno
                sSQL.Append("[ServicesRefno] = @SRN,")
                p(5) = Dac.Parameter("@SRN", m_ServicesRefno)

                'Frequency
                sSQL.Append("[Frequency] = @FREQ, ")
                If String.IsNullOrEmpty(m_Frequency) Then
                    p(6) = Dac.Parameter("@FREQ", "N/A")
                Else
                    p(6) = Dac.Parameter("@FREQ", m_Frequency)
                End If

                'ReturnSubmitted
                sSQL.Append("[ReturnSubmitted] = @RS,")
                p(7) = Dac.Parameter("@RS", m_ReturnSubmitted)

                'SubmittedDate
                sSQL.Append("[SubmittedDate] = @SubmittedDate, ")
                If m_SubmittedDate.Equals(Nothing) Then
                    p(8) = Dac.Parameter("@SubmittedDate", System.DBNull.Value)
                Else
                    p(8) = Dac.Parameter("@SubmittedDate", Format(m_SubmittedDate, "yyyy-MM-dd"))
                End If

                'SubmittedStaff
                sSQL.Append("[SubmittedStaff] = @SS, ")
                If String.IsNullOrEmpty(m_SubmittedStaff) Then
                    p(9) = Dac.Parameter("@SS", String.Empty)
                Else
                    p(9) = Dac.Parameter("@SS", m_SubmittedStaff)
                End If

                'CopyStartDate
                sSQL.Append("[CopyStartDate] = @CSD ")
                p(10) = Dac.Parameter("@CSD", m_CopyStartDate)

                'Where
                sSQL.Append("WHERE [ID] = @ID")
                p(11) = Dac.Parameter("@ID", m_ID)

                ' The return value is ignored, so the method reports success and clears the dirty
                ' flag whenever this call raises no exception.
                Dac.ExecNonQueryParam(sSQL.ToString, p)

                Me.m_Dirty = False
                sResult = True

            Else
                'Not Dirty so nothing to do
                sResult = True
            End If
        Catch ex As Exception
            'Rethrow the Error
            Throw

        End Try

        Return sResult

    End Function


    ''' <summary>
    ''' Fields are written directly instead of through the properties. The result is False when any
    ''' step throws, such as on a missing column, and fields assigned before the failure keep their
    ''' new values.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim sResult As Boolean = False
        Try
            'Set the Loading to true so the individual properties do no do any checks
            'or mark the object as Dirty so we're good to go.
            Me.m_Loading = True

            ' Each Nz helper is given the fallback for a null column: zero for numbers,
            ' Date.MinValue for dates, False for flags and an empty string for text.
            Me.m_ID = NzLong(DR("ID"), 0)
            Me.m_ClientNo = NzLong(DR("ClientNo"), 0)
            Me.m_StartDate = NzDate(DR("StartDate"), Date.MinValue).Value
            Me.m_DateCompleted = NzDate(DR("DateCompleted"), Date.MinValue).Value
            Me.m_Complete = NzBoolean(DR("Complete"), False)
            Me.m_Job = NzString(DR("Job"), "")
            Me.m_ServicesRefno = NzLong(DR("ServicesRefno"), 0)
            Me.m_Frequency = NzString(DR("Frequency"), "")
            Me.m_ReturnSubmitted = NzBoolean(DR("ReturnSubmitted"), False)
            Me.m_SubmittedDate = NzDate(DR("SubmittedDate"), Date.MinValue).Value
            Me.m_SubmittedStaff = NzString(DR("SubmittedStaff"), "")
            Me.m_CopyStartDate = NzBoolean(DR("CopyStartDate"), False)
            ' Clearing here makes a reloaded object clean even if it had unsaved changes before
            ' the reload.
            Me.m_Dirty = False
            sResult = True
        Catch ex As Exception
            sResult = False
        Finally
            ' Reset in Finally so a failed load cannot leave m_Loading stuck at True, which would
            ' stop every later property change from setting m_Dirty.
            Me.m_Loading = False
        End Try
        Return sResult
    End Function

#End Region

End Class
