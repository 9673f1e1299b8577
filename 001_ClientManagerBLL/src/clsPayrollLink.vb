' Maps one row of the PayrollLink table onto an object holding a payroll path, an identifier
' string and four dates, and writes changes back. Loading runs from Load (by RefNo or by GUIDPay)
' through ExecuteFirstDataRow into RowToClass, which fills the fields and resets the dirty flag.
' Property setters mark the object dirty only when a value really changes outside loading. Save
' then calls InsertData when RefNo is 0 and UpdateData otherwise, and both write nothing unless
' the object is dirty. Exceptions are caught throughout and reported as a False result rather than
' thrown.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlClient
Imports ClientManager_DAL
Imports DAC_DAL
Public Class clsPayrollLink

#Region "Private Instance Variables"

    ''' <summary>
    ''' Zero means no row has been stored yet. Save uses that to choose between insert and update,
    ''' and InsertData replaces it with the value the insert call returns.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_PayrollPath As String = String.Empty
    Private m_GUIDPay As String = String.Empty
    ''' <summary>
    ''' Nothing for a Date is Date.MinValue. The save methods treat that value as no date and write
    ''' NULL, matching RowToClass, which loads null columns as Date.MinValue, so an empty date
    ''' round-trips as NULL.
    ''' </summary>
    Private m_WeekDate As Date = Nothing
    Private m_FortDate As Date = Nothing
    Private m_LunaDate As Date = Nothing
    Private m_MontDate As Date = Nothing
#End Region

#Region "Private Dirty / Loading flags"
    ''' <summary>
    ''' m_Loading suppresses dirty marking while a row is copied in. m_Dirty records that a setter
    ''' changed a value since the last load or successful save.
    ''' </summary>
    Private m_Loading As Boolean = False
    Private m_Dirty As Boolean = False
#End Region

#Region "Publicly visible properties and attributes"
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property PayrollPath() As String
        Get
            Return m_PayrollPath
        End Get
        Set(ByVal Value As String)
            ' Assigning an equal value leaves the object clean; every setter below uses the same
            ' compare-then-flag pattern.
            If m_PayrollPath <> Value Then
                m_PayrollPath = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property GUIDPay() As String
        Get
            Return m_GUIDPay
        End Get
        Set(ByVal Value As String)
            If m_GUIDPay <> Value Then
                m_GUIDPay = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property WeekDate() As Date
        Get
            Return m_WeekDate
        End Get
        Set(ByVal Value As Date)
            If m_WeekDate <> Value Then
                m_WeekDate = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property FortDate() As Date
        Get
            Return m_FortDate
        End Get
        Set(ByVal Value As Date)
            If m_FortDate <> Value Then
                m_FortDate = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property LunaDate() As Date
        Get
            Return m_LunaDate
        End Get
        Set(ByVal Value As Date)
            If m_LunaDate <> Value Then
                m_LunaDate = Value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property MontDate() As Date
        Get
            Return m_MontDate
        End Get
        Set(ByVal Value As Date)
            If m_MontDate <> Value Then
                m_MontDate = Value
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

