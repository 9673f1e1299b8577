' Maps one NonChargeableJobs row (id, code and description) onto the object and writes it back.
' Either Load builds a SELECT, getData takes the first row, and RowToClass copies it into the
' fields. Save inserts when RefNo is 0 and updates otherwise. Both save paths do nothing while the
' object is not dirty, and the loads and the DataRow constructor clear the dirty flag after a
' successful read.
Imports System
Imports ClientManager_DAL
Imports DAC_DAL
Imports GlobalFunctions
Imports System.Text

#Region " Class clsNonChargeableJob (partial, BO, object) - Document "
''' -----------------------------------------------------------------------------
''' 
''' Class	: clsNonChargeableJob 
''' 
''' -----------------------------------------------------------------------------
''' 
Partial Public Class clsNonChargeableJob : Inherits absCodeAndDescription

#Region " Construction/Destruction "

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Builds the object from a row fetched elsewhere. A Nothing row leaves an empty object with
    ''' RefNo 0, which Save would insert.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        If Not pDatarow Is Nothing Then
            If RowToClass(pDatarow) Then
                m_Dirty = False
            End If
        End If
    End Sub

    Public Overrides Function Load(ByVal pRefNo As Long) As Boolean
        Dim loadOk As Boolean = False
        Dim sql As String = String.Empty

        Try
            ' m_Loading is reset in Finally, so an exception from the query is rethrown without
            ' leaving the object in loading mode.
            m_Loading = True
            sql = String.Format("SELECT [NonChargeableJobID], [Code], [Description] FROM NonChargeableJobs WHERE NonChargeableJobID = {0}", pRefNo)
            If getData(sql) Then
                m_Dirty = False
                loadOk = True
            End If
        Catch ex As Exception
            Throw
        Finally
            m_Loading = False
        End Try
        Return loadOk
    End Function

    Public Overrides Function Load(ByVal pCode As String) As Boolean
        Dim loadOk As Boolean = False
        Dim sql As String = String.Empty

        Try
            m_Loading = True
            ' Quotes in the code are doubled so that it stays one SQL string literal. For example,
            ' a'b becomes 'a''b'.
            sql = String.Format("SELECT [NonChargeableJobID], [Code], [Description] FROM NonChargeableJobs WHERE [Code] = '{0}'", Replace(pCode, "'", "''"))

            If getData(sql) Then
                m_Dirty = False
                loadOk = True
            End If

        Catch ex As Exception
            Throw
        Finally
            m_Loading = False
        End Try
        Return loadOk
    End Function

    Private Function getData(ByVal pSql As String) As Boolean
        Dim getDataOk As Boolean = False
        Dim dt As DataTable = Dac.ExecDataReader(pSql, False)
        ' Any nonzero row count is True. Only the first row is used, so a duplicated code loads
        ' whichever matching row the database returns first.
        If dt.Rows.Count Then
            Dim dr As DataRow = dt.Rows(0)
            If RowToClass(dr) Then
                m_Dirty = False
                getDataOk = True
            End If
        End If
        Return getDataOk
    End Function

    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim RowToClassOk As Boolean = False

        Try
            ' IIf evaluates both branches, and a DBNull column becomes 0 or an empty string. A
            ' conversion error is rethrown to the caller.
            m_RefNo = IIf(DR("NonChargeableJobID").Equals(DBNull.Value), 0, DR("NonChargeableJobID"))
            m_Code = IIf(DR("Code").Equals(DBNull.Value), String.Empty, DR("Code"))
            m_Description = IIf(DR("Description").Equals(DBNull.Value), String.Empty, DR("Description"))
            RowToClassOk = True
        Catch ex As Exception
            RowToClassOk = False
            Throw
        End Try
        Return RowToClassOk
    End Function

    Public Overrides Function Save() As Boolean
        Dim SaveOK As Boolean = False
        If m_RefNo = 0 Then
            SaveOK = InsertData()
        Else
            SaveOK = UpdateData()
        End If
        Return SaveOK
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert a NonChargeableJob
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Private Function InsertData()
        Dim insertOK As Boolean = False
        Dim InsertSQL As New StringBuilder
        Dim ValueSQL As New StringBuilder
        ' Two parameters, at indices 0 and 1. An empty code or description is stored as NULL.
        Dim insertParams(1) As System.Data.Common.DbParameter
        Dim newID As Long = 0

        If m_Dirty Then
            InsertSQL.Append("INSERT INTO NonChargeableJobs (")
            ValueSQL.Append(" VALUES(")

            InsertSQL.Append("Code, ")
            ValueSQL.Append("@Code, ")
            If String.IsNullOrEmpty(m_Code) Then
                insertParams(0) = Dac.Parameter("@Code", DBNull.Value)
            Else
                insertParams(0) = Dac.Parameter("@Code", m_Code)
            End If

            InsertSQL.Append("[Description])")
            ValueSQL.Append("@DESCR)")
            If String.IsNullOrEmpty(m_Description) Then
                insertParams(1) = Dac.Parameter("@DESCR", DBNull.Value)
            Else
                insertParams(1) = Dac.Parameter("@DESCR", m_Description)
            End If

            InsertSQL.Append(ValueSQL.ToString())

            newID = Dac.ExecNonQueryParam(InsertSQL.ToString, insertParams)

            ' The value returned by ExecNonQueryParam is taken as the new key. Any nonzero value
            ' counts as success and sets RefNo, while zero leaves the object dirty with RefNo 0.
            If newID Then
                m_RefNo = newID
                m_Dirty = False
                insertOK = True
            End If
        Else 'not m_Dirty - nothing to save.
            insertOK = True
        End If
        Return insertOK
    End Function

    Private Function UpdateData()
        Dim updateOK As Boolean = False
        Dim updateSQL As New StringBuilder
        ' Three parameters: code, description, and the key at index 2.
        Dim updateParams(2) As System.Data.Common.DbParameter


        If m_Dirty Then
            updateSQL.Append("UPDATE NonChargeableJobs SET ")

            updateSQL.Append("Code = @Code, ")
            If String.IsNullOrEmpty(m_Code) Then
                updateParams(0) = Dac.Parameter("@Code", DBNull.Value)
            Else
                updateParams(0) = Dac.Parameter("@Code", m_Code)
            End If

            updateSQL.Append("[Description] = @DESCR ")
            If String.IsNullOrEmpty(m_Description) Then
                updateParams(1) = Dac.Parameter("@DESCR", DBNull.Value)
            Else
                updateParams(1) = Dac.Parameter("@DESCR", m_Description)
            End If

            updateSQL.Append("WHERE NonChargeableJobID = @RefNo")
            updateParams(2) = Dac.Parameter("@RefNo", m_RefNo)
            Dac.ExecNonQueryParam(updateSQL.ToString, updateParams)

            ' The object is marked clean once the UPDATE has run.
            m_Dirty = False
            updateOK = True

        Else 'not m_Dirty - nothing to save.
            updateOK = True
        End If
        Return updateOK
    End Function

#End Region

End Class
#End Region
