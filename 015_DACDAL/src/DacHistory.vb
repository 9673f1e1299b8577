Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb

''' <summary>
''' The history database (CHHistory.mdb, DBPath under CH FILER\Paths): every call goes through
''' ConnectionClass with bHistory, over the OleDb provider.
''' </summary>
Public Class DacHistory
    Public Shared Property iDB As Short
    Public Shared sProviderName As String = "System.Data.OleDb"
    Public Shared Function ExecDataTable(ByVal SqlCommandIn As String) As DataTable
        Return LoadDataTableReadonly(SqlCommandIn)
    End Function
    Public Shared Function ExecDataReader(ByVal SqlCommandIn As String) As DataTable
        Return LoadDataTableReadonly(SqlCommandIn)
    End Function

    Public Shared Function GetCommand(ByVal sProviderName As String) As Object
        Return (ConnectionClass.GetDbFactory(sProviderName)).CreateCommand()
    End Function

    Public Shared Function GetParamater(ByVal sproviderName As String) As Object

        Return (ConnectionClass.GetDbFactory(sproviderName)).CreateParameter()

    End Function

    Public Shared Function GetAdapter(ByVal sprovidername As String) As Object

        Return (ConnectionClass.GetDbFactory(sprovidername)).CreateDataAdapter()

    End Function

    Public Shared Function LoadDataTableReadonly(ByVal CommandTextIn As String) As DataTable
        Dim receiptTable As DataTable = New DataTable()
        Dim cn As DbConnection = Nothing

        Try
            cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
            Using cn
                cn.Open()
                Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
                cmd.Connection = cn
                cmd.CommandText = CommandTextIn
                Using dr As DbDataReader = cmd.ExecuteReader()
                    receiptTable.Load(dr)
                End Using
                cn.Close()
            End Using
        Catch ex As System.Exception
            Throw ex
        End Try
        Return receiptTable
    End Function

    Public Shared Function ExecReader(ByVal txt As String) As OleDbDataReader

        Try
            Dim cn As OleDbConnection = CType(ConnectionClass.GetConnection(sProviderName, bHistory:=True), OleDbConnection)
            cn.Open()
            Dim com As New OleDbCommand(txt, cn)
            Dim r As OleDbDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
            Return r
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function
    Public Shared Function ExecScalar(ByVal CommandTextIn As String) As Integer
        Dim receiptId As Integer
        Dim cn As DbConnection = Nothing

        Try
            cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
            Using cn
                cn.Open()
                Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
                Using cmd
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    Dim rResult As Object = cmd.ExecuteScalar()
                    If Not IsDBNull(rResult) Then receiptId = Convert.ToInt32(rResult)
                End Using
            End Using
        Catch ex As System.Exception
            Throw ex
        End Try

        Return receiptId
    End Function
    Public Shared Function ExecNonQuery(ByVal CommandTextIn As String) As Integer
        Dim iret As Integer = 0

        Dim parameters As DbParameter() = Nothing
        Dim cn As DbConnection = Nothing

        cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
        Using cn
            cn.Open()
            Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
            Using cmd
                cmd.Connection = cn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = CommandTextIn

                If parameters IsNot Nothing Then
                    For Each param As DbParameter In parameters
                        cmd.Parameters.Add(param)
                    Next
                End If
                iret = cmd.ExecuteNonQuery()
            End Using
        End Using

        Return iret
    End Function

    Public Shared Function ExecScalarvalue(ByVal CommandTextIn As String) As Double
        Dim ivax As Double
        Try
            Dim rResult As Object
            Using cn As DbConnection = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
                cn.Open()
                Using cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    rResult = cmd.ExecuteScalar()
                    If Not IsDBNull(rResult) Then
                        ivax = Convert.ToDouble(rResult)
                    End If
                End Using
            End Using

        Catch ex As Exception
            Throw ex
        End Try
        Return ivax
    End Function

    Public Shared Function ExecScalarString(ByVal CommandTextIn As String) As String
        Dim sOut As String
        Try
            Dim rResult As Object
            Using cn As DbConnection = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
                cn.Open()
                Using cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    rResult = cmd.ExecuteScalar()
                    If IsDBNull(rResult) Then
                        sOut = ""
                    Else
                        sOut = rResult
                    End If
                End Using
            End Using

        Catch ex As Exception
            Throw ex
        End Try
        Return sOut
    End Function
    Public Shared Function ExecNonQueryParam(ByVal CommandTextIn As String, ByVal arrparam() As DbParameter) As Integer
        Dim iNewID As Long = 0

        Dim cn As DbConnection = Nothing

        Try
            cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
            Using cn
                cn.Open()
                Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
                Using cmd
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    If arrparam IsNot Nothing Then
                        For Each param As DbParameter In arrparam
                            cmd.Parameters.Add(param)
                        Next
                    End If
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "Select @@Identity"
                    iNewID = CLng(cmd.ExecuteScalar)

                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return iNewID
    End Function
    Public Shared Function ExecNonQueryParamnoscalar(ByVal CommandTextIn As String, ByVal arrparam() As DbParameter) As Integer
        Dim iNewID As Integer
        Dim cn As DbConnection = Nothing

        Try
            cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
            Using cn
                cn.Open()
                Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
                Using cmd
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    If arrparam IsNot Nothing Then
                        For Each param As DbParameter In arrparam
                            cmd.Parameters.Add(param)
                        Next
                    End If
                    cmd.ExecuteNonQuery()


                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return iNewID
    End Function

    Public Shared Function ExecuteDataTable(ByVal storedProcedureName As String) As DataTable
        Return ExecuteDataTable(storedProcedureName, Nothing)
    End Function

    Public Shared Function ExecuteDataTable(ByVal storedProcedureName As String, ByVal ParamArray arrParam() As DbParameter) As DataTable

        Dim docsTable As DataTable = New DataTable()
        Dim cn As DbConnection = Nothing

        cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
        Using cn
            cn.Open()
            Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
            Using cmd
                cmd.Connection = cn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = storedProcedureName
                If arrParam IsNot Nothing Then
                    For Each param As DbParameter In arrParam
                        cmd.Parameters.Add(param)
                    Next
                End If
                Using dr As DbDataReader = cmd.ExecuteReader()
                    docsTable.Load(dr)
                End Using
            End Using
        End Using

        Return docsTable
    End Function
    Public Shared Function sp_ExecuteDataTable(ByVal storedProcedureName As String, ByVal ParamArray arrParam() As DbParameter) As DataTable

        Dim docsTable As DataTable = New DataTable()
        Dim cn As DbConnection = Nothing

        cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
        Using cn
            cn.Open()
            Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
            Using cmd
                cmd.Connection = cn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = storedProcedureName
                If arrParam IsNot Nothing Then
                    For Each param As OleDbParameter In arrParam
                        cmd.Parameters.Add(param)
                    Next
                End If
                Using dr As OleDbDataAdapter = New OleDbDataAdapter(CType(cmd, OleDbCommand))
                    dr.Fill(docsTable)
                End Using
            End Using
        End Using

        Return docsTable
    End Function
    Public Shared Function ExecuteSp_NonQuery(ByVal storedProcedureName As String, ByVal ParamArray arrParam() As OleDbParameter) As Integer
        Dim iRetValue As Integer = 0
        Dim oParamOut As OleDb.OleDbParameter = Nothing
        Dim reTable As DataTable = New DataTable()
        Dim cn As DbConnection = Nothing


        cn = ConnectionClass.GetConnection(sProviderName, bHistory:=True)
        Using cn
            cn.Open()
            Dim cmd As DbCommand = CType(GetCommand(sProviderName), DbCommand)
            Using cmd
                cmd.Connection = cn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = storedProcedureName
                If arrParam IsNot Nothing Then
                    For Each param As OleDbParameter In arrParam

                        cmd.Parameters.Add(param)
                        If oParamOut Is Nothing AndAlso param.Direction = ParameterDirection.Output AndAlso param.OleDbType = OleDbType.Integer Then
                            oParamOut = param
                        End If
                    Next
                End If
                cmd.ExecuteNonQuery()
                If oParamOut IsNot Nothing Then
                    iRetValue = oParamOut.Value
                End If
            End Using
        End Using


        Return iRetValue
    End Function


    Public Shared Function Parameter(ByVal parameterName As String, ByVal parameterValue As Object) As Object
        Return DacHistory.Parameter(parameterName, parameterValue, False)
    End Function

    Public Shared Function Parameter(ByVal parameterName As String, ByVal parameterValue As Object, ByVal isOutput As Boolean) As Object
        Dim parameter__1 As DbParameter = CType(DacHistory.GetParamater(sProviderName), DbParameter)
        parameter__1.ParameterName = parameterName
        parameter__1.Value = If(parameterValue, DBNull.Value)
        If isOutput Then
            parameter__1.Direction = ParameterDirection.Output
        End If

        Return parameter__1
    End Function
End Class
