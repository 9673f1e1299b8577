' Records and reads submission history for companies. LogHistory_BO carries one History row.
' bo_InstertLogHistory writes that row with parameters, and bo_UpdateAppendLog extends it by
' reading the current log through bo_GetLog_BySubNo and writing it back with the new text added.
' The count and CoSec queries read the same History table through DAC_DAL.DacHistory, and
' bo_GetNoOf_HistoryLogsBy_RefNo first resolves a client reference to its registered number
' through ClientStoreBLL. The header methods use a lazily created eLog header table adapter that
' is disposed after each call but kept in _Adapter for reuse.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports System.ComponentModel
Imports System.Data.Common

''' <summary>
''' One History row in memory. Each property matches a column written by bo_InstertLogHistory, with
''' LogDate going to the Date column.
''' </summary>
Public Class LogHistory_BO


#Region "Class"
    Private _Refno As Integer = 0
    ''' <summary>
    ''' Nothing on a Date gives Date.MinValue, and on the Integer _PERSONNO below it gives 0. An
    ''' unset object therefore carries those values into the insert parameters.
    ''' </summary>
    Private _LogDate As Date = Nothing
    Private _FORM_NAME As String = ""
    Private _LOADED As Boolean = False
    Private _STATUS As Boolean = False
    Private _PASSWORD As String = ""
    Private _USERID As String = ""
    Private _Authorisation As String = ""
    Private _LOG As String = ""
    Private _PERSONNO As Integer = Nothing
    Private _IRMARK As String = ""
    Private _AMENDED As Boolean = False
    Private _PERIOD As String = ""
    Private _IF_AMEND_NO As Integer = 0
    Private _FilePath As String = ""
    Private _SubmissionNO As Integer = 0
    Private _TransactionID As Integer = 0
    Private _SubType As String = ""
    Private _LATESTCOMMENT As String = ""
    Private _RegistrationNo As String = ""
    Private _PeriodEnd As Date = Nothing
    ''' <summary>
    ''' Unlike the other flags, CosEc starts as True, so the CosEc column is written as True unless
    ''' the caller sets it to False.
    ''' </summary>
    Private _CosEc As Boolean = True
    Private _CoSecSubNo As String = ""

    Public Property Refno() As Integer
        Get
            Return _Refno
        End Get
        Set(ByVal value As Integer)
            _Refno = value
        End Set
    End Property

    Public Property LogDate() As Date
        Get
            Return _LogDate
        End Get
        Set(ByVal value As Date)
            _LogDate = value
        End Set
    End Property

    Public Property FORM_NAME() As String
        Get
            Return _FORM_NAME
        End Get
        Set(ByVal value As String)
            _FORM_NAME = value
        End Set
    End Property

    Public Property LOADED() As Boolean
        Get
            Return _LOADED
        End Get
        Set(ByVal value As Boolean)
            _LOADED = value
        End Set
    End Property

    Public Property STATUS() As Boolean
        Get
            Return _STATUS
        End Get
        Set(ByVal value As Boolean)
            _STATUS = value
        End Set
    End Property

    Public Property PASSWORD() As String
        Get
            Return _PASSWORD
        End Get
        Set(ByVal value As String)
            _PASSWORD = value
        End Set
    End Property

    Public Property USERID() As String
        Get
            Return _USERID
        End Get
        Set(ByVal value As String)
            _USERID = value
        End Set
    End Property

    Public Property Authorisation() As String
        Get
            Return _Authorisation
        End Get
        Set(ByVal value As String)
            _Authorisation = value
        End Set
    End Property

    Public Property LOG() As String
        Get
            Return _LOG
        End Get
        Set(ByVal value As String)
            _LOG = value
        End Set
    End Property

    Public Property PERSONNO() As Integer
        Get
            Return _PERSONNO
        End Get
        Set(ByVal value As Integer)
            _PERSONNO = value
        End Set
    End Property

    Public Property IRMARK() As String
        Get
            Return _IRMARK
        End Get
        Set(ByVal value As String)
            _IRMARK = value
        End Set
    End Property

    Public Property AMENDED() As Boolean
        Get
            Return _AMENDED
        End Get
        Set(ByVal value As Boolean)
            _AMENDED = value
        End Set
    End Property

    Public Property PERIOD() As String
        Get
            Return _PERIOD
        End Get
        Set(ByVal value As String)
            _PERIOD = value
        End Set
    End Property

    Public Property IF_AMEND_NO() As Integer
        Get
            Return _IF_AMEND_NO
        End Get
        Set(ByVal value As Integer)
            _IF_AMEND_NO = value
        End Set
    End Property

    Public Property FilePath() As String
        Get
            Return _FilePath
        End Get
        Set(ByVal value As String)
            _FilePath = value
        End Set
    End Property

    Public Property SubmissionNO() As Integer
        Get
            Return _SubmissionNO
        End Get
        Set(ByVal value As Integer)
            _SubmissionNO = value
        End Set
    End Property

    Public Property TransactionID() As Integer
        Get
            Return _TransactionID
        End Get
        Set(ByVal value As Integer)
            _TransactionID = value
        End Set
    End Property

    Public Property SubType() As String
        Get
            Return _SubType
        End Get
        Set(ByVal value As String)
            _SubType = value
        End Set
    End Property

    Public Property LATESTCOMMENT() As String
        Get
            Return _LATESTCOMMENT
        End Get
        Set(ByVal value As String)
            _LATESTCOMMENT = value
        End Set
    End Property

    Public Property RegistrationNo() As String
        Get
            Return _RegistrationNo
        End Get
        Set(ByVal value As String)
            _RegistrationNo = value
        End Set
    End Property

    Public Property PeriodEnd() As Date
        Get
            Return _PeriodEnd
        End Get
        Set(ByVal value As Date)
            _PeriodEnd = value
        End Set
    End Property

    Public Property CosEc() As Boolean
        Get
            Return _CosEc
        End Get
        Set(ByVal value As Boolean)
            _CosEc = value
        End Set
    End Property

    Public Property CoSecSubNo() As String
        Get
            Return _CoSecSubNo
        End Get
        Set(ByVal value As String)
            _CoSecSubNo = value
        End Set
    End Property

