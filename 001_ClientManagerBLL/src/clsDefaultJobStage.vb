''' <summary>
''' Holds one row of the DefaultDeadline table in memory, records when it has been edited, and
''' writes it back with a parameterized insert or update. Data comes in through Load, which queries
''' by RefNo, or through the DataRow constructor, and both paths go through RowToClass to copy
''' columns into fields. After that, the property setters mark the object dirty only when a value
''' actually changes. Save calls InsertData when RefNo is 0 and UpdateData otherwise, and both
''' report success without touching the database while the object is clean. Clone copies another
''' instance's values into this one and leaves it clean.
''' </summary>
Public Class clsDefaultJobStage

#Region " Class Member Declarations "
    ''' <summary>
    ''' A RefNo of 0 means the row has not been stored yet, and Save uses it to choose between
    ''' insert and update. Only RowToClass, a successful InsertData and Clone change it.
    ''' </summary>
    Private m_RefNo As Long
    Private m_DeadlineDate As Date
    Private m_Deadline As String
    Private m_Status As String
    Private m_Service As Long
    Private m_Staff As String
    Private m_Type As String
    Private m_Days As Long
    Private m_Ordinal As Long
    ''' <summary>
    ''' Each persisted setter sets this when it changes a value outside loading. A successful load,
    ''' save or Clone clears it.
    ''' </summary>
    Private m_Dirty As Boolean
    ''' <summary>
    ''' While this is True during Load, setters that run do not mark the object dirty.
    ''' </summary>
    Private m_Loading As Boolean
    Private m_DateKey As Long

#End Region

#Region " Class Property Declarations "
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property
    ''' <summary>
    ''' An unset date, which is the Date default and equal to Date.MinValue, reads as today. For
    ''' example, a null DeadlineDate column is loaded as Date.MinValue by RowToClass and then
    ''' reported here as Date.Today. The field itself stays unset, so InsertData and UpdateData
    ''' still send NULL for it.
    ''' </summary>
    Public Property DeadlineDate() As Date
        Get
            If m_DeadlineDate = Nothing Then
                Return Date.Today
            Else
                Return m_DeadlineDate
            End If
        End Get
        Set(ByVal value As Date)
            ' Comparing before assigning means that setting the same value again leaves the object
            ' clean. Every persisted property below follows the same pattern.
            If m_DeadlineDate <> value Then
                m_DeadlineDate = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property DeadLine() As String
        Get
            Return m_Deadline
        End Get
        Set(ByVal value As String)
            If m_Deadline <> value Then
                m_Deadline = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal value As String)
            If m_Status <> value Then
                m_Status = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Service() As Long
        Get
            Return m_Service
        End Get
        Set(ByVal value As Long)
            If m_Service <> value Then
                m_Service = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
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
                If m_Loading = False Then
                    m_Dirty = True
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
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Days() As Long
        Get
            Return m_Days
        End Get
        Set(ByVal value As Long)
            If m_Days <> value Then
                m_Days = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property DateKey() As Long
        Get
            Return m_DateKey
        End Get
        Set(ByVal value As Long)
            If m_DateKey <> value Then
                m_DateKey = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Ordinal lives only in memory. Its setter never marks the object dirty, InsertData and
    ''' UpdateData do not write it, and RowToClass does not read it. Only Clone copies it.
    ''' </summary>
    Public Property Ordinal() As Long
        Get
            Return m_Ordinal
        End Get
        Set(ByVal value As Long)
            m_Ordinal = value
        End Set
    End Property
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property
#End Region

