' Represents one row of the ServiceItems table and reads and writes it through Dac. An item is
' loaded by RefNo, by name plus Lanviria flag, or from a DataRow the caller already holds. Both
' Load overloads build a SELECT and pass it to getData, which takes the first returned row and
' hands it to RowToClass to copy the columns into the fields. Property setters set m_Dirty only
' when the value changes and m_Loading is off, and InsertData and UpdateData skip the database
' when nothing is dirty. Save picks INSERT while RefNo is still 0 and UPDATE otherwise; a
' successful insert stores the returned id as RefNo, so later saves update that row.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.Text

Public Class clsServiceItem


#Region " Object Data "
    Private m_Refno As Long = 0
    Private m_ServiceName As String = String.Empty
    Private m_Lanviria As Boolean = False
    Private m_Type As Long = 0                  '1.Individual, 2.Business, 3.Employee, 4.Registration, 5.Users Time, 6.Creditor, 7.One-Off.
    Private m_ServiceHeader As Long = 0
    ''' <summary>
    ''' A new item defaults to the current calendar year, the same fallback RowToClass uses when the
    ''' Year column is NULL.
    ''' </summary>
    Private m_Year As Long = Now.Year
    Private m_PeriodYearEnd As Boolean = False
    Private m_FixedCost As Boolean = False
    Private m_FixedAmount As Double
    Private m_WarnDays As Long = 0

#End Region

#Region " Object Property's "

    Public ReadOnly Property RefNo() As Long
        Get
            Return m_Refno
        End Get
    End Property

    Public Property ServiceName() As String
        Get
            Return m_ServiceName
        End Get
        Set(ByVal Value As String)
            If Not m_ServiceName = Value Then
                m_ServiceName = Value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Lanviria() As Boolean
        Get
            Return m_Lanviria
        End Get
        Set(ByVal value As Boolean)
            If m_Lanviria <> value Then
                m_Lanviria = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Type() As Long
        Get
            Return m_Type
        End Get
        Set(ByVal value As Long)
            If m_Type <> value Then
                m_Type = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property ServiceHeader() As Long
        Get
            Return m_ServiceHeader
        End Get
        Set(ByVal value As Long)
            If m_ServiceHeader <> value Then
                m_ServiceHeader = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Year() As Long
        Get
            Return m_Year
        End Get
        Set(ByVal value As Long)
            If m_Year <> value Then
                m_Year = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property PeriodYearEnd() As Boolean
        Get
            Return m_PeriodYearEnd
        End Get
        Set(ByVal value As Boolean)
            If m_PeriodYearEnd <> value Then
                m_PeriodYearEnd = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property FixedCost() As Boolean
        Get
            Return m_FixedCost
        End Get
        Set(ByVal value As Boolean)
            If m_FixedCost <> value Then
                m_FixedCost = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property FixedAmount() As Double
        Get
            Return m_FixedAmount
        End Get
        Set(ByVal value As Double)
            If m_FixedAmount <> value Then
                m_FixedAmount = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property WarnDays() As Long
        Get
            Return m_WarnDays
        End Get
        Set(ByVal value As Long)
            If m_WarnDays <> value Then
                m_WarnDays = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Private m_Dirty As Boolean = False
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

    ''' <summary>
    ''' True only inside the Load methods; while it is set, the setters leave m_Dirty unchanged, so
    ''' loading never counts as an edit.
    ''' </summary>
    Private m_Loading As Boolean = False

#End Region

#Region " New "

    Public Sub New()
        ' This is the blank constructor
    End Sub

    Public Sub New(ByVal pRefNo As Long)

        ' A RefNo of 0 or below leaves a blank object with RefNo 0, so calling Save on it would
        ' insert a new row.
        If Not pRefNo > 0 Then Exit Sub

        Load(pRefNo)
    End Sub

    Public Sub New(ByVal pDatarow As DataRow)

        If pDatarow Is Nothing Then Exit Sub

        ' RowToClass writes fields directly and never sets m_Dirty, and on a bad row it rethrows
        ' rather than returning False, so the object starts clean.
        If RowToClass(pDatarow) Then m_Dirty = False

    End Sub

#End Region

