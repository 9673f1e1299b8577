' Maps one row of the UserRates table to an editable object and back. Values arrive through Load
' (by code and weekday, or by RefNo), from a supplied DataRow, or copied from a default pattern
' for a user. All of these paths funnel into RowToClass or PatternToRate, which write the private
' fields directly. Public setters mark the object dirty only when a value actually changes outside
' a load. Save uses RefNo to choose between InsertData for a new row and UpdateData for an
' existing one, and each does nothing when the object is clean.
Imports DAC_DAL
Public Class clsUserRate
#Region "clsUserRateDeclarations"
    Private m_RefNo As Int64 = 0
    Private m_DefaultPattern As String = String.Empty
    Private m_Code As String = String.Empty
    ''' <summary>
    ''' m_WeekDay together with m_Code identifies a rate in the code-and-weekday Load.
    ''' </summary>
    Private m_WeekDay As Int64 = 0
    ''' <summary>
    ''' Held as text in HH:MM form; RowToClass normalizes whatever the table returns.
    ''' </summary>
    Private m_HrsPerDay As String = String.Empty
    Private m_Unit As String = String.Empty
    Private m_Time As Int64 = 0
    Private m_Rate As Single = 0
    Private m_Enabled As Boolean = False
    Private m_Override As Boolean = False
    ''' <summary>
    ''' Set by any changing property setter outside a load, and cleared after a successful load,
    ''' insert or update; InsertData and UpdateData skip the database while it is False.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' True only while a Load call runs, so setters invoked during loading do not mark the object
    ''' dirty; Load resets it in a Finally block even if the query throws.
    ''' </summary>
    Private m_Loading As Boolean = False
#End Region
#Region "clsUserRatePublicProperties"
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property
    Public Property DefaultPattern() As String
        Get
            Return m_DefaultPattern
        End Get
        Set(ByVal value As String)
            ' All setters share one pattern: assigning the current value is ignored, so
            ' re-entering the same value keeps the object clean.
            If Not m_DefaultPattern = value Then
                m_DefaultPattern = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set(ByVal value As String)
            If Not m_Code = value Then
                m_Code = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property WeekDay() As Int64
        Get
            Return m_WeekDay
        End Get
        Set(ByVal value As Int64)
            If m_WeekDay <> value Then
                m_WeekDay = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property HoursPerDay() As String
        Get
            Return m_HrsPerDay
        End Get
        Set(ByVal value As String)
            If Not m_HrsPerDay = value Then
                m_HrsPerDay = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Unit() As String
        Get
            Return m_Unit
        End Get
        Set(ByVal value As String)
            If Not m_Unit = value Then
                m_Unit = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Time() As Int64
        Get
            Return m_Time
        End Get
        Set(ByVal value As Int64)
            If m_Time <> value Then
                m_Time = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Rate() As Single
        Get
            Return m_Rate
        End Get
        Set(ByVal value As Single)
            If m_Rate <> value Then
                m_Rate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            If m_Enabled <> value Then
                m_Enabled = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property Override() As Boolean
        Get
            Return m_Override
        End Get
        Set(ByVal value As Boolean)
            If m_Override <> value Then
                m_Override = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read-only to callers; only the setters, loads, constructors and saves change it.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property
#End Region
#Region "clsUserRateConstructrs"
    Public Sub New()
        ' Default constructor...do nothing
    End Sub
    ''' <summary>
    ''' An empty code or a zero weekday skips the query, leaving a blank object with RefNo 0 that
    ''' Save would insert.
    ''' </summary>
    Public Sub New(ByVal pCode As String, ByVal pWeekDay As Int64)
        If Not String.IsNullOrEmpty(pCode) AndAlso pWeekDay <> 0 Then
            Load(pCode, pWeekDay)
        End If
    End Sub
    ''' <summary>
    ''' RefNo 0 means no stored row, so it is never queried.
    ''' </summary>
    Public Sub New(ByVal pRefNo As Int64)
        If pRefNo <> 0 Then
            Load(pRefNo)
        End If
    End Sub
    Public Sub New(ByVal pDatarow As DataRow)
        If Not pDatarow Is Nothing Then
            ' The fields are filled directly, bypassing the setters, and Dirty is then cleared, so
            ' the object starts clean.
            If RowToClass(pDatarow) Then
                m_Dirty = False
            End If
        End If
    End Sub
    Public Sub New(ByVal pDefPattern As clsDefaultPattern, ByVal User As clsSystemUser)
        If Not pDefPattern Is Nothing And Not User Is Nothing Then
            ' The resulting rate has RefNo 0 and is marked dirty, so a later Save inserts it as a
            ' new row for the user.
            PatternToRate(pDefPattern, User)
        End If
    End Sub