#Region " Constructor and Dispose Methods "

    ''' <summary>
    ''' Produces a blank, clean object with RefNo 0. Save on it inserts only after some setter has
    ''' changed a value, because InsertData writes nothing while the object is clean.
    ''' </summary>
    Public Sub New()
        m_RefNo = 0
        m_DeadlineDate = Nothing
        m_Deadline = String.Empty
        m_Status = String.Empty
        m_Service = 0
        m_Staff = String.Empty
        m_Type = String.Empty
        m_Days = 0
        m_Ordinal = 0
        m_Dirty = False
        m_Loading = False
        m_DateKey = 0
    End Sub
    ''' <summary>
    ''' A RefNo of 0 skips the load. If Load finds no row, the fields keep these defaults, including
    ''' RefNo 0, so a later Save inserts a new row.
    ''' </summary>
    Public Sub New(ByVal pRefNo As Long)
        m_RefNo = 0
        m_DeadlineDate = Nothing
        m_Deadline = String.Empty
        m_Status = String.Empty
        m_Service = 0
        m_Staff = String.Empty
        m_Type = String.Empty
        m_Days = 0
        m_Ordinal = 0
        m_Dirty = False
        m_Loading = False
        m_DateKey = 0
        If (pRefNo <> 0) Then Load(pRefNo)
    End Sub

    ''' <summary>
    ''' Fills the object from a row fetched elsewhere, with no query. A Nothing row leaves the blank
    ''' defaults.
    ''' </summary>
    Public Sub New(ByVal pDataRow As DataRow)
        m_RefNo = 0
        m_DeadlineDate = Nothing
        m_Deadline = String.Empty
        m_Status = String.Empty
        m_Service = 0
        m_Staff = String.Empty
        m_Type = String.Empty
        m_Days = 0
        m_Ordinal = 0
        m_Dirty = False
        m_Loading = False
        m_DateKey = 0
        If (pDataRow IsNot Nothing) Then
            ' RowToClass assigns the fields directly and not through the setters, so the object is
            ' already clean here and this only restates it.
            If (RowToClass(pDataRow)) Then
                m_Dirty = False
            End If
        End If
    End Sub
#End Region

