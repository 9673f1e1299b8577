''' <summary>
''' Holds one row of the FixedDeadlines table in memory, with a date key, version number and column
''' position, and keeps it in step with the database through dirty tracking. Load builds a query for
''' one RefNo, and GetData maps the first row it returns through RowToClass; the DataRow constructor
''' maps a supplied row directly. Setters mark the object dirty only when a value changes outside
''' loading. Save sends InsertData for RefNo 0 and UpdateData otherwise, and both skip the database
''' while the object is clean. Text columns are loaded untrimmed, and dates are stored without a
''' time part.
''' </summary>
Public Class clsFixedDeadline
#Region " Class Member Declarations "
    ''' <summary>
    ''' A RefNo of 0 means the record has not been inserted yet. Only RowToClass and a successful
    ''' InsertData change it.
    ''' </summary>
    Private m_RefNo As Long
    Private m_DeadlineDate As Date
    Private m_Deadline As String
    Private m_Status As String
    Private m_Service As String
    Private m_Staff As String
    Private m_Type As String
    ''' <summary>
    ''' Stored and sent as the enumeration's value, and converted back with CType when a row is
    ''' read. New objects start at eDateKey.Days.
    ''' </summary>
    Private m_DateKey As eDateKey
    Private m_VersionNumber As Long
    Private m_ColPos As Long
    Private m_Dirty As Boolean
    Private m_Loading As Boolean
#End Region

#Region " Class Properties "
    Public ReadOnly Property Refno() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    ''' <summary>
    ''' The getter returns the stored date as it is, so an object that was never given a date
    ''' reports the Date default.
    ''' </summary>
    Public Property DeadlineDate() As Date
        Get
            Return m_DeadlineDate
        End Get
        Set(ByVal value As Date)
            ' Comparing before assigning keeps the object clean when the same value is set again.
            ' Every setter in this class, VersionNumber and ColumnPosition included, follows this
            ' pattern.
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
    Public Property Service() As String
        Get
            Return m_Service
        End Get
        Set(ByVal value As String)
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

    Public Property DateKey() As eDateKey
        Get
            Return m_DateKey
        End Get
        Set(ByVal value As eDateKey)
            If m_DateKey <> value Then
                m_DateKey = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Public Property VersionNumber() As Long
        Get
            Return m_VersionNumber
        End Get
        Set(ByVal value As Long)
            If m_VersionNumber <> value Then
                m_VersionNumber = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property ColumnPosition() As Long
        Get
            Return m_ColPos
        End Get
        Set(ByVal value As Long)
            If m_ColPos <> value Then
                m_ColPos = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

#End Region

#Region " Constructor and Dispose Methods "
    ''' <summary>
    ''' m_DeadlineDate is left at its Date default, which InsertData sends as the text 0001-01-01.
    ''' </summary>
    Public Sub New()
        m_RefNo = 0
        m_Deadline = String.Empty
        m_Status = String.Empty
        m_Service = String.Empty
        m_Staff = String.Empty
        m_Type = String.Empty
        m_DateKey = eDateKey.Days
        m_VersionNumber = 0
        m_ColPos = 0
        m_Dirty = False
        m_Loading = False
    End Sub

    ''' <summary>
    ''' A RefNo of 0 skips loading. When no row matches, RefNo stays 0, so a later Save inserts.
    ''' </summary>
    Public Sub New(ByVal RefNo As Long)
        m_RefNo = 0
        m_Deadline = String.Empty
        m_Status = String.Empty
        m_Service = String.Empty
        m_Staff = String.Empty
        m_Type = String.Empty
        m_DateKey = eDateKey.Days
        m_VersionNumber = 0
        m_ColPos = 0
        m_Dirty = False
        m_Loading = False
        If RefNo <> 0 Then Load(RefNo)
    End Sub
    ''' <summary>
    ''' A Nothing row leaves the defaults. RowToClass raises m_Loading itself, so copying the row
    ''' does not mark the object dirty.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        m_RefNo = 0
        m_Deadline = String.Empty
        m_Status = String.Empty
        m_Service = String.Empty
        m_Staff = String.Empty
        m_Type = String.Empty
        m_DateKey = eDateKey.Days
        m_VersionNumber = 0
        m_ColPos = 0
        m_Dirty = False
        m_Loading = False
        If (pDatarow IsNot Nothing) Then
            If RowToClass(pDatarow) Then m_Dirty = False
        End If
    End Sub
#End Region