#Region " Load Data "
    Public Function Load(ByVal pRefNo As Long) As Boolean

        Dim result As Boolean = False
        Dim SQLStr As New StringBuilder


        m_Loading = True

        ' pRefNo is a Long, so formatting it into the SQL text yields only digits.
        SQLStr.AppendFormat("SELECT [RefNo],[ServiceName],[Lanviria],[Type],[ServiceHeader],[Year],[PeriodYearEnd],[FixedCost],[FixedAmount],[WarnDays] FROM ServiceItems WHERE Refno = {0}", pRefNo)

        If getData(SQLStr.ToString) Then
            m_Dirty = False
            result = True
        End If
        m_Loading = False

        Return result
    End Function

    Public Function Load(ByVal pServiceName As String, ByVal pLanviria As Boolean) As Boolean

        Dim result As Boolean = False
        Dim SQLStr As New StringBuilder


        m_Loading = True

        ' Doubling single quotes keeps a name such as Smith's inside the literal as 'Smith''s'.
        SQLStr.AppendFormat("SELECT [RefNo],[ServiceName],[Lanviria],[Type],[ServiceHeader],[Year],[PeriodYearEnd],[FixedCost],[FixedAmount],[WarnDays] FROM ServiceItems WHERE [ServiceName] = '{0}' AND [Lanviria] = {1}", Replace(pServiceName, "'", "''"), pLanviria)

        If getData(SQLStr.ToString) Then
            m_Dirty = False
            result = True
        End If
        m_Loading = False

        Return result
    End Function


    ''' <summary>
    ''' Shared by both Load overloads. Only the first row is used if the query matches several, and
    ''' an empty result returns False with the fields unchanged.
    ''' </summary>
    Function getData(ByVal pSQL As String)

        Dim result As Boolean = False

        ' Load Default
        Dim datDefaults As DataTable = Dac.ExecDataReader(pSQL, False)

        If datDefaults.Rows.Count = 0 Then Return result

        Dim dr As DataRow = datDefaults.Rows(0)

        If RowToClass(dr) Then
            result = True
        End If

        Return result
    End Function

    Private Function RowToClass(ByVal DR As DataRow) As Boolean

        Dim result As Boolean = False

        Try
            ' Each NULL column becomes a default: 0 for numbers, String.Empty for the name, False
            ' for flags and the current year for Year. For example, a row with only RefNo 7 filled
            ' in loads as RefNo 7 with an empty name and today's year.
            m_Refno = IIf(DR("RefNo").Equals(DBNull.Value), 0, DR("RefNo"))
            m_ServiceName = IIf(DR("ServiceName").Equals(DBNull.Value), String.Empty, DR("ServiceName"))
            m_Lanviria = IIf(DR("Lanviria").Equals(DBNull.Value), False, DR("Lanviria"))
            m_Type = IIf(DR("Type").Equals(DBNull.Value), 0, DR("Type"))
            m_ServiceHeader = IIf(DR("ServiceHeader").Equals(DBNull.Value), 0, DR("ServiceHeader"))
            m_Year = IIf(DR("Year").Equals(DBNull.Value), Now.Year, DR("Year"))
            m_PeriodYearEnd = IIf(DR("PeriodYearEnd").Equals(DBNull.Value), False, DR("PeriodYearEnd"))
            m_FixedCost = IIf(DR("FixedCost").Equals(DBNull.Value), False, DR("FixedCost"))
            m_FixedAmount = IIf(DR("FixedAmount").Equals(DBNull.Value), 0, DR("FixedAmount"))
            m_WarnDays = GlobalFunctions.NzLong(DR("WarnDays"), 0)

            result = True
        Catch ex As Exception
            result = False
            Throw
        End Try

        Return result
    End Function
#End Region