#Region " Public Class Methods "

    ''' <summary>
    ''' Queries by RefNo and returns True only when a row was found and copied. When nothing
    ''' matches, it returns False and the current field values stay as they were.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim ReturnValue As Boolean = False
        Dim sTmpSql As String
        Dim Par(0) As System.Data.Common.DbParameter
        m_Loading = True
        Par(0) = DAC_DAL.Dac.Parameter("@Refno", CObj(pRefNo))
        sTmpSql = "SELECT * FROM DefaultDeadline WHERE [RefNo] = @RefNo"
        If getData(sTmpSql, Par) Then
            m_Dirty = False
            ReturnValue = True
        End If
        m_Loading = False
        Return ReturnValue
    End Function

    ''' <summary>
    ''' RefNo 0 means the row does not exist yet, so it is inserted. Any other value updates the row
    ''' with that RefNo.
    ''' </summary>
    Public Function Save() As Boolean
        Dim bReturnValue As Boolean = False
        If m_RefNo = 0 Then
            bReturnValue = InsertData()
        Else
            bReturnValue = UpdateData()
        End If
        Return bReturnValue
    End Function
#End Region

#Region " Private Class Functions "
    ''' <summary>
    ''' Runs the query with the given parameters and maps only the first row returned. An empty
    ''' result returns False without changing any field.
    ''' </summary>
    Private Function getData(ByVal pSQL As String, ByVal ParamArray Par() As System.Data.Common.DbParameter) As Boolean
        Dim bReturnValue As Boolean = False
        Dim DTab As DataTable = DAC_DAL.Dac.ExecuteDataTable(pSQL, Par)
        If Not DTab.Rows.Count = 0 Then
            Dim DR As DataRow = DTab.Rows(0)
            If RowToClass(DR) Then bReturnValue = True
        End If
        Return bReturnValue
    End Function

    ''' <summary>
    ''' Builds the column list and the VALUES list side by side so that each column lines up with
    ''' its placeholder. The eight parameters Par(0) to Par(7) follow the same order.
    ''' </summary>
    Public Function InsertData() As Boolean
        Dim bReturn As Boolean = False
        Dim iSql As New System.Text.StringBuilder
        Dim iSqlVal As New System.Text.StringBuilder
        Dim Par(7) As System.Data.Common.DbParameter
        Dim NewRefno As Long = 0
        ' A clean object writes nothing but still returns True, so a caller cannot tell a skipped
        ' insert from a real one, and RefNo stays 0.
        If (m_Dirty) Then
            iSql.Append("INSERT INTO DefaultDeadline (")
            iSqlVal.Append(" VALUES(")
            iSql.Append("[DeadlineDate],")
            iSqlVal.Append("@DLD,")
            ' An unset date is stored as NULL. Any other date is sent as text in year-month-day
            ' hour:minute:second form.
            If m_DeadlineDate = Nothing Then
                Par(0) = DAC_DAL.Dac.Parameter("@DLD", DBNull.Value)
            Else
                Par(0) = DAC_DAL.Dac.Parameter("@DLD", Format(m_DeadlineDate, "yyyy-MM-dd HH:mm:ss"))
            End If
            iSql.Append("[Deadline],")
            iSqlVal.Append("@DL,")
            ' Empty strings are stored as NULL rather than as empty text. Service, Days and
            ' DateKey below are always sent as numbers, including 0.
            If String.IsNullOrEmpty(m_Deadline) Then
                Par(1) = DAC_DAL.Dac.Parameter("@DL", DBNull.Value)
            Else
                Par(1) = DAC_DAL.Dac.Parameter("@DL", m_Deadline)
            End If
            iSql.Append("[Status],")
            iSqlVal.Append("@STAT,")
            If String.IsNullOrEmpty(m_Status) Then
                Par(2) = DAC_DAL.Dac.Parameter("@STAT", DBNull.Value)
            Else
                Par(2) = DAC_DAL.Dac.Parameter("@STAT", m_Status)
            End If
            iSql.Append("[Service],")
            iSqlVal.Append("@SER,")
            Par(3) = DAC_DAL.Dac.Parameter("@SER", CObj(m_Service))

            iSql.Append("[Staff],")
            iSqlVal.Append("@Staff,")
            If String.IsNullOrEmpty(m_Staff) Then
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", DBNull.Value)
            Else
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", m_Staff)
            End If
            iSql.Append("[Type],")
            iSqlVal.Append("@Type,")
            If String.IsNullOrEmpty(m_Type) Then
                Par(5) = DAC_DAL.Dac.Parameter("@Type", DBNull.Value)
            Else
                Par(5) = DAC_DAL.Dac.Parameter("@Type", m_Type)
            End If
            iSql.Append("[Days],")
            iSqlVal.Append("@DAYS, ")
            Par(6) = DAC_DAL.Dac.Parameter("@DAYS", CObj(m_Days))
            iSql.Append("[DateKey]) ")
            iSqlVal.Append("@DateKey) ")
            Par(7) = DAC_DAL.Dac.Parameter("@DateKey", CObj(m_DateKey))

            iSql.Append(iSqlVal.ToString)
            ' The value returned by ExecNonQueryParam is taken as the new RefNo. Zero counts as
            ' failure: RefNo stays 0 and the object stays dirty, so another Save tries the insert
            ' again.
            NewRefno = DAC_DAL.Dac.ExecNonQueryParam(iSql.ToString, Par)
            If (NewRefno = 0) Then
            Else
                m_RefNo = NewRefno
                m_Dirty = False
                bReturn = True
            End If

        Else
            bReturn = True
        End If

        Return bReturn

    End Function

    ''' <summary>
    ''' Writes every column, not only the changed ones, to the row whose RefNo matches m_RefNo.
    ''' Par(8) holds that key after the eight column values.
    ''' </summary>
    Public Function UpdateData() As Boolean

        Dim bReturn As Boolean = False
        Dim uSql As New System.Text.StringBuilder
        Dim Par(8) As System.Data.Common.DbParameter
        If (m_Dirty) Then
            uSql.Append("UPDATE DefaultDeadline SET ")
            uSql.Append("[DeadlineDate] = @DLD,")
            If m_DeadlineDate = Nothing Then
                Par(0) = DAC_DAL.Dac.Parameter("@DLD", DBNull.Value)
            Else
                Par(0) = DAC_DAL.Dac.Parameter("@DLD", Format(m_DeadlineDate, "yyyy-MM-dd HH:mm:ss"))
            End If
            uSql.Append("[Deadline] = @DL,")
            If String.IsNullOrEmpty(m_Deadline) Then
                Par(1) = DAC_DAL.Dac.Parameter("@DL", DBNull.Value)
            Else
                Par(1) = DAC_DAL.Dac.Parameter("@DL", m_Deadline)
            End If

            uSql.Append("[Status] = @STAT,")
            If String.IsNullOrEmpty(m_Status) Then
                Par(2) = DAC_DAL.Dac.Parameter("@STAT", DBNull.Value)
            Else
                Par(2) = DAC_DAL.Dac.Parameter("@STAT", m_Status)
            End If
            uSql.Append("[Service] = @SER,")
            Par(3) = DAC_DAL.Dac.Parameter("@SER", CObj(m_Service))

            uSql.Append("[Staff] = @Staff,")
            If String.IsNullOrEmpty(m_Staff) Then
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", DBNull.Value)
            Else
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", m_Staff)
            End If
            uSql.Append("[Type] = @Type,")
            If String.IsNullOrEmpty(m_Type) Then
                Par(5) = DAC_DAL.Dac.Parameter("@Type", DBNull.Value)
            Else
                Par(5) = DAC_DAL.Dac.Parameter("@Type", m_Type)
            End If
            uSql.Append("[Days] = @DAYS, ")
            Par(6) = DAC_DAL.Dac.Parameter("@DAYS", CObj(m_Days))
            uSql.Append("[DateKey] = @DateKey ")
            Par(7) = DAC_DAL.Dac.Parameter("@DateKey", CObj(m_DateKey))

            uSql.Append("WHERE RefNo = @RefNo")
            Par(8) = DAC_DAL.Dac.Parameter("@RefNo", CObj(m_RefNo))
            ' The call's result is not checked, so True is returned whenever it does not throw,
            ' even if no row had that RefNo.
            DAC_DAL.Dac.ExecNonQueryParam(uSql.ToString, Par)
            m_Dirty = False
            bReturn = True
        Else
            bReturn = True
        End If

        Return bReturn

    End Function

    ''' <summary>
    ''' Copies each column through the GlobalFunctions Nz helpers, with 0, Date.MinValue or an empty
    ''' string as the fallback, and trims the text columns. Fields are set directly, so the dirty
    ''' flag is untouched. The method either returns True or rethrows, so it never returns False.
    ''' </summary>
    Public Function RowToClass(ByVal DR As DataRow) As Boolean

        Dim bReturn As Boolean = False
        Try
            m_RefNo = GlobalFunctions.NzLong(DR("RefNo"), 0)
            m_DeadlineDate = GlobalFunctions.NzDate(DR("DeadlineDate"), Date.MinValue).Value
            m_Deadline = GlobalFunctions.NzString(DR("Deadline"), "").Trim()
            m_Status = GlobalFunctions.NzString(DR("Status"), "").Trim()
            m_Service = GlobalFunctions.NzLong(DR("Service"), 0)
            m_Staff = GlobalFunctions.NzString(DR("Staff"), "").Trim()
            m_Type = GlobalFunctions.NzString(DR("Type"), "").Trim()
            m_Days = GlobalFunctions.NzLong(DR("Days"), 0)
            m_DateKey = GlobalFunctions.NzLong(DR("DateKey"), 0)

            bReturn = True

        Catch e As Exception
            bReturn = False
            Throw
        Finally
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Copies another instance's values into this one and marks it clean. The date is read through
    ''' the DeadlineDate getter, so an unset source date arrives here as Date.Today. RefNo is copied
    ''' too, so Save on the copy updates the same row.
    ''' </summary>
    Public Sub Clone(ByVal DefaultStage As clsDefaultJobStage)

        With DefaultStage
            m_RefNo = .RefNo
            m_DeadlineDate = .DeadlineDate
            m_Deadline = .DeadLine
            m_Status = .Status
            m_Service = .Service
            m_Staff = .Staff
            m_Type = .Type
            m_Days = .Days
            m_DateKey = .DateKey
            m_Dirty = False
            m_Loading = False
            m_Ordinal = .Ordinal
        End With
    End Sub

#End Region


End Class
