''' <summary>
''' Holds one DefaultPatterns row, which pairs a default code with a week day and adds hours per
''' day, unit, time, rate and an enabled flag, and moves it between the database and memory. The
''' constructors or Load fill the fields through getData and RowToClass. The property setters mark
''' the object Dirty only when a value actually changes while no load is in progress. Save then
''' calls InsertData while RefNo is still 0 and UpdateData otherwise, and both return True without
''' touching the database when nothing is dirty. All data access goes through DAC_DAL.Dac with named
''' parameters.
''' </summary>
Public Class clsDefaultPattern
#Region "Members"
    ''' <summary>
    ''' Private members
    ''' </summary>
    ''' <remarks></remarks>
    Private m_RefNo As Long
    Private m_DefaultCode As String
    Private m_WeekDay As Long
    Private m_HrsPerDay As String
    Private m_Rate As Single
    Private m_Enabled As Boolean
    Private m_Unit As String
    Private m_Time As Long

    ''' <summary>
    ''' Private broker to track on dirty flag/row-change
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Dirty As Boolean
    ''' <summary>
    ''' Load raises this flag while a row is fetched, and the setters check it so that assignments
    ''' made during loading do not mark the object dirty.
    ''' </summary>
    Private m_Loading As Boolean

#End Region

#Region "Properties"

    ''' <summary>
    ''' RefNo has no setter, so it changes only through RowToClass or a successful InsertData. Save
    ''' uses whether it is zero to choose between insert and update.
    ''' </summary>
    ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Property DefaultCode() As String
        Get
            Return m_DefaultCode
        End Get
        Set(ByVal value As String)
            ' Assigning the current value leaves Dirty untouched, so setting an unchanged value
            ' does not cause a database write on Save. Every writable property below follows the
            ' same pattern.
            If m_DefaultCode <> value Then
                m_DefaultCode = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Property WeekDay() As Long
        Get
            Return m_WeekDay
        End Get
        Set(ByVal value As Long)
            If m_WeekDay <> value Then
                m_WeekDay = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Hours per day is kept as text rather than a number, and an empty value is saved as "00:00"
    ''' by both InsertData and UpdateData.
    ''' </summary>
    Property HoursPerDay() As String
        Get
            Return m_HrsPerDay
        End Get
        Set(ByVal value As String)
            If m_HrsPerDay <> value Then
                m_HrsPerDay = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Property Unit() As String
        Get
            Return m_Unit
        End Get
        Set(ByVal value As String)
            If m_Unit <> value Then
                m_Unit = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Property Time() As Long
        Get
            Return m_Time
        End Get
        Set(ByVal value As Long)
            If m_Time <> value Then
                m_Time = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Property Rate() As Single
        Get
            Return m_Rate
        End Get
        Set(ByVal value As Single)
            If m_Rate <> value Then
                m_Rate = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            If m_Enabled <> value Then
                m_Enabled = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Dirty is cleared only by a constructor, a successful load, an insert or an update, and there
    ''' is no public way to reset it.
    ''' </summary>
    ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region


#Region "Constructors"

    ''' <summary>
    ''' A new object starts clean with RefNo 0, so Save would insert it, but only after at least one
    ''' property is changed to a different value. For example, New() followed by Rate = 0 leaves
    ''' Dirty False, and Save then returns True with RefNo still 0 and nothing written.
    ''' </summary>
    Public Sub New()
        ''' <summary>
        ''' Initializes a new instance of clsDefaultPattern.
        ''' </summary>
        ''' <remarks></remarks>
        MyBase.new()
        m_RefNo = 0
        m_DefaultCode = String.Empty
        m_WeekDay = 0
        m_HrsPerDay = String.Empty
        m_Rate = 0
        m_Enabled = False
        m_Unit = String.Empty
        m_Time = 0
        ''' <summary>
        ''' By default the loading var set to false to indicate
        ''' object is not in a loading state; implies any changes to significant
        ''' public properties cause the Dirty flag to be set
        ''' </summary>
        ''' <remarks></remarks>
        m_Dirty = False
        m_Loading = False
    End Sub

    Public Sub New(ByVal pDefaultCode As String, ByVal pWeekDay As Long)
        ''' <summary>
        ''' Initializes a new instance of clsDefaultPattern and loads an existing instance 
        ''' identified by the DefaultCode and Week day
        ''' </summary>
        ''' <remarks></remarks>
        MyBase.new()
        m_RefNo = 0
        m_DefaultCode = String.Empty
        m_WeekDay = 0
        m_HrsPerDay = String.Empty
        m_Rate = 0
        m_Enabled = False
        m_Unit = String.Empty
        m_Time = 0
        m_Dirty = False
        m_Loading = False
        ' The lookup runs only when both keys are usable. An empty or Nothing code, or a WeekDay
        ' of 0, leaves the default values in place and issues no query.
        If Not String.IsNullOrEmpty(pDefaultCode) AndAlso pWeekDay <> 0 Then Load(pDefaultCode, pWeekDay)
    End Sub

    Public Sub New(ByVal pRefNo As Long)
        ''' <summary>
        ''' Initializes a new instance of clsDefaultPattern and
        ''' loads an existing instance identified by the pRefno
        ''' </summary>
        ''' <remarks></remarks>
        MyBase.new()
        m_RefNo = 0
        m_DefaultCode = String.Empty
        m_WeekDay = 0
        m_HrsPerDay = String.Empty
        m_Rate = 0
        m_Enabled = False
        m_Unit = String.Empty
        m_Time = 0
        m_Dirty = False
        m_Loading = False
        ' A RefNo of 0 means there is no record to fetch, so no query is issued.
        If pRefNo <> 0 Then Load(pRefNo)
    End Sub


    Public Sub New(ByVal pDataRow As DataRow)
        ''' <summary>
        ''' Initializes a new instance of clsDefaultPattern and
        ''' loads an existing instance identified by the DataRow
        ''' </summary>
        ''' <remarks></remarks>
        MyBase.new()
        m_RefNo = 0
        m_DefaultCode = String.Empty
        m_WeekDay = 0
        m_HrsPerDay = String.Empty
        m_Rate = 0
        m_Enabled = False
        m_Unit = String.Empty
        m_Time = 0
        m_Dirty = False
        m_Loading = False
        If Not pDataRow Is Nothing Then
            ' Fields are copied straight from the row's columns, so the row must carry every
            ' column RowToClass reads. Dirty is cleared so the freshly filled object does not
            ' count as changed.
            If RowToClass(pDataRow) Then
                m_Dirty = False
            End If
        End If
    End Sub

#End Region
#Region "Methods"

    Public Function Load(ByVal pDefaultCode As String, ByVal pWeekDay As Long) As Boolean
        ''' <summary>
        ''' This method loads data for an existing instance
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As String
        Dim Par(1) As Data.Common.DbParameter

        ' The flag stays raised for the whole fetch and is lowered before returning, whether or
        ' not a matching row was found.
        m_Loading = True
        Par(0) = DAC_DAL.Dac.Parameter("@DefaultCode", pDefaultCode)
        Par(1) = DAC_DAL.Dac.Parameter("@WeekDay", pWeekDay)
        SQL = "SELECT * FROM DefaultPatterns WHERE [DefaultCode] = @DefaultCode AND [WeekDay] = @WeekDay"
        ' When no row matches, the fields keep their previous values and the method returns False.
        If getData(SQL, Par) Then
            m_Dirty = False
            Success = True
        End If
        m_Loading = False
        Return Success
    End Function

    Public Function Load(ByVal pRefNo As Long) As Boolean
        ''' <summary>
        ''' This method loads data for an existing instance
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As String
        Dim Par(0) As Data.Common.DbParameter

        m_Loading = True
        Par(0) = DAC_DAL.Dac.Parameter("@Refno", pRefNo)
        ' The key travels as a parameter instead of being written into the SQL text, and getData
        ' takes the first row returned.
        SQL = "SELECT * FROM DefaultPatterns WHERE [RefNo] = @RefNo"
        If getData(SQL, Par) Then
            m_Dirty = False
            Success = True
        End If
        m_Loading = False
        Return Success
    End Function

    Private Function getData(ByVal pSQL As String, ByVal ParamArray Par() As Data.Common.DbParameter) As Boolean
        ''' <summary>
        ''' This private method fills the member variables
        ''' with values from the database
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim DT As DataTable = DAC_DAL.Dac.ExecuteDataTable(pSQL, Par)

        ' A nonzero row count converts to True. Only the first row is mapped, and any further
        ' matches are ignored.
        If DT.Rows.Count Then
            Dim DR = DT.Rows(0)
            If RowToClass(DR) Then
                Success = True
            End If
        End If
        Return Success
    End Function

    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        ''' <summary>
        ''' This private method extracts the data record 
        ''' and places the result in the member fields
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Try
            ' A column holding DBNull maps to the field's empty value (0, String.Empty or False).
            ' Any other value is converted to the field's type when it is assigned.
            m_RefNo = IIf(DR("RefNo").Equals(DBNull.Value), 0, DR("Refno"))
            m_DefaultCode = IIf(DR("DefaultCode").Equals(DBNull.Value), String.Empty, DR("DefaultCode"))
            m_WeekDay = IIf(DR("WeekDay").Equals(DBNull.Value), 0, DR("WeekDay"))
            m_HrsPerDay = IIf(DR("HrsPerDay").Equals(DBNull.Value), String.Empty, DR("HrsPerDay"))
            m_Unit = IIf(DR("Unit").Equals(DBNull.Value), String.Empty, DR("Unit"))
            m_Time = IIf(DR("Time").Equals(DBNull.Value), 0, DR("Time"))
            m_Rate = IIf(DR("Rate").Equals(DBNull.Value), 0, DR("Rate"))
            m_Enabled = IIf(DR("Enabled").Equals(DBNull.Value), False, DR("Enabled"))

            Success = True
        Catch ex As Exception
            Success = False
            ' A conversion or missing-column error is rethrown to the caller. Fields assigned
            ' before the failing column keep their new values.
            Throw
        End Try
        Return Success
    End Function

    Public Function Save() As Boolean
        ''' <summary>
        ''' Save performs an insert or an update depending on 
        ''' whether or not the member variable RefNo has a value
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        ' RefNo stays 0 until a row is loaded or inserted, so this test is the only switch between
        ' creating a record and changing one.
        If m_RefNo = 0 Then
            Success = InsertData()
        Else
            Success = UpdateData()
        End If
        Return Success
    End Function

    Public Function InsertData() As Boolean
        ''' <summary>
        ''' This function performs the Insert SQL
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As New Text.StringBuilder
        Dim V As New Text.StringBuilder
        Dim Par(6) As Data.Common.DbParameter
        Dim retVal As Long = 0

        If m_Dirty Then
            SQL.Append("INSERT INTO DefaultPatterns(")
            V.Append(" VALUES(")
            SQL.Append("[DefaultCode],")
            V.Append("@DefCode,")
            ' Empty DefaultCode and Unit are stored as NULL, while an empty HrsPerDay becomes
            ' "00:00". WeekDay, Time, Rate and Enabled are sent as they stand.
            If String.IsNullOrEmpty(m_DefaultCode) Then
                Par(0) = DAC_DAL.Dac.Parameter("@DefCode", DBNull.Value)
            Else
                Par(0) = DAC_DAL.Dac.Parameter("@DefCode", m_DefaultCode)
            End If
            SQL.Append("[WeekDay],")
            V.Append("@WeekDay,")
            Par(1) = DAC_DAL.Dac.Parameter("@WeekDay", m_WeekDay)
            SQL.Append("[HrsPerDay],")
            V.Append("@HPD,")
            If String.IsNullOrEmpty(m_HrsPerDay) Then
                Par(2) = DAC_DAL.Dac.Parameter("@HPD", "00:00")
            Else
                Par(2) = DAC_DAL.Dac.Parameter("@HPD", m_HrsPerDay)
            End If
            SQL.Append("[Unit],")
            V.Append("@Unit,")
            If String.IsNullOrEmpty(m_Unit) Then
                Par(3) = DAC_DAL.Dac.Parameter("@Unit", DBNull.Value)
            Else
                Par(3) = DAC_DAL.Dac.Parameter("@Unit", m_Unit)
            End If
            SQL.Append("[Time],")
            V.Append("@Time,")
            Par(4) = DAC_DAL.Dac.Parameter("@Time", m_Time)

            SQL.Append("[Rate],")
            V.Append("@Rate,")
            Par(5) = DAC_DAL.Dac.Parameter("@Rate", m_Rate)

            SQL.Append("[Enabled])")
            V.Append("@Enabled)")
            Par(6) = DAC_DAL.Dac.Parameter("@Enabled", m_Enabled)

            ' The column list and the VALUES list are built in the same order, so the text ends as
            ' [Enabled]) VALUES(@DefCode,@WeekDay,@HPD,@Unit,@Time,@Rate,@Enabled).
            SQL.Append(V.ToString)

            retVal = DAC_DAL.Dac.ExecNonQueryParam(SQL.ToString, Par)

            ' A nonzero result from ExecNonQueryParam is taken as the new record's RefNo, which
            ' makes the next Save an update. A zero result leaves the object dirty and returns
            ' False.
            If retVal Then
                m_RefNo = retVal
                m_Dirty = False
                Success = True
            End If
        Else
            ' Nothing has changed, so nothing is written and the call still reports success.
            Success = True
        End If
        Return Success
    End Function

    Public Function UpdateData() As Boolean
        ''' <summary>
        ''' This function performs the Update SQL
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As New Text.StringBuilder
        Dim Par(7) As Data.Common.DbParameter

        ' Values are mapped the same way as in InsertData, with empty code and unit sent as NULL
        ' and empty hours as "00:00". The row to change is chosen by the current RefNo.
        If m_Dirty Then
            SQL.Append("UPDATE DefaultPatterns SET ")
            SQL.Append("[DefaultCode] = @DefaultCode,")
            If String.IsNullOrEmpty(m_DefaultCode) Then
                Par(0) = DAC_DAL.Dac.Parameter("@DefaultCode", DBNull.Value)
            Else
                Par(0) = DAC_DAL.Dac.Parameter("@DefaultCode", m_DefaultCode)
            End If
            SQL.Append("[WeekDay] = @WeekDay,")
            Par(1) = DAC_DAL.Dac.Parameter("@WeekDay", m_WeekDay)
            SQL.Append("[HrsPerDay] = @HPD,")
            If String.IsNullOrEmpty(m_HrsPerDay) Then
                Par(2) = DAC_DAL.Dac.Parameter("@HPD", "00:00")
            Else
                Par(2) = DAC_DAL.Dac.Parameter("@HPD", m_HrsPerDay)
            End If
            SQL.Append("[Unit] = @Unit,")
            If String.IsNullOrEmpty(m_Unit) Then
                Par(3) = DAC_DAL.Dac.Parameter("@Unit", DBNull.Value)
            Else
                Par(3) = DAC_DAL.Dac.Parameter("@Unit", m_Unit)
            End If
            SQL.Append("[Time] = @Time,")
            Par(4) = DAC_DAL.Dac.Parameter("@Time", m_Time)

            SQL.Append("[Rate] = @Rate,")
            Par(5) = DAC_DAL.Dac.Parameter("@Rate", m_Rate)

            SQL.Append("[Enabled] = @Enabled ")
            Par(6) = DAC_DAL.Dac.Parameter("@Enabled", m_Enabled)

            SQL.Append("WHERE RefNo = @RefNo")
            Par(7) = DAC_DAL.Dac.Parameter("@RefNo", m_RefNo)

            ' The result of the call is not inspected. Dirty is cleared and True returned once the
            ' call completes without throwing.
            DAC_DAL.Dac.ExecNonQueryParam(SQL.ToString, Par)
            m_Dirty = False
            Success = True
        Else
            Success = True
        End If
        Return Success
    End Function

#End Region

End Class