#Region " Public Class Methods "
    ''' <summary>
    ''' Puts the RefNo into the SQL text as a number rather than passing it as a parameter. Returns
    ''' True only when a row was found and mapped. The catch only rethrows, so callers receive the
    ''' original exception.
    ''' </summary>
    Public Function Load(ByVal RefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim Sql As String = String.Format("SELECT * FROM FixedDeadlines WHERE RefNo = {0}", RefNo)
            If GetData(Sql) Then
                bReturn = True
                m_Dirty = False
            End If
        Catch ex As Exception
            bReturn = False
            Throw
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' RefNo 0 sends the record to InsertData and any other value to UpdateData. Exceptions pass
    ''' through unchanged.
    ''' </summary>
    Public Function Save() As Boolean
        Dim bReturn As Boolean = False
        Try
            If (m_RefNo = 0) Then
                bReturn = InsertData()
            Else
                bReturn = UpdateData()
            End If
        Catch ex As Exception
            bReturn = False
            Throw
        End Try
        Return bReturn
    End Function
#End Region

#Region " Private Class Methods "
    ''' <summary>
    ''' Builds the column and VALUES lists in parallel, with the nine parameters Par(0) to Par(8) in
    ''' the same order. A clean object returns True without writing anything.
    ''' </summary>
    Private Function InsertData() As Boolean
        Dim bRetVal As Boolean = False
        Dim iSql As New System.Text.StringBuilder
        Dim iSqlVals As New System.Text.StringBuilder
        Dim Par(8) As System.Data.Common.DbParameter
        Dim lNewRefNo As Long = 0
        If (m_Dirty) Then
            iSql.Append("INSERT INTO FixedDeadlines (")
            iSqlVals.Append(" VALUES(")
            iSql.Append("[DeadlineDate], ")
            iSqlVals.Append("@DLD, ")
            ' The date is always sent as year-month-day text with no time. Any time of day is
            ' dropped, and an unset date is written as 0001-01-01 rather than NULL.
            Par(0) = DAC_DAL.Dac.Parameter("@DLD", Format(m_DeadlineDate, "yyyy-MM-dd"))
            iSql.Append("[Deadline], ")
            iSqlVals.Append("@DL, ")
            ' Empty strings for Deadline, Status, Service, Staff and Type are stored as NULL.
            If String.IsNullOrEmpty(m_Deadline) Then
                Par(1) = DAC_DAL.Dac.Parameter("@DL", DBNull.Value)
            Else
                Par(1) = DAC_DAL.Dac.Parameter("@DL", m_Deadline)
            End If
            iSql.Append("[Status], ")
            iSqlVals.Append("@ST, ")
            If String.IsNullOrEmpty(m_Status) Then
                Par(2) = DAC_DAL.Dac.Parameter("@ST", DBNull.Value)
            Else
                Par(2) = DAC_DAL.Dac.Parameter("@ST", m_Status)
            End If

            iSql.Append("[Service], ")
            iSqlVals.Append("@SVC, ")
            If String.IsNullOrEmpty(m_Service) Then
                Par(3) = DAC_DAL.Dac.Parameter("@SVC", DBNull.Value)
            Else
                Par(3) = DAC_DAL.Dac.Parameter("@SVC", m_Service)
            End If

            iSql.Append("[Staff], ")
            iSqlVals.Append("@Staff, ")
            If String.IsNullOrEmpty(m_Staff) Then
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", DBNull.Value)
            Else
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", m_Staff)
            End If

            iSql.Append("[Type], ")
            iSqlVals.Append("@TP, ")
            If String.IsNullOrEmpty(m_Type) Then
                Par(5) = DAC_DAL.Dac.Parameter("@TP", DBNull.Value)
            Else
                Par(5) = DAC_DAL.Dac.Parameter("@TP", m_Type)
            End If

            iSql.Append("[DateKey], ")
            iSqlVals.Append("@DK, ")
            ' DateKey, VersionNumber and ColPos are passed as they are, with no NULL handling, so
            ' 0 is stored as 0.
            Par(6) = DAC_DAL.Dac.Parameter("@DK", m_DateKey)
            iSql.Append("[VersionNumber], ")
            iSqlVals.Append("@VN, ")
            Par(7) = DAC_DAL.Dac.Parameter("@VN", m_VersionNumber)
            iSql.Append("[ColPos])")
            iSqlVals.Append("@CP)")
            Par(8) = DAC_DAL.Dac.Parameter("@CP", m_ColPos)
            iSql.Append(iSqlVals.ToString)
            ' A nonzero result is taken as the new RefNo. On zero, RefNo stays 0, the object stays
            ' dirty and False is returned, so Save can try the insert again.
            lNewRefNo = DAC_DAL.Dac.ExecNonQueryParam(iSql.ToString, Par)
            'now see if it saved, and if so, load the refno value into the class property
            If lNewRefNo <> 0 Then
                m_RefNo = lNewRefNo
                bRetVal = True
                m_Dirty = False
            End If
        Else
            bRetVal = True
        End If
        Return bRetVal
    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose RefNo matches m_RefNo. Par(9) holds that key after
    ''' the nine column values.
    ''' </summary>
    Private Function UpdateData() As Boolean
        Dim bRetVal As Boolean = False
        Dim uSql As New System.Text.StringBuilder
        Dim Par(9) As System.Data.Common.DbParameter
        If (m_Dirty) Then
            uSql.Append("UPDATE FixedDeadlines SET ")
            uSql.Append("[DeadlineDate] = @DLD, ")
            Par(0) = DAC_DAL.Dac.Parameter("@DLD", Format(m_DeadlineDate, "yyyy-MM-dd"))
            uSql.Append("[Deadline] = @DL, ")
            If String.IsNullOrEmpty(m_Deadline) Then
                Par(1) = DAC_DAL.Dac.Parameter("@DL", DBNull.Value)
            Else
                Par(1) = DAC_DAL.Dac.Parameter("@DL", m_Deadline)
            End If
            uSql.Append("[Status] = @ST, ")
            If String.IsNullOrEmpty(m_Status) Then
                Par(2) = DAC_DAL.Dac.Parameter("@ST", DBNull.Value)
            Else
                Par(2) = DAC_DAL.Dac.Parameter("@ST", m_Status)
            End If

            uSql.Append("[Service] = @SVC, ")
            If String.IsNullOrEmpty(m_Service) Then
                Par(3) = DAC_DAL.Dac.Parameter("@SVC", DBNull.Value)
            Else
                Par(3) = DAC_DAL.Dac.Parameter("@SVC", m_Service)
            End If

            uSql.Append("[Staff] = @Staff, ")
            If String.IsNullOrEmpty(m_Staff) Then
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", DBNull.Value)
            Else
                Par(4) = DAC_DAL.Dac.Parameter("@Staff", m_Staff)
            End If

            uSql.Append("[Type] = @TP, ")
            If String.IsNullOrEmpty(m_Type) Then
                Par(5) = DAC_DAL.Dac.Parameter("@TP", DBNull.Value)
            Else
                Par(5) = DAC_DAL.Dac.Parameter("@TP", m_Type)
            End If

            uSql.Append("[DateKey] = @DK, ")
            Par(6) = DAC_DAL.Dac.Parameter("@DK", m_DateKey)
            uSql.Append("[VersionNumber] = @VN, ")
            Par(7) = DAC_DAL.Dac.Parameter("@VN", m_VersionNumber)
            uSql.Append("[ColPos] = @CP ")
            Par(8) = DAC_DAL.Dac.Parameter("@CP", m_ColPos)
            uSql.Append("WHERE [RefNo] = @RefNo")
            Par(9) = DAC_DAL.Dac.Parameter("@RefNo", m_RefNo)
            ' The call's result is not checked, so success is reported whenever it does not throw.
            DAC_DAL.Dac.ExecNonQueryParam(uSql.ToString, Par)
            bRetVal = True
            m_Dirty = False
        Else
            bRetVal = True
        End If
        Return bRetVal
    End Function


    ''' <summary>
    ''' Passes Nothing as the parameter list because Load has already put the key into the SQL text.
    ''' A missing row returns False without touching any field. The Finally block only drops the
    ''' local reference.
    ''' </summary>
    Private Function GetData(ByVal Sql As String) As Boolean
        Dim bReturnValue As Boolean = False
        Dim DTr As System.Data.DataRow
        Try
            DTr = DAC_DAL.Dac.ExecuteFirstDataRow(Sql, Nothing)
            If DTr IsNot Nothing Then
                If RowToClass(DTr) Then bReturnValue = True
            End If
        Catch ex As Exception
            bReturnValue = False
            Throw
        Finally
            DTr = Nothing
        End Try
        Return bReturnValue
    End Function


    ''' <summary>
    ''' Raises m_Loading while copying and lowers it in Finally, even if a column lookup throws.
    ''' Each column falls back to 0, Date.MinValue or an empty string, and strings are kept
    ''' untrimmed. A Nothing row returns False.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim bFuncVal As Boolean = False
        Try
            m_Loading = True
            If DR IsNot Nothing Then
                m_RefNo = GlobalFunctions.NzLong(DR("Refno"), 0)
                m_DeadlineDate = GlobalFunctions.NzDate(DR("DeadlineDate"), Date.MinValue).Value
                m_Deadline = GlobalFunctions.NzString(DR("Deadline"), "")
                m_Status = GlobalFunctions.NzString(DR("Status"), "")
                m_Service = GlobalFunctions.NzString(DR("Service"), "")
                m_Staff = GlobalFunctions.NzString(DR("Staff"), "")
                m_Type = GlobalFunctions.NzString(DR("Type"), "")
                ' The DateKey column is read as a Long and cast to the enumeration, so a null
                ' column becomes eDateKey 0.
                m_DateKey = CType(GlobalFunctions.NzLong(DR("DateKey"), 0), eDateKey)
                m_VersionNumber = GlobalFunctions.NzLong(DR("VersionNumber"), 0)
                m_ColPos = GlobalFunctions.NzLong(DR("ColPos"), 0)
                bFuncVal = True
            End If
        Catch ex As Exception
            bFuncVal = False
            Throw
        Finally
            m_Loading = False
        End Try
        Return bFuncVal
    End Function

#End Region

End Class