#Region "Construction  / Destruction"
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Builds the object straight from a row that was already fetched, with no database call.
    ''' </summary>
    Public Sub New(ByVal pDataRow As DataRow)
        RowToClass(pDataRow)
    End Sub

    ''' <summary>
    ''' The Boolean from Load is dropped. If no row matches, the object keeps its defaults with
    ''' RefNo 0, so a later Save would insert a new row.
    ''' </summary>
    Public Sub New(ByVal pClientRefNo As Long)
        Load(pClientRefNo)
    End Sub

    Public Sub New(ByVal pRepID As String)
        Load(pRepID)
    End Sub
#End Region

#Region "Data Access Methods"

    Public Function Load(ByVal pRefno As Long) As Boolean
        Dim mRetVal As Boolean = False
        Dim mSql As String

        mSql = String.Format("SELECT * FROM [PayrollLink] WHERE [RefNo] = {0}", pRefno)

        Try
            ' GetData returns False both when no row matches and when the query throws, so callers
            ' cannot tell the two apart.
            mRetVal = GetData(mSql)

        Catch ex As Exception
            mRetVal = False
        End Try

        Return mRetVal
    End Function

    Public Function Load(ByVal pRepID As String)
        Dim mRetVal As Boolean = False
        Dim mSql As String
        Dim DbParams(0) As DbParameter
        Dim mDataRow As DataRow

        mSql = "SELECT * FROM [PayrollLink] WHERE [GUIDPay] = @GUIDP"

        Try
            ' A null id is sent as an empty string rather than NULL, and only the first matching
            ' row is used.
            DbParams(0) = Dac.Parameter("@GUIDP", If(pRepID, String.Empty))
            mDataRow = Dac.ExecuteFirstDataRow(mSql, DbParams)
            If (Not mDataRow Is Nothing) Then
                mRetVal = RowToClass(mDataRow)
            End If

        Catch ex As Exception
            mRetVal = False
        End Try

        Return mRetVal
    End Function

    Public Function Save() As Boolean
        Dim mRetVal As Boolean = False
        ' Both branches return False when nothing was changed, so a False result does not by
        ' itself mean the write failed.
        If (m_RefNo = 0) Then
            mRetVal = InsertData()
        Else
            mRetVal = UpdateData()
        End If
        Return mRetVal
    End Function

    Public Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim mRetVal As Boolean = False
        Try
            ' The Finally block clears m_Loading even when a column is missing or cannot be
            ' converted. In that case, fields read before the failure keep their new values and
            ' False is returned.
            m_Loading = True

            m_RefNo = NzLong(DR("RefNo"), 0)
            m_PayrollPath = NzString(DR("PayrollPath"), "")
            m_GUIDPay = NzString(DR("GUIDPay"), "")
            m_WeekDate = NzDate(DR("WeekDate"), Date.MinValue)
            m_FortDate = NzDate(DR("FortDate"), Date.MinValue)
            m_LunaDate = NzDate(DR("LunaDate"), Date.MinValue)
            m_MontDate = NzDate(DR("MontDate"), Date.MinValue)
            ' After a load the object matches the database, so earlier edits are no longer
            ' pending.
            m_Dirty = False
            mRetVal = True
        Catch ex As Exception
            mRetVal = False
        Finally
            m_Loading = False
        End Try
        Return mRetVal
    End Function

    Public Function GetData(ByVal Sql As String) As Boolean
        Dim mRetVal As Boolean = False
        Dim mDataRow As DataRow

        Try
            ' No parameters are passed, so Sql must be complete text.
            mDataRow = Dac.ExecuteFirstDataRow(Sql, Nothing)
            If (Not mDataRow Is Nothing) Then
                mRetVal = RowToClass(mDataRow)
            End If
        Catch ex As Exception
            mRetVal = False
        End Try

        Return mRetVal
    End Function

    Public Function InsertData() As Boolean
        ' Declarations
        Dim mSBSql As New StringBuilder
        Dim mSBValue As New StringBuilder
        Dim DbParams(5) As DbParameter
        Dim mInsertCount As Long = 0

        Try
            If m_Dirty Then

                ' Build the Sql statement Insert command
                mSBSql.Append("INSERT INTO [PayrollLink] (")
                ' Column names and placeholders are appended in step to two builders so each
                ' column lines up with its parameter. The last pair closes both lists, giving
                ' INSERT INTO [PayrollLink]
                ' (PayrollPath,GUIDPay,WeekDate,FortDate,LunaDate,MontDate)VALUES(@PPath,@GUIDP,@WDATE,@FDATE,@LDATE,@MDATE).
                mSBValue.Append("VALUES(")
                mSBSql.Append("PayrollPath,")
                mSBValue.Append("@PPath,")
                ' An empty path is stored as an empty string here, while UpdateData stores it as
                ' NULL.
                If String.IsNullOrEmpty(m_PayrollPath) Then
                    DbParams(0) = Dac.Parameter("@PPath", String.Empty)
                Else
                    DbParams(0) = Dac.Parameter("@PPath", m_PayrollPath)
                End If

                mSBSql.Append("GUIDPay,")
                mSBValue.Append("@GUIDP,")
                ' A missing GUIDPay is written as the literal N/A, here and in UpdateData, so Load
                ' with an empty id searches for an empty string and will not find such rows.
                If String.IsNullOrEmpty(m_GUIDPay) Then
                    DbParams(1) = Dac.Parameter("@GUIDP", "N/A")
                Else
                    DbParams(1) = Dac.Parameter("@GUIDP", m_GUIDPay)
                End If

                mSBSql.Append("WeekDate,")
                mSBValue.Append("@WDATE,")
                If m_WeekDate = Nothing Then
                    DbParams(2) = Dac.Parameter("@WDATE", DBNull.Value)
                Else
                    ' Dates go out as yyyy-MM-dd text, so any time-of-day part is dropped.
                    DbParams(2) = Dac.Parameter("@WDATE", Format(m_WeekDate, "yyyy-MM-dd"))
                End If

                mSBSql.Append("FortDate,")
                mSBValue.Append("@FDATE,")
                If m_FortDate = Nothing Then
                    DbParams(3) = Dac.Parameter("@FDATE", DBNull.Value)
                Else
                    DbParams(3) = Dac.Parameter("@FDATE", Format(m_FortDate, "yyyy-MM-dd"))
                End If

                mSBSql.Append("LunaDate,")
                mSBValue.Append("@LDATE,")
                If m_LunaDate = Nothing Then
                    DbParams(4) = Dac.Parameter("@LDATE", DBNull.Value)
                Else
                    DbParams(4) = Dac.Parameter("@LDATE", Format(m_LunaDate, "yyyy-MM-dd"))
                End If

                mSBSql.Append("MontDate)")
                mSBValue.Append("@MDATE)")
                If m_MontDate = Nothing Then
                    DbParams(5) = Dac.Parameter("@MDATE", DBNull.Value)
                Else
                    DbParams(5) = Dac.Parameter("@MDATE", Format(m_MontDate, "yyyy-MM-dd"))
                End If

                mSBSql.Append(mSBValue.ToString)

                mInsertCount = Dac.ExecNonQueryParam(mSBSql.ToString, DbParams)

                ' A zero result leaves RefNo at 0 and the object dirty, and the function returns
                ' its default False. Any non-zero value becomes the new RefNo, so the next Save
                ' goes to UpdateData.
                If mInsertCount <> 0 Then
                    m_RefNo = mInsertCount
                    InsertData = True
                    m_Dirty = False
                End If
            End If
        Catch ex As Exception
            InsertData = False
        End Try
    End Function

    Public Function UpdateData() As Boolean
        ' Declarations
        Dim mSBSql As New StringBuilder
        ' Seven parameters: the six columns plus @RefNo for the WHERE clause.
        Dim DbParams(6) As DbParameter

        ' Set Up SQL Update Command
        Try
            If m_Dirty Then
                mSBSql.Append("UPDATE [PayrollLink] SET ")

                mSBSql.Append("PayrollPath = @PPath,")
                If String.IsNullOrEmpty(m_PayrollPath) Then
                    ' An empty path becomes NULL on update, where InsertData would store an empty
                    ' string.
                    DbParams(0) = Dac.Parameter("@PPath", DBNull.Value)
                Else
                    DbParams(0) = Dac.Parameter("@PPath", m_PayrollPath)
                End If

                mSBSql.Append("GUIDPay = @GUIDP,")
                If String.IsNullOrEmpty(m_GUIDPay) Then
                    DbParams(1) = Dac.Parameter("@GUIDP", "N/A")
                Else
                    DbParams(1) = Dac.Parameter("@GUIDP", m_GUIDPay)
                End If

                mSBSql.Append("WeekDate = @WDATE,")
                If m_WeekDate = Nothing Then
                    DbParams(2) = Dac.Parameter("@WDATE", DBNull.Value)
                Else
                    DbParams(2) = Dac.Parameter("@WDATE", Format(m_WeekDate, "yyyy-MM-dd"))
                End If

                mSBSql.Append("FortDate = @FDATE,")
                If m_FortDate = Nothing Then
                    DbParams(3) = Dac.Parameter("@FDATE", DBNull.Value)
                Else
                    DbParams(3) = Dac.Parameter("@FDATE", Format(m_FortDate, "yyyy-MM-dd"))
                End If

                mSBSql.Append("LunaDate = @LDATE,")
                If m_LunaDate = Nothing Then
                    DbParams(4) = Dac.Parameter("@LDATE", DBNull.Value)
                Else
                    DbParams(4) = Dac.Parameter("@LDATE", Format(m_LunaDate, "yyyy-MM-dd"))
                End If

                mSBSql.Append("MontDate = @MDATE ")
                If m_MontDate = Nothing Then
                    DbParams(5) = Dac.Parameter("@MDATE", DBNull.Value)
                Else
                    DbParams(5) = Dac.Parameter("@MDATE", Format(m_MontDate, "yyyy-MM-dd"))
                End If

                ' The row is chosen by m_RefNo, which Save only routes here when it is non-zero.
                mSBSql.Append("WHERE RefNo = @RefNo")
                DbParams(6) = Dac.Parameter("@RefNo", m_RefNo)

                ' The affected-row count is not checked, so True is returned and the dirty flag is
                ' cleared even if no row has this RefNo.
                Dac.ExecNonQueryParam(mSBSql.ToString, DbParams)

                UpdateData = True
                m_Dirty = False

            End If
        Catch ex As Exception
            UpdateData = False
        End Try
    End Function
#End Region

End Class