#End Region
#Region "clsUserRateMethods"
    Public Function Load(ByVal pCode As String, ByVal pWeekDay As Int64) As Boolean
        Dim SelectCommand As String
        ' An upper bound of 1 gives two slots in VB, one per parameter.
        Dim SelectparamList(1) As Data.Common.DbParameter
        ' Assigning the function name sets the default return, so any path that misses the success
        ' branch yields False.
        Load = False
        m_Loading = True
        SelectparamList(0) = Dac.Parameter("@Code", pCode)
        SelectparamList(1) = Dac.Parameter("@WeekDay", pWeekDay)
        SelectCommand = "SELECT * FROM UserRates WHERE [CODE] = @Code AND [WeekDay] = @WeekDay"
        Try
            ' Both lookups pass through getData. If no row matches, the fields and Dirty keep
            ' their previous values and Load returns False.
            If getData(SelectCommand, SelectparamList) Then
                m_Dirty = False
                Load = True
            End If
        Finally
            m_Loading = False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as the code-and-weekday overload, keyed by the table's RefNo.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim SelectCommand As String
        Dim SelectparamList(0) As Data.Common.DbParameter
        Load = False
        m_Loading = True
        SelectparamList(0) = Dac.Parameter("@RefNo", pRefNo)
        SelectCommand = "SELECT * FROM UserRates WHERE [RefNo] = @RefNo"
        Try
            If getData(SelectCommand, SelectparamList) Then
                m_Dirty = False
                Load = True
            End If
        Finally
            m_Loading = False
        End Try
    End Function
    Private Function getData(ByVal pSQL As String, ByVal ParamArray Par() As Data.Common.DbParameter) As Boolean
        Dim BO As Boolean = False
        Dim DT As DataTable
        DT = DAC_DAL.Dac.ExecuteDataTable(pSQL, Par)
        ' When several rows match, only the first is used; an empty result returns False without
        ' touching the fields.
        If DT.Rows.Count() <> 0 Then
            Dim P As DataRow = DT.Rows(0)
            If RowToClass(P) Then
                m_Dirty = False
                BO = True
            End If
        End If
        Return BO
    End Function

    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim Result As Boolean = False
        Try
            ' Each field takes its column value, or 0, an empty string or False when the column is
            ' NULL. IIf evaluates both branches, and its Object result converts implicitly to the
            ' field's type.
            m_RefNo = IIf(DR("RefNo").Equals(DBNull.Value), 0, DR("Refno"))
            m_DefaultPattern = IIf(DR("DefaultPattern").Equals(DBNull.Value), String.Empty, DR("DefaultPattern"))
            m_Code = IIf(DR("CODE").Equals(DBNull.Value), String.Empty, DR("CODE"))
            m_WeekDay = IIf(DR("WeekDay").Equals(DBNull.Value), 0, DR("WeekDay"))
            ' Hours are stored in the form HH:MM. A value with a colon is padded to two-digit
            ' hours and minutes; otherwise a colon is inserted after two characters, so "0730" or
            ' "07:30" both become "07:30". NULL becomes "00:00".
            If DR("HrsPerDay").Equals(DBNull.Value) OrElse DR("HrsPerDay").Equals(CStr("00:00")) Then
                m_HrsPerDay = "00:00"
            ElseIf DR("HrsPerDay").ToString.Contains(":") Then
                m_HrsPerDay = DR("HrsPerDay").ToString.Split(":"c)(0).PadLeft(2, "0"c) & ":" & DR("HrsPerDay").ToString.Split(":"c)(1).PadRight(2, "0"c)
            ElseIf DR("HrsPerDay").ToString.Length >= 2 Then
                m_HrsPerDay = DR("HrsPerDay").ToString.Replace(":", String.Empty).Insert(2, ":")
            Else
                m_HrsPerDay = DR("HrsPerDay").ToString.Chars("00") & ":00"
            End If
            m_Unit = IIf(DR("Unit").Equals(DBNull.Value), String.Empty, DR("Unit"))
            m_Time = IIf(DR("Time").Equals(DBNull.Value), 0, DR("Time"))
            m_Rate = IIf(DR("Rate").Equals(DBNull.Value), 0, DR("Rate"))
            m_Enabled = IIf(DR("Enabled").Equals(DBNull.Value), False, DR("Enabled"))
            m_Override = IIf(DR("Override").Equals(DBNull.Value), False, DR("Override"))
            Result = True
        Catch ex As Exception
            Result = False
            ' The exception is rethrown, so a missing column or an unconvertible value reaches the
            ' caller and Result False is never returned.
            Throw
        End Try
        Return Result
    End Function

    Public Function Save() As Boolean
        Save = False
        ' RefNo 0 marks an object with no stored row yet, such as one built from a pattern.
        If m_RefNo = 0 Then
            Save = InsertData()
        Else
            Save = UpdateData()
        End If
    End Function
    Public Function InsertData() As Boolean
        Dim InsertCommand As New System.Text.StringBuilder
        Dim L1 As New System.Text.StringBuilder
        ' Nine parameters, indexes 0 to 8, one per column in the INSERT list. Column names and
        ' placeholders are built in two builders and joined at the end.
        Dim ParamList(8) As Data.Common.DbParameter
        Dim result As Int64 = 0
        InsertData = False
        If m_Dirty Then
            InsertCommand.Append("INSERT INTO UserRates (")
            L1.Append(" VALUES(")

            InsertCommand.Append("[DefaultPattern],")
            L1.Append("@DefPat,")
            ' Empty strings are stored as NULL for DefaultPattern, Code and Unit, while empty
            ' hours are stored as 00:00, matching how RowToClass reads them back.
            If String.IsNullOrEmpty(m_DefaultPattern) Then
                ParamList(0) = Dac.Parameter("@DefPat", DBNull.Value)
            Else
                ParamList(0) = Dac.Parameter("@DefPat", m_DefaultPattern)
            End If

            InsertCommand.Append("[Code],")
            L1.Append("@Code,")
            If String.IsNullOrEmpty(m_Code) Then
                ParamList(1) = Dac.Parameter("@Code", DBNull.Value)
            Else
                ParamList(1) = Dac.Parameter("@Code", m_Code)
            End If

            InsertCommand.Append("[WeekDay],")
            L1.Append("@WeekDay,")
            ParamList(2) = Dac.Parameter("@WeekDay", m_WeekDay)

            InsertCommand.Append("[HrsPerDay],")
            L1.Append("@HPD,")
            If String.IsNullOrEmpty(m_HrsPerDay) Then
                ParamList(3) = Dac.Parameter("@HPD", "00:00")
            Else
                ParamList(3) = Dac.Parameter("@HPD", m_HrsPerDay)
            End If

            InsertCommand.Append("[Unit],")
            L1.Append("@Unit,")
            If String.IsNullOrEmpty(m_Unit) Then
                ParamList(4) = Dac.Parameter("@Unit", DBNull.Value)
            Else
                ParamList(4) = Dac.Parameter("@Unit", m_Unit)
            End If

            InsertCommand.Append("[Time],")
            L1.Append("@Time,")
            ParamList(5) = Dac.Parameter("@Time", m_Time)

            InsertCommand.Append("[Rate],")
            L1.Append("@Rate,")
            ParamList(6) = Dac.Parameter("@Rate", m_Rate)

            InsertCommand.Append("[Enabled],")
            L1.Append("@Enabled,")
            ParamList(7) = Dac.Parameter("@Enabled", m_Enabled)

            InsertCommand.Append("[Override])")
            L1.Append("@Override)")
            ParamList(8) = Dac.Parameter("@Override", m_Override)

            InsertCommand.Append(L1.ToString())
            result = DAC_DAL.Dac.ExecNonQueryParam(InsertCommand.ToString(), ParamList)
            ' A non-zero result from ExecNonQueryParam is taken as the new RefNo, so later saves
            ' of this object go to UpdateData; zero leaves it dirty and returns False.
            If result <> 0 Then
                m_RefNo = result
                m_Dirty = False
                InsertData = True
            End If
        Else
            ' A clean object counts as saved without any database call.
            InsertData = True
        End If

    End Function
    Public Function UpdateData() As Boolean
        Dim UpdateCommand As New System.Text.StringBuilder
        ' Ten parameters: the nine columns plus RefNo for the WHERE clause.
        Dim ParamList(9) As Data.Common.DbParameter
        UpdateData = False

        If m_Dirty Then
            UpdateCommand.Append("UPDATE UserRates SET ")
            UpdateCommand.Append("[DefaultPattern] = @DefPat,")
            ' Empty strings become NULL exactly as in InsertData, so both paths store the same
            ' values for the same object.
            If String.IsNullOrEmpty(m_DefaultPattern) Then
                ParamList(0) = Dac.Parameter("@DefPat", DBNull.Value)
            Else
                ParamList(0) = Dac.Parameter("@DefPat", m_DefaultPattern)
            End If

            UpdateCommand.Append("[Code] = @Code,")
            If String.IsNullOrEmpty(m_Code) Then
                ParamList(1) = Dac.Parameter("@Code", DBNull.Value)
            Else
                ParamList(1) = Dac.Parameter("@Code", m_Code)
            End If

            UpdateCommand.Append("[WeekDay] = @WeekDay,")
            ParamList(2) = Dac.Parameter("@WeekDay", m_WeekDay)

            UpdateCommand.Append("[HrsPerDay] = @HPD,")
            If String.IsNullOrEmpty(m_HrsPerDay) Then
                ParamList(3) = Dac.Parameter("@HPD", "00:00")
            Else
                ParamList(3) = Dac.Parameter("@HPD", m_HrsPerDay)
            End If
            UpdateCommand.Append("[Unit] = @Unit,")
            If String.IsNullOrEmpty(m_Unit) Then
                ParamList(4) = Dac.Parameter("@Unit", DBNull.Value)
            Else
                ParamList(4) = Dac.Parameter("@Unit", m_Unit)
            End If

            UpdateCommand.Append("[Time] = @Time,")
            ParamList(5) = Dac.Parameter("@Time", m_Time)

            UpdateCommand.Append("[Rate] = @Rate,")
            ParamList(6) = Dac.Parameter("@Rate", m_Rate)

            UpdateCommand.Append("[Enabled] = @Enabled,")
            ParamList(7) = Dac.Parameter("@Enabled", m_Enabled)

            ' The last SET item ends with a space rather than a comma, so the WHERE clause can
            ' follow directly.
            UpdateCommand.Append("[Override] = @Override ")
            ParamList(8) = Dac.Parameter("@Override", m_Override)

            UpdateCommand.Append("WHERE RefNo = @RefNo")
            ParamList(9) = Dac.Parameter("@RefNo", m_RefNo)

            ' The return value is not examined here; Dirty is cleared and True returned once the
            ' command runs without throwing.
            DAC_DAL.Dac.ExecNonQueryParam(UpdateCommand.ToString(), ParamList)
            m_Dirty = False
            UpdateData = True
        Else
            UpdateData = True
        End If

    End Function
    ''' <summary>
    ''' Copies the pattern's schedule values into the fields under the given user's code, with
    ''' Override reset to False and RefNo to 0.
    ''' </summary>
    Private Function PatternToRate(ByVal DefPat As clsDefaultPattern, ByVal User As clsSystemUser) As Boolean
        Dim Results As Boolean = True
        Try
            m_RefNo = 0
            m_DefaultPattern = DefPat.DefaultCode
            m_Code = User.Code
            m_WeekDay = DefPat.WeekDay
            m_HrsPerDay = DefPat.HoursPerDay
            m_Unit = DefPat.Unit
            m_Time = DefPat.Time
            m_Rate = DefPat.Rate
            m_Enabled = DefPat.Enabled
            m_Override = False
            ' Marked dirty even though the setters were bypassed, because nothing is stored yet
            ' and Save must write it.
            m_Dirty = True
        Catch ex As Exception
            Results = False
            Throw
        End Try
        Return Results
    End Function
#End Region
End Class