#End Region
End Class
Public Class elog_HeaderBLL
#Region "Bo Methods"

    ''' <summary>
    ''' Counts History rows whose RegistrationNo equals the company number. Single quotes are
    ''' doubled so that the number stays inside the SQL literal, and the scalar from DacHistory is
    ''' converted to Integer on return.
    ''' </summary>
    Function bo_GetNoOf_HistoryLogsBy_CompanyNo(ByVal CompanyNoIn As String) As Integer

        Dim strSql As String = ""
        Dim sB As New System.Text.StringBuilder

        sB.AppendFormat("Select count(*) From  History where RegistrationNo = '{0}'", Replace(CompanyNoIn, "'", "''"))

        strSql = sB.ToString
        Try

            ' Returning inside the Try hands back the count directly. Any failure in the query is
            ' rethrown to the caller.
            Return DAC_DAL.DacHistory.ExecScalar(strSql)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Works from a client reference instead of a company number. The client must resolve to
    ''' exactly one ClientStore row, whose RegisteredNo is then counted the same way as in
    ''' bo_GetNoOf_HistoryLogsBy_CompanyNo.
    ''' </summary>
    Function bo_GetNoOf_HistoryLogsBy_RefNo(ByVal RefNoIn As Integer) As Integer

        Dim strSql As String = ""
        Dim sB As New System.Text.StringBuilder
        Dim strCompRegNo As String = ""

        Dim Bll_Client As New ClientStoreBLL
        Dim DT_Client As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        ' GetBy_RefNO fills a typed ClientStore table, of which only the row count and
        ' RegisteredNo are used.
        DT_Client = Bll_Client.GetBy_RefNO(RefNoIn)

        ' No matching client, or more than one, gives 0 without querying History, so 0 does not by
        ' itself mean the company has no logs.
        If DT_Client.Rows.Count = 1 Then
            strCompRegNo = DT_Client(0).RegisteredNo
        Else
            Return 0
        End If

        sB.AppendFormat("Select count(*) From  History where RegistrationNo = '{0}'", Replace(strCompRegNo, "'", "''"))

        strSql = sB.ToString
        Try

            Return DAC_DAL.DacHistory.ExecScalar(strSql)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns History rows for the registration number, newest first, leaving out rows whose
    ''' SubType is N/A.
    ''' </summary>
    Function bo_GetCosecHistoryByRegNo(ByVal RegNo_In As String) As DataTable
        Dim Result As New DataTable
        Dim strSql As String = ""
        Dim sB As New System.Text.StringBuilder
        sB.AppendFormat("Select * From History where History.RegistrationNo = '{0}' and SubType <> 'N/A' order by date desc ", Replace(RegNo_In, "'", "''"))

        strSql = sB.ToString
        Try

            Result = DAC_DAL.DacHistory.LoadDataTableReadonly(strSql)

            ' For rows whose Cosec flag is False, the TransactionID is copied into CoSecSubNo in
            ' the returned table only, so callers can read CoSecSubNo for every row. Nothing is
            ' written back to the database here.
            If Result.Rows.Count > 0 Then
                For Each row As Object In Result.Rows
                    If row("Cosec") = False Then
                        row("CoSecSubNo") = row("TransactionID")

                    End If
                Next
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return Result
    End Function


    ''' <summary>
    ''' Inserts one History row from the object and returns the value that ExecNonQueryParam gives
    ''' back.
    ''' </summary>
    Function bo_InstertLogHistory(ByVal oData As LogHistory_BO) As Integer

        Dim Result As Integer = 0
        Dim cmdText As New System.Text.StringBuilder

        Try

            ' The array holds 22 parameters, indexes 0 to 21, in the same order as the column and
            ' VALUES lists below. Adding a column means growing the array and keeping all three
            ' lists aligned.
            Dim params(21) As DbParameter
            params(0) = DAC_DAL.DacHistory.Parameter("@LogDate", oData.LogDate)
            params(1) = DAC_DAL.DacHistory.Parameter("@FORM_NAME", oData.FORM_NAME)
            params(2) = DAC_DAL.DacHistory.Parameter("@LOADED", oData.LOADED)
            params(3) = DAC_DAL.DacHistory.Parameter("@STATUS", oData.STATUS)
            params(4) = DAC_DAL.DacHistory.Parameter("@PASSWORD", oData.PASSWORD)
            params(5) = DAC_DAL.DacHistory.Parameter("@USERID", oData.USERID)
            params(6) = DAC_DAL.DacHistory.Parameter("@Authorisation", oData.Authorisation)
            params(7) = DAC_DAL.DacHistory.Parameter("@LOG", oData.LOG)
            params(8) = DAC_DAL.DacHistory.Parameter("@PERSONNO", oData.PERSONNO)
            params(9) = DAC_DAL.DacHistory.Parameter("@IRMARK", oData.IRMARK)
            params(10) = DAC_DAL.DacHistory.Parameter("@AMENDED", oData.AMENDED)
            params(11) = DAC_DAL.DacHistory.Parameter("@PERIOD", oData.PERIOD)
            params(12) = DAC_DAL.DacHistory.Parameter("@IF_AMEND_NO", oData.IF_AMEND_NO)
            params(13) = DAC_DAL.DacHistory.Parameter("@FilePath", oData.FilePath)
            params(14) = DAC_DAL.DacHistory.Parameter("@SubmissionNO", oData.SubmissionNO)
            params(15) = DAC_DAL.DacHistory.Parameter("@TransactionID", oData.TransactionID)
            params(16) = DAC_DAL.DacHistory.Parameter("@SubType", oData.SubType)
            params(17) = DAC_DAL.DacHistory.Parameter("@LATESTCOMMENT", oData.LATESTCOMMENT)
            params(18) = DAC_DAL.DacHistory.Parameter("@RegistrationNo", oData.RegistrationNo)
            params(19) = DAC_DAL.DacHistory.Parameter("@PeriodEnd", oData.PeriodEnd)
            params(20) = DAC_DAL.DacHistory.Parameter("@CosEc", oData.CosEc)
            params(21) = DAC_DAL.DacHistory.Parameter("@CoSecSubNo", oData.CoSecSubNo)


            ' Bracketed names are quoted identifiers. The [Date] column receives @LogDate, the
            ' only placeholder whose name differs from its column.
            cmdText.Append("INSERT INTO History ( ")
            cmdText.Append("[Date], ")
            cmdText.Append("[FORM_NAME], ")
            cmdText.Append("LOADED, ")
            cmdText.Append("STATUS, ")
            cmdText.Append("[PASSWORD], ")
            cmdText.Append("USERID, ")
            cmdText.Append("Authorisation, ")
            cmdText.Append("[LOG], ")
            cmdText.Append("PERSONNO, ")
            cmdText.Append("IRMARK, ")
            cmdText.Append("AMENDED, ")
            cmdText.Append("PERIOD, ")
            cmdText.Append("[IF_AMEND_NO], ")
            cmdText.Append("[FilePath], ")
            cmdText.Append("SubmissionNO, ")
            cmdText.Append("[TransactionID], ")
            cmdText.Append("SubType, ")
            cmdText.Append("LATESTCOMMENT, ")
            cmdText.Append("RegistrationNo, ")
            cmdText.Append("[PeriodEnd], ")
            cmdText.Append("CosEc, ")
            cmdText.Append("CoSecSubNo ")
            cmdText.Append(") VALUES ( ")
            cmdText.Append("@LogDate, ")
            cmdText.Append("@FORM_NAME, ")
            cmdText.Append("@LOADED, ")
            cmdText.Append("@STATUS, ")
            cmdText.Append("@PASSWORD, ")
            cmdText.Append("@USERID, ")
            cmdText.Append("@Authorisation, ")
            cmdText.Append("@LOG, ")
            cmdText.Append("@PERSONNO, ")
            cmdText.Append("@IRMARK, ")
            cmdText.Append("@AMENDED, ")
            cmdText.Append("@PERIOD, ")
            cmdText.Append("@IF_AMEND_NO, ")
            cmdText.Append("@FilePath, ")
            cmdText.Append("@SubmissionNO, ")
            cmdText.Append("@TransactionID, ")
            cmdText.Append("@SubType, ")
            cmdText.Append("@LATESTCOMMENT, ")
            cmdText.Append("@RegistrationNo, ")
            cmdText.Append("@PeriodEnd, ")
            cmdText.Append("@CosEc, ")
            cmdText.Append("@CoSecSubNo ")
            cmdText.Append(");")

            Result = DAC_DAL.DacHistory.ExecNonQueryParam(cmdText.ToString, params)
        Catch ex As Exception
            Throw ex
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Returns the Log text of the single CoSec History row with this submission number. When no
    ''' row, or more than one row, matches, the empty string is returned.
    ''' </summary>
    Function bo_GetLog_BySubNo(ByVal CoSecSubNo_In As String) As String
        Dim DT As New DataTable
        Dim strSql As String = ""
        Dim sB As New System.Text.StringBuilder
        Dim Result As String = ""
        ' CosEc = True keeps only flagged rows. The submission number is compared as quoted text
        ' with its single quotes doubled.
        sB.AppendFormat("Select * From History where History.CosEc = True And History.CosecSubNo = '{0}'", Replace(CoSecSubNo_In, "'", "''"))

        strSql = sB.ToString
        Try

            DT = DAC_DAL.DacHistory.LoadDataTableReadonly(strSql)

        Catch ex As Exception
            Throw ex
        End Try

        If DT.Rows.Count = 1 Then
            Result = DT(0)("Log")

        End If

        Return Result
    End Function

    ''' <summary>
    ''' Appends the object's LOG text to the existing log for its CoSecSubNo and also overwrites
    ''' SubType. The read must happen first because the update replaces the whole LOG value.
    ''' </summary>
    Function bo_UpdateAppendLog(ByVal oData_In As LogHistory_BO) As Integer
        Dim Result As Integer = 0
        Dim sb_sql As New System.Text.StringBuilder
        Dim str_origlog As String = ""
        Try
            str_origlog = bo_GetLog_BySubNo(oData_In.CoSecSubNo)

        Catch ex As Exception
            Throw ex
        End Try
        ' The new text always follows a line break, so when no existing log was found the stored
        ' value starts with a blank line; for example, an empty log plus Sent gives CRLF followed
        ' by Sent.
        str_origlog = str_origlog & vbCrLf & oData_In.LOG

        If String.IsNullOrEmpty(str_origlog) Then
            str_origlog = "No Data"
        End If
        Try
            ' Three parameters in placeholder order: the log, the subtype, and then the submission
            ' number used in the WHERE clause.
            Dim params(2) As DbParameter
            params(0) = DAC_DAL.DacHistory.Parameter("@Log", str_origlog)
            params(1) = DAC_DAL.DacHistory.Parameter("@SubType", oData_In.SubType)
            params(2) = DAC_DAL.DacHistory.Parameter("@CoSecSubNo", oData_In.CoSecSubNo)
            sb_sql.Append("UPDATE History SET ")
            sb_sql.Append("History.[LOG]=@Log,")
            sb_sql.Append("History.SubType=@SubType")
            ' The update matches on CoSecSubNo alone, without the CosEc = True test used by the
            ' read, so every History row with that number gets the same log and SubType.
            sb_sql.Append(" WHERE (((History.CoSecSubNo) = @CoSecSubNo ))")
            Result = DAC_DAL.DacHistory.ExecNonQueryParamnoscalar(sb_sql.ToString, params)

        Catch ex As Exception
            Throw ex
        End Try
        Return Result
    End Function