#Region " Save Data "

    Public Function Save() As Boolean
        Dim result As Boolean = False

        ' RefNo is 0 for an item never saved, whether built with the blank constructor or after a
        ' load that found nothing, and that selects the INSERT path.
        If m_Refno = 0 Then
            result = InsertData()
        Else
            result = UpdateData()
        End If

        Return result
    End Function

    Public Function InsertData() As Boolean

        Dim result As Boolean = False
        Dim sqlStr As StringBuilder = New StringBuilder
        Dim sqlFields As StringBuilder = New StringBuilder
        ' Nine slots, indexes 0 to 8, one per column in the INSERT. The column list, the VALUES
        ' list and the parameters are appended side by side so they stay in the same order.
        Dim Param(8) As System.Data.Common.DbParameter
        Dim newid As Long = 0

        ' Returning True when clean lets Save report success without touching the database.
        If Not m_Dirty Then Return True

        sqlStr.Append("INSERT INTO ServiceItems (")
        sqlFields.Append(" VALUES(")

        ' ServiceName 
        sqlStr.Append("[ServiceName], ")
        sqlFields.Append("@SERN, ")
        ' An empty or Nothing name is stored as NULL, which RowToClass reads back as String.Empty.
        If String.IsNullOrEmpty(m_ServiceName) Then
            Param(0) = Dac.Parameter("@SERN", DBNull.Value)
        Else
            Param(0) = Dac.Parameter("@SERN", m_ServiceName)
        End If


        ' Lanviria
        sqlStr.Append("[Lanviria], ")
        sqlFields.Append("@KEYT, ")
        Param(1) = Dac.Parameter("@KEYT", m_Lanviria)

        ' Type
        sqlStr.Append("[Type], ")
        sqlFields.Append("@TYPE, ")
        Param(2) = Dac.Parameter("@TYPE", m_Type)

        ' ServiceHeader
        sqlStr.Append("[ServiceHeader], ")
        sqlFields.Append("@SERH, ")
        Param(3) = Dac.Parameter("@SERH", m_ServiceHeader)

        ' Year
        sqlStr.Append("[Year], ")
        sqlFields.Append("@YEAR, ")
        Param(4) = Dac.Parameter("@YEAR", m_Year)

        ' PeriodYearEnd
        sqlStr.Append("[PeriodYearEnd], ")
        sqlFields.Append("@PYE, ")
        Param(5) = Dac.Parameter("@PYE", m_PeriodYearEnd)

        ' FixedCost
        sqlStr.Append("[FixedCost], ")
        sqlFields.Append("@FCOST, ")
        Param(6) = Dac.Parameter("@FCOST", m_FixedCost)

        ' FixedAmount
        sqlStr.Append("[FixedAmount], ")
        sqlFields.Append("@FAM, ")
        Param(7) = Dac.Parameter("@FAM", m_FixedAmount)

        ' WarnDays
        sqlStr.Append("[WarnDays])")
        sqlFields.Append("@WRND)")
        Param(8) = Dac.Parameter("@WRND", m_WarnDays)

        sqlStr.Append(sqlFields.ToString)

        newid = Dac.ExecNonQueryParam(sqlStr.ToString, Param)

        ' A zero return leaves RefNo at 0 and the object dirty, so the next Save attempts the
        ' INSERT again.
        If Not newid = 0 Then
            m_Refno = newid
            m_Dirty = False
            result = True
        End If

        Return result
    End Function

    Public Function UpdateData() As Boolean

        Dim result As Boolean = False
        Dim sqlStr As StringBuilder = New StringBuilder
        ' Ten slots: the nine column values plus the RefNo used in the WHERE clause.
        Dim Param(9) As System.Data.Common.DbParameter


        If Not m_Dirty Then Return True

        sqlStr.Append("UPDATE ServiceItems SET ")

        ' ServiceName 
        sqlStr.Append("[ServiceName] = @SERN, ")
        If String.IsNullOrEmpty(m_ServiceName) Then
            Param(0) = Dac.Parameter("@SERN", DBNull.Value)
        Else
            Param(0) = Dac.Parameter("@SERN", m_ServiceName)
        End If


        ' Lanviria
        sqlStr.Append("[Lanviria] = @KEYT, ")
        Param(1) = Dac.Parameter("@KEYT", m_Lanviria)

        ' Type
        sqlStr.Append("[Type] = @TYPE, ")
        Param(2) = Dac.Parameter("@TYPE", m_Type)

        ' ServiceHeader
        sqlStr.Append("[ServiceHeader] = @SERH, ")
        Param(3) = Dac.Parameter("@SERH", m_ServiceHeader)

        ' Year
        sqlStr.Append("[Year] = @YEAR, ")
        Param(4) = Dac.Parameter("@YEAR", m_Year)

        ' PeriodYearEnd
        sqlStr.Append("[PeriodYearEnd] = @PYE, ")
        Param(5) = Dac.Parameter("@PYE", m_PeriodYearEnd)

        ' FixedCost
        sqlStr.Append("[FixedCost] = @FCOST, ")
        Param(6) = Dac.Parameter("@FCOST", m_FixedCost)

        ' FixedAmount
        sqlStr.Append("[FixedAmount] = @FAM, ")
        Param(7) = Dac.Parameter("@FAM", m_FixedAmount)

        ' WarnDays
        sqlStr.Append("[WarnDays] = @WRND")
        Param(8) = Dac.Parameter("@WRND", m_WarnDays)

        ' RefNo
        sqlStr.Append(" WHERE RefNo = @Refno")
        Param(9) = Dac.Parameter("@RefNo", m_Refno)


        ' The return value is ignored, so the object is marked clean whether or not a row matched
        ' RefNo. An exception from this call skips the reset and leaves the object dirty.
        Dac.ExecNonQueryParam(sqlStr.ToString, Param)

        m_Dirty = False
        result = True

        Return result
    End Function

    ''' <summary>
    ''' Orders items with Lanviria True before those with False, because the argument's flag is
    ''' compared against this one, then orders by ServiceName ascending. For example, if this item
    ''' has False and Item1 has True, True.CompareTo(False) is 1, so this item sorts after Item1.
    ''' </summary>
    Function CompareTo(Item1 As clsServiceItem) As Integer
        Dim ret As Integer

        ' compare on Lanviria first, then do a string compare on the ServiceName
        ret = Item1.Lanviria.CompareTo(Lanviria)
        If ret = 0 Then
            Return ServiceName.CompareTo(Item1.ServiceName)
        Else
            Return ret
        End If
    End Function
#End Region

End Class
