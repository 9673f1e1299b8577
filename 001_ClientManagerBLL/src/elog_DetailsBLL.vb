' Reads eLog detail records for a company, selected either by company number or by client id
' through a join to the header table, and inserts new detail records. The two reads build SQL
' text, run it through DAC_DAL.Dac and return an untyped DataTable. The insert goes through a
' lazily created table adapter that is disposed after the call.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports System.ComponentModel

Public Class elog_DetailsBLL
#Region "Bo Methods"

    ''' <summary>
    ''' Single quotes in the company number are doubled so that the value stays inside the quoted
    ''' SQL literal; for example, AB'1 becomes AB''1. The selected columns are identical in both
    ''' read methods.
    ''' </summary>
    Function bo_GetBy_CompanyNo(ByVal CompanyNoIn As String) As DataTable
        Dim Result As New DataTable
        Dim strSql As String = ""
        Dim sB As New System.Text.StringBuilder

        sB.Append(" SELECT ld.Id, ld.Header_Id, ld.SubmissionNo, ld.TransactionId, ld.Status, ld.Details, ld.PollMethod, ld.EntryDate, ld.RejectReference, ld.ExaminerTelephone, ld.ExaminerComment, ld.OtherDetails ")
        sB.Append(" FROM (elog_Details ld INNER JOIN eLog_Header lh ON ld.Header_Id = lh.Id) ")
        sB.AppendFormat(" WHERE lh.CompanyNo = '{0}'", Replace(CompanyNoIn, "'", "''"))

        strSql = sB.ToString
        Try
            Result = DAC_DAL.Dac.ExecDataTable(strSql)
        Catch ex As Exception
            Throw ex
        End Try

        Return Result
    End Function
    Function bo_GetBy_ClientId(ByVal ClientId_In As Integer) As DataTable
        Dim Result As New DataTable
        Dim strSql As String = ""
        Dim sB As New System.Text.StringBuilder

        sB.Append(" SELECT ld.Id, ld.Header_Id, ld.SubmissionNo, ld.TransactionId, ld.Status, ld.Details, ld.PollMethod, ld.EntryDate, ld.RejectReference, ld.ExaminerTelephone, ld.ExaminerComment, ld.OtherDetails ")
        sB.Append(" FROM (elog_Details ld INNER JOIN eLog_Header lh ON ld.Header_Id = lh.Id) ")
        ' The client id is an Integer, so it is written into the SQL unquoted and needs no
        ' escaping.
        sB.AppendFormat(" WHERE lh.Client_Id = {0}", ClientId_In)

        strSql = sB.ToString
        Try
            Result = DAC_DAL.Dac.ExecDataTable(strSql)
        Catch ex As Exception
            Throw ex
        End Try

        Return Result
    End Function

#End Region


#Region "Save Methods"

    Private _Adapter As elog_DetailsTableAdapter = Nothing
    Private ReadOnly Property Adapter() As elog_DetailsTableAdapter
        Get
            If _Adapter Is Nothing Then
                _Adapter = New elog_DetailsTableAdapter
            End If
            Return _Adapter
        End Get
    End Property


    Function Insert(ByVal IdIn As String, ByVal StatusHeader_IdIn As String, ByVal TransactionIdIn As String, ByVal StatusIn As String, ByVal DetailsIn As String, ByVal PollMethodIn As String, ByVal EntryDateIn As Date, ByVal RejectReferenceIn As String, ByVal ExaminerTelephoneIn As String, ByVal ExaminerCommentIn As String, ByVal OtherDetailsIn As String, ByVal SubmissionNoIn As String) As Boolean
        Dim Result As Boolean = False
        Try
            ' The adapter expects the submission number third, right after the header id, even
            ' though it is the last argument of this method. Keep this mapping if either signature
            ' changes.
            Adapter.Insert(IdIn, StatusHeader_IdIn, SubmissionNoIn, TransactionIdIn, StatusIn, DetailsIn, PollMethodIn, EntryDateIn, RejectReferenceIn, ExaminerTelephoneIn, ExaminerCommentIn, OtherDetailsIn)
        Catch ex As Exception
            Result = True
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return Result
    End Function

#End Region

End Class
