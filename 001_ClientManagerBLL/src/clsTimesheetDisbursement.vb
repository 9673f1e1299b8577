' Maps one TimesheetDisbursements row, an id with a code and a description, onto the fields
' inherited from absCodeAndDescription. Either Load overload builds a SELECT and passes it to
' getData, which hands the first row to RowToClass. The DataRow constructor skips the query and
' calls RowToClass directly. Save inserts while RefNo is 0 and updates otherwise, and both writes
' are skipped while m_Dirty is False.
Imports System.Text
Imports DAC_DAL.Dac


Public Class clsTimesheetDisbursement
    Inherits absCodeAndDescription
#Region "Contructors"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' A Nothing row leaves an empty object with RefNo 0, which Save will treat as new.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        If Not pDatarow Is Nothing Then
            If RowToClass(pDatarow) = True Then
                m_Dirty = False
            End If
        End If
    End Sub
#End Region
#Region "Loading Functions"
    Public Overrides Function Load(ByVal pRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As String = String.Empty

        ' The Finally block resets m_Loading even when the query or RowToClass throws. The Catch
        ' only rethrows, so callers see the original exception.
        Try
            m_Loading = True
            sSQL = String.Format("SELECT [TimesheetDisbursementsID], [Code], [Description] FROM TimesheetDisbursements WHERE TimesheetDisbursementsID = {0}", pRefNo)
            If Me.getData(sSQL) Then
                m_Dirty = False
                bReturn = True
            End If
        Catch ex As Exception
            Throw
        Finally
            m_Loading = False
        End Try

        Return bReturn
    End Function

    Public Overrides Function Load(ByVal pCode As String) As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As String = String.Empty

        Try
            m_Loading = True
            ' Single quotes are doubled before the code goes into the quoted literal, so a code of
            ' AB'C is searched for as 'AB''C'.
            sSQL = String.Format("SELECT [TimesheetDisbursementsID], [Code], [Description] FROM TimesheetDisbursements WHERE [Code] = '{0}'", Replace(pCode, "'", "''"))
            If Me.getData(sSQL) Then
                m_Dirty = False
                bReturn = True
            End If
        Catch ex As Exception
            Throw
        Finally
            m_Loading = False
        End Try

        Return bReturn
    End Function

    Private Function getData(ByVal pSQL As String) As Boolean
        Dim bReturn As Boolean = False

        Dim dt As DataTable
        dt = ExecDataReader(pSQL, False)

        ' Any non-zero row count reads as True, and only the first row is used.
        If dt.Rows.Count Then
            Dim dr As DataRow = dt.Rows(0)
            If RowToClass(dr) Then
                bReturn = True
            End If
        End If

        Return bReturn
    End Function

    ''' <summary>
    ''' Returns True or throws; it never returns False, because the Catch rethrows after setting
    ''' False. A NULL column becomes 0 or String.Empty.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim bReturn As Boolean = False

        Try
            m_RefNo = CLng(IIf(DR.Item("TimesheetDisbursementsID").Equals(DBNull.Value), 0, DR.Item("TimesheetDisbursementsID")))
            m_Code = CStr(IIf(DR.Item("Code").Equals(DBNull.Value), String.Empty, DR.Item("Code")))
            m_Description = CStr(IIf(DR.Item("Description").Equals(DBNull.Value), String.Empty, DR.Item("Description")))

            bReturn = True
        Catch ex As Exception
            bReturn = False
            Throw
        End Try

        Return bReturn
    End Function
#End Region
#Region "Savings Functions"
    ''' <summary>
    ''' InsertData and UpdateData return an Object holding a Boolean, which CBool unwraps.
    ''' </summary>
    Public Overrides Function Save() As Boolean
        Dim bReturn As Boolean = False

        If m_RefNo = 0 Then
            bReturn = CBool(InsertData())
        Else
            bReturn = CBool(UpdateData())
        End If

        Return bReturn
    End Function

    Private Function InsertData() As Object
        Dim bReturn As Boolean = False
        Dim sbSQL As New StringBuilder
        Dim sbSQLValues As New StringBuilder
        Dim oPara(1) As System.Data.Common.DbParameter
        Dim lNewID As Long = 0

        If m_Dirty = True Then
            sbSQL.Append("INSERT INTO TimesheetDisbursements (")
            sbSQLValues.Append(" VALUES(")

            sbSQL.Append("Code, ")
            sbSQLValues.Append("@Code, ")
            ' An empty or Nothing code is stored as NULL. RowToClass reads NULL back as
            ' String.Empty, so the value comes back empty.
            If String.IsNullOrEmpty(m_Code) Then
                oPara(0) = Parameter("@Code", DBNull.Value)
            Else
                oPara(0) = Parameter("@Code", m_Code)
            End If

            sbSQL.Append("[Description])")
            sbSQLValues.Append("@DESCR)")
            If String.IsNullOrEmpty(m_Description) Then
                oPara(1) = Parameter("@DESCR", DBNull.Value)
            Else
                oPara(1) = Parameter("@DESCR", m_Description)
            End If

            sbSQL.Append(sbSQLValues.ToString)

            lNewID = ExecNonQueryParam(sbSQL.ToString, oPara)
            ' A zero result leaves RefNo at 0 and m_Dirty True and returns False; any other result
            ' becomes the RefNo.
            If lNewID <> 0 Then
                m_RefNo = lNewID
                m_Dirty = False
                bReturn = True
            End If
        Else
            'nothing has changed
            bReturn = True
        End If

        Return bReturn
    End Function

    Private Function UpdateData() As Object
        Dim bReturn As Boolean = False
        Dim sSQL As New StringBuilder
        Dim oPara(2) As System.Data.Common.DbParameter

        If m_Dirty = True Then
            sSQL.Append("UPDATE TimesheetDisbursements SET ")
            sSQL.Append("Code = @Code, ")
            If String.IsNullOrEmpty(m_Code) Then
                oPara(0) = Parameter("@Code", DBNull.Value)
            Else
                oPara(0) = Parameter("@Code", m_Code)
            End If

            sSQL.Append("[Description] = @DESCR ")
            If String.IsNullOrEmpty(m_Description) Then
                oPara(1) = Parameter("@DESCR", DBNull.Value)
            Else
                oPara(1) = Parameter("@DESCR", m_Description)
            End If

            sSQL.Append("WHERE TimesheetDisbursementsID = @RefNo")
            oPara(2) = Parameter("@RefNo", m_RefNo)

            ' The object counts as saved once this call returns without throwing, because its
            ' return value is not read.
            ExecNonQueryParam(sSQL.ToString, oPara)

            m_Dirty = False
            bReturn = True
        Else
            'nothing has changed
            bReturn = True
        End If

        Return bReturn
    End Function
#End Region
End Class