#End Region


#Region "Save Methods"

    ''' <summary>
    ''' Created on first use by the Adapter property and kept for later calls, even after the
    ''' methods below dispose it.
    ''' </summary>
    Private _Adapter As elog_HeaderTableAdapter = Nothing
    Private ReadOnly Property Adapter() As elog_HeaderTableAdapter
        Get
            If _Adapter Is Nothing Then
                _Adapter = New elog_HeaderTableAdapter
            End If
            Return _Adapter
        End Get
    End Property

    ''' <summary>
    ''' Looks up a header Id by submission number. The filter is set on the adapter first, and
    ''' GetData then runs. An Id is returned only when exactly one header comes back; otherwise the
    ''' result is the empty string.
    ''' </summary>
    Function Get_LogHeaderId(ByVal SubmissionNoIn As String) As String
        Dim DT As New ClientManager_DAL.ds_ClientManager.eLog_HeaderDataTable
        Dim SB_WHERE As New System.Text.StringBuilder
        ' Single quotes are doubled so that the number stays inside the quoted literal; for
        ' example, S'7 becomes S''7.
        SB_WHERE.AppendFormat("SubmissionNo = '{0}'", Replace(SubmissionNoIn, "'", "''"))
        Adapter.SetWhereClause(SB_WHERE.ToString)

        Dim Result As String = ""
        Try
            DT = Adapter.GetData()
            If DT.Count = 1 Then
                Result = DT(0).Id
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Writes one header row through the adapter with the arguments in their declared order.
    ''' DateCompletedIn is nullable, so the row can be inserted without a completion date.
    ''' </summary>
    Function Insert(ByVal IdIn As String, ByVal Client_IdIn As Integer, ByVal SubmissionNumberIn As String, ByVal CompanyNoIn As String, ByVal DateCreatedIn As Date, ByVal DateSubmittedIn As Date, ByVal DateCompletedIn As Nullable(Of Date), ByVal DescriptionIn As String, ByVal FormNameIn As String, ByVal FormTypeIn As String, ByVal ClassNameIn As String, ByVal FilePathIn As String, ByVal TransactionIdIn As String, ByVal CurrentStatusIn As String, ByVal UserIdIn As String, ByVal UserPwdIn As String, ByVal AuthIn As String, ByVal CommentsIn As String, ByVal EmailIn As String, ByVal CompanyTypeIn As String, ByVal CompanyNameIn As String, ByVal DateSignedIn As Date, ByVal ResponseEndPointIn As String, ByVal Poll_IntervalIn As Integer, ByVal Poll_CompletedIn As Boolean) As Boolean
        ' Returns False on success. A failure is rethrown rather than reported through the result.
        Dim Result As Boolean = False
        Try
            Adapter.Insert(IdIn, Client_IdIn, SubmissionNumberIn, CompanyNoIn, DateCreatedIn, DateSubmittedIn, DateCompletedIn, DescriptionIn, FormNameIn, FormTypeIn, ClassNameIn, FilePathIn, TransactionIdIn, CurrentStatusIn, UserIdIn, UserPwdIn, AuthIn, CommentsIn, EmailIn, CompanyTypeIn, CompanyNameIn, DateSignedIn, ResponseEndPointIn, Poll_IntervalIn, Poll_CompletedIn)
        Catch ex As Exception
            Result = True
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Sets the completion date, status and polling-completed flag on the header with the given Id.
    ''' The adapter query takes these in a different order from this method, with the header Id
    ''' last.
    ''' </summary>
    Function Update_SubmissionCompletionDate(ByVal HeaderId_In As String, ByVal StatusIn As String, ByVal DateIn As Nullable(Of Date), ByVal Pole_CompletedIn As Boolean) As Boolean
        Dim Result As Boolean = False
        Try
            Me.Adapter.UpdateCompletionDate(DateIn, StatusIn, Pole_CompletedIn, HeaderId_In)
        Catch ex As Exception
            Result = True
            Throw ex
        Finally
            Me.Adapter.Dispose()
        End Try
        Return Result
    End Function

#End Region

    ''' <summary>
    ''' Releases the adapter if one was created. Callers that created this object can call it when
    ''' they are done.
    ''' </summary>
    Public Sub dispose()
        If _Adapter IsNot Nothing Then
            _Adapter.Dispose()
        End If
    End Sub
End Class
