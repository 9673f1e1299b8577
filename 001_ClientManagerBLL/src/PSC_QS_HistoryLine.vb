' Maps one row of the PSC_QuantificationStatementLog table onto an in-memory record and writes it
' back. The constructor taking a DataRow and Load both fill the fields through RowToClass while
' m_Loading is set, so loading never marks the record dirty. The public setters set m_Dirty when a
' value really changes, and several of them keep only the first non-empty value. Save inserts when
' RefNo is still zero and updates otherwise. A successful insert stores the new RefNo, so the next
' Save updates. The three Get… functions are standalone lookups on the same table keyed by company
' or RefNo and do not touch the instance fields.
Imports System.Text
Imports System.Data.Common
Imports DAC_DAL.Dac

Public Class PSC_QS_HistoryLine

    ''' <summary>
    ''' Zero means the record has not been stored yet, and Save branches on exactly that. Only
    ''' RowToClass and a successful SaveData assign it; there is no public setter.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_CompanyRefNo As Long = 0
    Private m_CVOfficerRefNo As Long = 0
    Private m_PSCType As PSCType = PSCType.PSC
    Private m_ConditionType As ConditionType = ConditionType.Company
    Private m_ConditionOrdinal As Long = 0
    Private m_StatementOrdinal As Long = 0
    ''' <summary>
    ''' For a Date, Nothing is Date.MinValue. The class treats that value as "no date" everywhere:
    ''' setters compare against Nothing, RowToClass maps database nulls to Date.MinValue, and
    ''' SaveData and UpdateData send DBNull for it.
    ''' </summary>
    Private m_DateFrom As Date = Nothing
    Private m_DateTo As Date = Nothing
    Private m_DateSubmitted As Date = Nothing
    Private m_Active As Boolean = False
    Private m_StaffEntered As String = String.Empty
    Private m_StaffWithdrawn As String = String.Empty
    Private m_DateEntered As Date = Nothing
    Private m_DateWithdrawn As Date = Nothing

    ''' <summary>
    ''' m_Loading is True only while a row is being copied in by the DataRow constructor or Load.
    ''' m_Dirty is set by the setters and cleared only after SaveData or UpdateData completes.
    ''' </summary>
    Private m_Loading As Boolean = False
    Private m_Dirty As Boolean = False

    ''' <summary>
    ''' Dates are sent to the database as text in this pattern, so fractional seconds are dropped on
    ''' every save.
    ''' </summary>
    Private Const m_DateFormat As String = "yyyy-MM-dd HH:mm:ss"

    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property CompanyRefNo() As Long
        Get
            Return m_CompanyRefNo
        End Get
        Set(ByVal vNewValue As Long)
            ' The equality check comes first, so assigning the current value never marks the
            ' record dirty. When m_Loading is True the new value is stored, but Dirty is left
            ' unchanged. The setters below repeat this pattern.
            If m_CompanyRefNo = vNewValue Then Exit Property
            m_CompanyRefNo = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property CVOfficerRefNo() As Long
        Get
            Return m_CVOfficerRefNo
        End Get
        Set(ByVal vNewValue As Long)
            If m_CVOfficerRefNo = vNewValue Then Exit Property
            m_CVOfficerRefNo = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property PSCType() As PSCType
        Get
            Return m_PSCType
        End Get
        Set(ByVal vNewValue As PSCType)
            If m_PSCType = vNewValue Then Exit Property
            m_PSCType = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property ConditionType() As ConditionType
        Get
            Return m_ConditionType
        End Get
        Set(ByVal vNewValue As ConditionType)
            If m_ConditionType = vNewValue Then Exit Property
            m_ConditionType = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property ConditionOrdinal() As Long
        Get
            Return m_ConditionOrdinal
        End Get
        Set(ByVal vNewValue As Long)
            If m_ConditionOrdinal = vNewValue Then Exit Property
            m_ConditionOrdinal = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property StatementOrdinal() As Long
        Get
            Return m_StatementOrdinal
        End Get
        Set(ByVal vNewValue As Long)
            If m_StatementOrdinal = vNewValue Then Exit Property
            m_StatementOrdinal = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property DateFrom() As Date
        Get
            Return m_DateFrom
        End Get
        Set(ByVal vNewValue As Date)
            If m_DateFrom = vNewValue Then Exit Property
            m_DateFrom = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property DateTo() As Date
        Get
            Return m_DateTo
        End Get
        Set(ByVal vNewValue As Date)
            If m_DateTo = vNewValue Then Exit Property
            m_DateTo = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return m_Active
        End Get
        Set(ByVal vNewValue As Boolean)
            If m_Active = vNewValue Then Exit Property
            m_Active = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property DateSubmitted() As Date
        Get
            Return m_DateSubmitted
        End Get
        Set(ByVal vNewValue As Date)
            ' DateSubmitted can be written only once. The getter reads m_DateSubmitted, so once it
            ' holds anything other than Date.MinValue, every later assignment is silently ignored,
            ' including an attempt to clear it. RowToClass bypasses this by writing the field
            ' directly.
            If DateSubmitted <> Nothing Then Exit Property
            If m_DateSubmitted = vNewValue Then Exit Property
            m_DateSubmitted = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property StaffEntered() As String
        Get
            Return m_StaffEntered
        End Get
        Set(ByVal vNewValue As String)
            ' StaffEntered can be written only once. Both Nothing and "" count as unset, so the
            ' first non-empty value sticks and later assignments are ignored. StaffWithdrawn below
            ' follows the same rule.
            If Not String.IsNullOrEmpty(m_StaffEntered) Then Exit Property
            If m_StaffEntered = vNewValue Then Exit Property
            m_StaffEntered = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property StaffWithdrawn() As String
        Get
            Return m_StaffWithdrawn
        End Get
        Set(ByVal vNewValue As String)
            If Not String.IsNullOrEmpty(m_StaffWithdrawn) Then Exit Property
            If m_StaffWithdrawn = vNewValue Then Exit Property
            m_StaffWithdrawn = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property DateEntered() As Date
        Get
            Return m_DateEntered
        End Get
        Set(ByVal vNewValue As Date)
            ' DateEntered can be written only once, as with DateSubmitted: after it holds a real
            ' date, later values are ignored. DateWithdrawn below behaves the same way.
            If m_DateEntered <> Nothing Then Exit Property
            If m_DateEntered = vNewValue Then Exit Property
            m_DateEntered = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    Public Property DateWithdrawn() As Date
        Get
            Return m_DateWithdrawn
        End Get
        Set(ByVal vNewValue As Date)
            If m_DateWithdrawn <> Nothing Then Exit Property
            If m_DateWithdrawn = vNewValue Then Exit Property
            m_DateWithdrawn = vNewValue
            If m_Loading Then Exit Property
            m_Dirty = True
        End Set
    End Property

    ''' <summary>
    ''' Dirty reports unsaved changes made through the setters since the last load or successful
    ''' save.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Setting m_Loading around RowToClass leaves the new object with Dirty False, even though
    ''' every field came from the row. If pRow is Nothing, the field initialisers stay in place.
    ''' </summary>
    Public Sub New(ByVal pRow As DataRow)
        m_Loading = True
        RowToClass(pRow)
        m_Loading = False
    End Sub

    ''' <summary>
    ''' The key is formatted straight into the SQL text, and the first row returned is copied in.
    ''' RowToClass returns False for a Nothing row and leaves the fields as they were, but Load does
    ''' not check that result.
    ''' </summary>
    Public Sub Load(ByVal pRefNo As Long)
        m_Loading = True

        Dim s As String = String.Format("SELECT * FROM PSC_QuantificationStatementLog WHERE RefNo = {0}", pRefNo)
        Dim row As DataRow = GetData(s)
        RowToClass(row)
        m_Loading = False
    End Sub

    ''' <summary>
    ''' Because m_RefNo is a Long, comparing it with Nothing tests for zero. For example, a fresh
    ''' object with RefNo 0 goes to SaveData. Once the insert has stored a non-zero RefNo, the next
    ''' call goes to UpdateData.
    ''' </summary>
    Public Function Save() As Boolean
        If m_RefNo = Nothing Then
            Return SaveData()
        Else
            Return UpdateData()
        End If
    End Function

    ''' <summary>
    ''' Exceptions from ExecuteFirstDataRow are rethrown unchanged, so callers of Load see the
    ''' data-layer error.
    ''' </summary>
    Private Function GetData(ByVal SQL As String) As DataRow
        Try
            Return ExecuteFirstDataRow(SQL, Nothing)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Each mapped column is read only if the row's table contains it, so a partial SELECT can be
    ''' loaded. Returns True only when a non-Nothing row was processed; exceptions propagate to the
    ''' caller.
    ''' </summary>
    Private Function RowToClass(ByRef pRow As DataRow) As Boolean
        Dim result As Boolean = False

        Try
            If Not pRow Is Nothing Then

                If pRow.Table.Columns.Contains("RefNo") Then
                    m_RefNo = NzLong(pRow("RefNo"), 0)
                Else
                    m_RefNo = 0
                End If

                If pRow.Table.Columns.Contains("CompanyRefNo") Then
                    m_CompanyRefNo = NzLong(pRow("CompanyRefNo"), 0)
                Else
                    m_CompanyRefNo = 0
                End If

                If pRow.Table.Columns.Contains("CVOfficerRefNo") Then
                    m_CVOfficerRefNo = NzLong(pRow("CVOfficerRefNo"), 0)
                Else
                    m_CVOfficerRefNo = 0
                End If

                If pRow.Table.Columns.Contains("PSCType") Then
                    ' The Long from NzLong is converted implicitly to the enum. A null column
                    ' becomes 0 and is not checked against the enum's defined members.
                    m_PSCType = NzLong(pRow("PSCType"), 0)
                Else
                    m_PSCType = PSCType.PSC
                End If

                If pRow.Table.Columns.Contains("ConditionType") Then
                    m_ConditionType = NzLong(pRow("ConditionType"), 0)
                Else
                    ' Nothing here gives the enum's underlying value zero when the column is
                    ' absent.
                    m_ConditionType = Nothing
                End If

                If pRow.Table.Columns.Contains("ConditionOrdinal") Then
                    m_ConditionOrdinal = NzLong(pRow("ConditionOrdinal"), 0)
                Else
                    m_ConditionOrdinal = 0
                End If

                If pRow.Table.Columns.Contains("StatementOrdinal") Then
                    m_StatementOrdinal = NzLong(pRow("StatementOrdinal"), 0)
                Else
                    m_StatementOrdinal = 0
                End If

                If pRow.Table.Columns.Contains("DateFrom") Then
                    ' NzDate falls back to Date.MinValue for a null column, which equals Nothing,
                    ' so a null date loads as "no date" and saves back as DBNull.
                    m_DateFrom = NzDate(pRow("DateFrom"), Date.MinValue)
                Else
                    m_DateFrom = Nothing
                End If

                If pRow.Table.Columns.Contains("DateTo") Then
                    m_DateTo = NzDate(pRow("DateTo"), Date.MinValue)
                Else
                    m_DateTo = Nothing
                End If

                If pRow.Table.Columns.Contains("Active") Then
                    m_Active = NzBoolean(pRow("Active"), False)
                Else
                    m_Active = False
                End If

                If pRow.Table.Columns.Contains("DateSubmitted") Then
                    m_DateSubmitted = NzDate(pRow("DateSubmitted"), Date.MinValue)
                Else
                    m_DateSubmitted = Nothing
                End If

                ' Unlike the columns above, these four fields have no Else branch. If the column
                ' is missing they keep their current values rather than being reset. A null column
                ' gives "" or Date.MinValue.
                If pRow.Table.Columns.Contains("StaffEntered") Then m_StaffEntered = NzString(pRow("StaffEntered"), "")
                If pRow.Table.Columns.Contains("StaffWithdrawn") Then m_StaffWithdrawn = NzString(pRow("StaffWithdrawn"), "")

                If pRow.Table.Columns.Contains("DateEntered") Then m_DateEntered = NzDate(pRow("DateEntered"), Date.MinValue)

                If pRow.Table.Columns.Contains("DateWithdrawn") Then m_DateWithdrawn = NzDate(pRow("DateWithdrawn"), Date.MinValue)

                result = True
            End If
        Catch ex As Exception
            Throw
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Builds a parameterised INSERT by appending each column name to strSQL and its placeholder to
    ''' strvalues in the same order. The values list is then appended after the column list.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim result As Boolean = False
        Dim lNewRefNo As Long = 0
        Dim strSQL As New StringBuilder
        Dim strvalues As New StringBuilder
        ' args(13) declares 14 slots, indexes 0 to 13, one per inserted column. Adding a column
        ' means enlarging the array and keeping the index, column and placeholder in step.
        Dim args(13) As DbParameter

        Try
            ' INSERT STATEMENT
            strSQL.Append("INSERT INTO [PSC_QuantificationStatementLog] (")
            strvalues.Append(" VALUES(")

            strSQL.Append("[CompanyRefNo], ")
            strvalues.Append("@CREF, ")
            args(0) = Parameter("@CREF", m_CompanyRefNo)

            strSQL.Append("[CVOfficerRefNo], ")
            strvalues.Append("@OREF, ")
            args(1) = Parameter("@OREF", m_CVOfficerRefNo)

            strSQL.Append("[PSCType], ")
            strvalues.Append("@PT, ")
            args(2) = Parameter("@PT", m_PSCType)

            strSQL.Append("[ConditionType], ")
            strvalues.Append("@CT, ")
            args(3) = Parameter("@CT", m_ConditionType)

            strSQL.Append("[ConditionOrdinal], ")
            strvalues.Append("@CO, ")
            args(4) = Parameter("@CO", m_ConditionOrdinal)

            strSQL.Append("[StatementOrdinal], ")
            strvalues.Append("@SO, ")
            args(5) = Parameter("@SO", m_StatementOrdinal)

            strSQL.Append("[DateFrom], ")
            strvalues.Append("@DF, ")
            If m_DateFrom <> Nothing Then
                ' A real date is passed as text in m_DateFormat. Date.MinValue goes as DBNull, so
                ' an unset date is stored as NULL rather than as the year-one value.
                args(6) = Parameter("@DF", Format(m_DateFrom, m_DateFormat))
            Else
                args(6) = Parameter("@DF", DBNull.Value)
            End If

            strSQL.Append("[DateTo], ")
            strvalues.Append("@DTO, ")
            If m_DateTo <> Nothing Then
                args(7) = Parameter("@DTO", Format(m_DateTo, m_DateFormat))
            Else
                args(7) = Parameter("@DTO", DBNull.Value)
            End If

            strSQL.Append("[Active], ")
            strvalues.Append("@ACT, ")
            args(8) = Parameter("@ACT", m_Active)

            strSQL.Append("[DateSubmitted], ")
            strvalues.Append("@DS, ")
            If m_DateSubmitted <> Nothing Then
                args(9) = Parameter("@DS", Format(m_DateSubmitted, m_DateFormat))
            Else
                args(9) = Parameter("@DS", DBNull.Value)
            End If

            strSQL.Append("[StaffEntered], ")
            strvalues.Append("@STAFFE, ")
            ' Empty or Nothing staff names are stored as NULL. Reloading them through NzString
            ' gives "" again, so the value round-trips.
            If Not String.IsNullOrEmpty(m_StaffEntered) Then
                args(10) = Parameter("@STAFFE", m_StaffEntered)
            Else
                args(10) = Parameter("@STAFFE", DBNull.Value)
            End If

            strSQL.Append("[StaffWithdrawn], ")
            strvalues.Append("@STAFFW, ")
            If Not String.IsNullOrEmpty(m_StaffWithdrawn) Then
                args(11) = Parameter("@STAFFW", m_StaffWithdrawn)
            Else
                args(11) = Parameter("@STAFFW", DBNull.Value)
            End If

            strSQL.Append("[DateEntered], ")
            strvalues.Append("@DATEE, ")
            If m_DateEntered <> Nothing Then
                args(12) = Parameter("@DATEE", Format(m_DateEntered, m_DateFormat))
            Else
                args(12) = Parameter("@DATEE", DBNull.Value)
            End If

            ' The last column and placeholder close their parentheses instead of adding a trailing
            ' comma, which completes both lists before they are joined.
            strSQL.Append("[DateWithdrawn]) ")
            strvalues.Append("@DATEW) ")
            If m_DateWithdrawn <> Nothing Then
                args(13) = Parameter("@DATEW", Format(m_DateWithdrawn, m_DateFormat))
            Else
                args(13) = Parameter("@DATEW", DBNull.Value)
            End If
            strSQL.Append(strvalues.ToString)

            ' Whatever ExecNonQueryParam returns is taken as the new RefNo.
            lNewRefNo = ExecNonQueryParam(strSQL.ToString, args)

            ' Only a non-zero return counts as success. A zero leaves RefNo at 0 and Dirty
            ' unchanged and returns False, so the next Save will try to insert again.
            If lNewRefNo <> Nothing Then
                m_RefNo = lNewRefNo
                m_Dirty = False
                result = True
            End If

        Catch ex As Exception
            ' Setting result has no effect because Throw follows immediately; the caller gets the
            ' exception, not False.
            result = False
            Throw
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Writes every mapped column back to the row identified by m_RefNo, whether or not it changed.
    ''' The same null rules as SaveData apply to dates and staff names.
    ''' </summary>
    Private Function UpdateData() As Boolean
        Dim result As Boolean = False
        Dim strSQL As New StringBuilder
        ' args(14) has 15 slots: 14 for the SET columns in the same order as SaveData, plus @REFNO
        ' for the WHERE clause.
        Dim args(14) As DbParameter

        Try
            ' UPDATE STATEMENT
            strSQL.Append("UPDATE [PSC_QuantificationStatementLog] SET ")

            strSQL.Append("[CompanyRefNo] = @CREF, ")
            args(0) = Parameter("@CREF", m_CompanyRefNo)

            strSQL.Append("[CVOfficerRefNo] = @OREF, ")
            args(1) = Parameter("@OREF", m_CVOfficerRefNo)

            strSQL.Append("[PSCType] = @PT, ")
            args(2) = Parameter("@PT", m_PSCType)

            strSQL.Append("[ConditionType] = @CT, ")
            args(3) = Parameter("@CT", m_ConditionType)

            strSQL.Append("[ConditionOrdinal] = @CO, ")
            args(4) = Parameter("@CO", m_ConditionOrdinal)

            strSQL.Append("[StatementOrdinal] = @SO, ")
            args(5) = Parameter("@SO", m_StatementOrdinal)

            strSQL.Append("[DateFrom] = @DF, ")
            If m_DateFrom <> Nothing Then
                args(6) = Parameter("@DF", Format(m_DateFrom, m_DateFormat))
            Else
                args(6) = Parameter("@DF", DBNull.Value)
            End If

            strSQL.Append("[DateTo] = @DTO, ")
            If m_DateTo <> Nothing Then
                args(7) = Parameter("@DTO", Format(m_DateTo, m_DateFormat))
            Else
                args(7) = Parameter("@DTO", DBNull.Value)
            End If

            strSQL.Append("[Active] = @ACT, ")
            args(8) = Parameter("@ACT", m_Active)

            strSQL.Append("[DateSubmitted] = @DS, ")
            If m_DateSubmitted <> Nothing Then
                args(9) = Parameter("@DS", Format(m_DateSubmitted, m_DateFormat))
            Else
                args(9) = Parameter("@DS", DBNull.Value)
            End If

            strSQL.Append("[StaffEntered] = @STAFFE, ")
            If Not String.IsNullOrEmpty(m_StaffEntered) Then
                args(10) = Parameter("@STAFFE", m_StaffEntered)
            Else
                args(10) = Parameter("@STAFFE", DBNull.Value)
            End If

            strSQL.Append("[StaffWithdrawn] = @STAFFW, ")
            If Not String.IsNullOrEmpty(m_StaffWithdrawn) Then
                args(11) = Parameter("@STAFFW", m_StaffWithdrawn)
            Else
                args(11) = Parameter("@STAFFW", DBNull.Value)
            End If

            strSQL.Append("[DateEntered] = @DATEE, ")
            If m_DateEntered <> Nothing Then
                args(12) = Parameter("@DATEE", Format(m_DateEntered, m_DateFormat))
            Else
                args(12) = Parameter("@DATEE", DBNull.Value)
            End If

            ' There is no comma after this last assignment, so the WHERE clause appended next
            ' follows directly.
            strSQL.Append("[DateWithdrawn] = @DATEW ")
            If m_DateWithdrawn <> Nothing Then
                args(13) = Parameter("@DATEW", Format(m_DateWithdrawn, m_DateFormat))
            Else
                args(13) = Parameter("@DATEW", DBNull.Value)
            End If

            strSQL.Append("WHERE [RefNo] = @REFNO ")
            args(14) = Parameter("@REFNO", m_RefNo)

            ' The return value is not checked. Dirty is cleared and True returned whenever the
            ' call completes without an exception, even if no row matched.
            ExecNonQueryParam(strSQL.ToString, args)
            m_Dirty = False
            result = True

        Catch ex As Exception
            result = False
            Throw
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns the highest RefNo logged for the given company, which is the latest entry when
    ''' RefNos increase. Returns 0 when the query gives no table or no rows. The company key is
    ''' concatenated into the SQL text.
    ''' </summary>
    Public Function GetLastRefNo_FromPSCQSLogForCompany(ByVal lref As Integer) As Integer
        Dim strSQL As String = "SELECT TOP 1 Refno FROM [PSC_QuantificationStatementLog] WHERE Companyrefno = " & lref.ToString & " ORDER by refno DESC"
        Dim dt As DataTable
        Dim lngRefNo As Integer = 0

        dt = ExecDataReader(strSQL, False)
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            ' The value is narrowed to Integer here, although the class keeps RefNo as a Long.
            lngRefNo = dt.Rows(0)("refno")
        End If
        Return lngRefNo
    End Function

    ''' <summary>
    ''' Reads a column that RowToClass does not map, for the log row whose RefNo is lref. Returns 0
    ''' when there is no such row or the column is null.
    ''' </summary>
    Public Function GetStatementRefno_FromPSCQSLogForCompany(ByVal lref As Integer) As Integer
        Dim strSQL As String = "SELECT PSC_ChangeLog_Statement_Key FROM [PSC_QuantificationStatementLog] WHERE refno = " & lref.ToString
        Dim dt As DataTable
        Dim lngStatementRefNo As Integer = 0

        Try
            dt = ExecDataReader(strSQL, False)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' IIf evaluates both branches, but reading the column is harmless either way. A
                ' DBNull yields 0, and otherwise the stored key is converted to Integer on
                ' assignment.
                lngStatementRefNo = IIf(IsDBNull(dt.Rows(0)("PSC_ChangeLog_Statement_Key")), 0, dt.Rows(0)("PSC_ChangeLog_Statement_Key"))
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return lngStatementRefNo
    End Function

    ''' <summary>
    ''' Works the same way as the statement lookup above, but reads the withdrawal key column. No
    ''' row or a null value gives 0, and errors are rethrown to the caller.
    ''' </summary>
    Public Function GetWithdrawalRefno_FromPSCQSLogForCompany(ByVal lref As Integer) As Integer
        Dim strSQL As String = "SELECT PSC_ChangeLog_Withdrawal_Key FROM [PSC_QuantificationStatementLog] WHERE refno = " & lref.ToString
        Dim dt As DataTable
        Dim lngStatementRefNo As Integer = 0

        Try
            dt = ExecDataReader(strSQL, False)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                lngStatementRefNo = IIf(IsDBNull(dt.Rows(0)("PSC_ChangeLog_Withdrawal_Key")), 0, dt.Rows(0)("PSC_ChangeLog_Withdrawal_Key"))
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return lngStatementRefNo
    End Function

End Class
