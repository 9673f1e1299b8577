' Gives the program a shared data-access layer. Each query method builds its own connection
' through ConnectionClass.GetConnection, passing the provider name and m_Password, runs one
' command, and returns a table, reader, scalar or row count. The shared constructor picks the
' provider once: SqlClient when a value is set in the current user's registry settings, otherwise
' OleDb. SetPasswords supplies the password that every connection uses. BeginTrans,
' ExecNonQueryParamWithTrans, and CommitTrans or RollbackTrans share one connection and one
' transaction held in shared fields, so at most one transaction is open at a time.
Imports System.Data.Common
Imports System.Security.Permissions
Imports System.Data.OleDb

Public Class Dac
    ''' <summary>
    ''' Set by the shared constructor to one of two invariant provider names. It is public, so a
    ''' caller can change it, and every later call that takes no provider argument follows the new
    ''' value.
    ''' </summary>
    Public Shared sProviderName As String
    ''' <summary>
    ''' m_TransConn and m_Trans live from BeginTrans until CommitTrans or RollbackTrans, which set
    ''' both back to Nothing. BeginTrans checks whether m_Trans is Nothing to tell whether a
    ''' transaction is open.
    ''' </summary>
    Private Shared m_TransConn As DbConnection
    Private Shared m_Trans As DbTransaction
    ''' <summary>
    ''' A long-lived connection that RefereshConnection and ExecuteDataTable open and leave open,
    ''' and that ClosePermconnection closes.
    ''' </summary>
    Private Shared m_Permconn As DbConnection
    ''' <summary>
    ''' m_Password goes into every connection. m_PasswordNew is read only when LoadDataTableReadonly
    ''' copies it into m_Password after the database rejects the password.
    ''' </summary>
    Private Shared m_PasswordNew As String
    Private Shared m_Password As String

    ''' <summary>
    ''' A shared constructor runs once, before the first use of any member, so the registry is read
    ''' only once. An exception thrown here surfaces as a TypeInitializationException, and after
    ''' that the class cannot be used.
    ''' </summary>
    Shared Sub New()
        sProviderName = SetSQL()
    End Sub
    ''' <summary>
    ''' sOld becomes the password in use. sNew is kept only as the fallback that
    ''' LoadDataTableReadonly uses.
    ''' </summary>
    Public Shared Sub SetPasswords(ByVal sNew As String, ByVal sOld As String)
        m_PasswordNew = sNew
        m_Password = sOld
    End Sub

    ''' <summary>
    ''' Uses an exact, case-sensitive match against m_Password. The Boolean result is converted to
    ''' text on return, so callers receive "True" or "False".
    ''' </summary>
    Public Shared Function ValididatePassword(ByVal sPassword) As String
        Dim bPasswordOK As Boolean
        If sPassword = m_Password Then
            bPasswordOK = True
        End If


        Return bPasswordOK
    End Function

    ''' <summary>
    ''' Returns the two invariant names that the rest of the class passes to ConnectionClass to get
    ''' connections, commands and parameters.
    ''' </summary>
    Public Shared Function SetSQL() As String
        If CheckSQL() = True Then
            Return "System.Data.SqlClient"
        Else
            Return "System.Data.OleDb"
        End If
    End Function

    ''' <summary>
    ''' Returns False on any exception rather than throwing.
    ''' </summary>
    Public Shared Function RefereshConnection() As Boolean
        Dim bConnectionOK As Boolean = False
        Try
            ClosePermconnection()
            ' State 0 is ConnectionState.Closed. The close just above has normally made this true,
            ' so a new connection object replaces the old one on each call.
            If m_Permconn Is Nothing OrElse m_Permconn.State = 0 Then
                m_Permconn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
                m_Permconn.Open()
            End If
            bConnectionOK = True
        Catch ex As Exception
            bConnectionOK = False
        End Try

        Return bConnectionOK
    End Function

    ''' <summary>
    ''' Does nothing when no permanent connection exists or it is already closed. The object itself
    ''' is kept.
    ''' </summary>
    Public Shared Sub ClosePermconnection()
        If Not m_Permconn Is Nothing Then
            If Not m_Permconn.State = 0 Then
                m_Permconn.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the SQL value under the current user's program settings key is
    ''' present and non-empty. A missing key or an empty value gives False, which selects OleDb.
    ''' </summary>
    Private Shared Function CheckSQL() As Boolean
        Dim Setting As String = ""
        Dim SQLKey As Microsoft.Win32.RegistryKey
        Dim Perms As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        Perms.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        ' Demand throws a SecurityException if the calling code lacks this permission. Because
        ' this runs inside the shared constructor, such a failure stops the class from loading.
        Perms.Demand()
        'Are we running SQLServer or Access. Read Our Registry
        SQLKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)
        If SQLKey Is Nothing Then Return False
        ' The default of "" makes a missing value look the same as an empty one. Only emptiness is
        ' tested, never the value's content.
        Setting = CType(SQLKey.GetValue("SQL", ""), String)
        If Not Setting = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Both ExecDataTable overloads go through the single-attempt string overload of
    ''' LoadDataTableReadonly. The second overload lets a caller query through another provider
    ''' name.
    ''' </summary>
    Public Shared Function ExecDataTable(ByVal SqlCommandIn As String) As DataTable
        Return LoadDataTableReadonly(SqlCommandIn, sProviderName)
    End Function
    Public Shared Function ExecDataTable(ByVal SqlCommandIn As String, ByVal sprovname As String) As DataTable
        Return LoadDataTableReadonly(SqlCommandIn, sprovname)
    End Function
    ''' <summary>
    ''' Passing a Boolean selects the retrying overload of LoadDataTableReadonly, so the password
    ''' fallback and the optional password change apply here.
    ''' </summary>
    Public Shared Function ExecDataReader(ByVal SqlCommandIn As String, Optional ByVal bAlterDB As Boolean = False) As DataTable
        Return LoadDataTableReadonly(SqlCommandIn, bAlterDB)
    End Function

    ''' <summary>
    ''' Each helper creates a new object from the factory for the given provider. The result is
    ''' typed Object, so callers convert it by assigning it to a DbCommand, DbParameter or
    ''' DbDataAdapter.
    ''' </summary>
    Public Shared Function GetCommand(ByVal sProviderName As String)
        Return ConnectionClass.GetDbFactory(sProviderName).CreateCommand
    End Function
    Public Shared Function GetParamater(ByVal sproviderName As String)
        Return ConnectionClass.GetDbFactory(sproviderName).CreateParameter
    End Function
    Public Shared Function GetAdapter(ByVal sprovidername As String)
        Return ConnectionClass.GetDbFactory(sprovidername).CreateDataAdapter
    End Function

    ''' <summary>
    ''' Makes one attempt. It opens a connection, reads every row into a new DataTable and closes
    ''' the connection. Any exception reaches the caller unchanged. The returned table has no tie to
    ''' the connection.
    ''' </summary>
    Public Shared Function LoadDataTableReadonly(ByVal CommandTextIn As String, ByVal sProviderName As String) As DataTable
        Dim dt As New DataTable
        Dim conn As DbConnection = Nothing
        Try
            conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            Using conn
                conn.Open()
                Dim cmd As DbCommand = GetCommand(sProviderName)
                cmd.Connection = conn
                cmd.CommandText = CommandTextIn
                ' DataTable.Load reads the reader to its end. The Using block disposes the reader
                ' before the connection closes.
                Using dbreader As DbDataReader = cmd.ExecuteReader
                    dt.Load(dbreader)
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return dt
    End Function
    Protected Sub ExecuteScript()
    End Sub
    ''' <summary>
    ''' Forces database to be closed so that file system copy can happen.
    ''' </summary>
    ''' <param name="CommandTextIn"></param>
    ''' <returns></returns>
    ''' <remarks>NOTE: this assumes the password was initially set during install with a one time process</remarks>
    Public Shared Function LoadDataTableReadonly(ByVal CommandTextIn As String, Optional bAlterDB As Boolean = False) As DataTable
        ' Makes up to ten attempts. Success returns the table at once. Only two error messages
        ' lead to a retry; any other error is rethrown straight away. Each retry starts with a
        ' fresh connection and an empty table. If ten handled failures occur, the loop ends
        ' without reaching a Return, so the function returns Nothing.
        Dim dt As New DataTable
        Dim conn As DbConnection = Nothing
        Dim iRetryCount As Integer = 0
        ' Created before the loop. The catch block disposes it and assigns a replacement, so each
        ' retry opens a new object.
        conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
        Dim bExit As Boolean
        Do Until iRetryCount >= 10 Or bExit
            Try
                Using conn
                    conn.Open()
                    Dim cmd As DbCommand = GetCommand(sProviderName)
                    cmd.Connection = conn
                    cmd.CommandText = CommandTextIn
                    Using dbreader As DbDataReader = cmd.ExecuteReader
                        dt.Load(dbreader)
                    End Using
                    conn.Close()

                    ' Runs only when the caller asks for it and m_Password is not already the
                    ' fixed literal. Once m_Password equals the literal, this step is skipped.
                    If bAlterDB = True And m_Password <> "DB_PASSWORD_PLACEHOLDER" Then
                        conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, bAlterDB)

                        conn.Open()
                        ' In Jet SQL, ALTER DATABASE PASSWORD takes the new password first and the
                        ' old one second. This statement therefore changes the database password
                        ' from m_Password to the fixed literal.
                        Dim sSQL As String = "ALTER DATABASE PASSWORD [DB_PASSWORD_PLACEHOLDER] [" & m_Password & "]"
                        Dim cmdpassword As DbCommand = GetCommand(sProviderName)
                        cmdpassword.Connection = conn
                        cmdpassword.CommandText = sSQL

                        cmdpassword.ExecuteNonQuery()

                        conn.Close()
                        'exit from process do not access database again.
                        bExit = True
                    End If

                    'intended to be one time after updating system
                    bExit = True

                End Using

                Return dt

            Catch ex As Exception
                ' Each handled failure counts toward the limit of ten. The table is recreated so
                ' that rows from a partly finished read do not carry into the next attempt.
                iRetryCount += 1
                If Not conn Is Nothing Then conn.Dispose()
                dt = New DataTable

                ' Inside a Catch block, Err reflects the caught exception, so this compares its
                ' message. Example: after SetPasswords("b", "a"), the first attempt opens with "a"
                ' and fails. m_Password becomes "b" for this class and every later call, and the
                ' second attempt uses "b".
                If Err.Description = "Not a valid password." Then
                    m_Password = m_PasswordNew
                    conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
                ElseIf Err.Description.Contains("opened exclusively") Then
                    bAlterDB = False
                    conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
                Else
                    Throw ex
                End If

            End Try
        Loop
    End Function

    ''' <summary>
    ''' Runs through the two-argument overload with the current provider.
    ''' </summary>
    Public Shared Function ExecNonQuery(ByVal CommandTextIn As String
                                  ) As Integer
        Return ExecNonQuery(CommandTextIn, sProviderName)
    End Function
    ''' <summary>
    ''' This always uses SqlBulkCopy, whatever sProviderName holds. It maps only the columns whose
    ''' names also appear in dNewTable, and it returns 0 when the copy works.
    ''' </summary>
    Public Shared Function ExecBulkcopy(ByVal dDataTable As DataTable, ByVal dNewTable As DataTable, ByVal stablename As String) As Integer
        ' Any column of dDataTable with no same-named column in dNewTable is removed from the
        ' caller's table itself. Example: source columns A, B and C with new columns A and C map
        ' A→A and C→C, and B is removed. A removal that fails is ignored; that column stays in the
        ' table but, having no mapping, is not copied.
        Dim iResult As Integer = 0
        Dim dc As DataColumn

        Dim columnstoremove As New List(Of DataColumn)
        Dim cmd As DbCommand
        cmd = GetCommand(sProviderName)

        ' SqlBulkCopy opens and closes its own connection from this string. KeepIdentity writes
        ' the source identity values instead of letting the server assign new ones.
        Using bulkCopy As New SqlClient.SqlBulkCopy(ConnectionClass.GetConnectionString(sProviderName, m_Password, False, False), SqlClient.SqlBulkCopyOptions.KeepIdentity)
            bulkCopy.ColumnMappings.Clear()

            bulkCopy.DestinationTableName = stablename
            For Each dc In dDataTable.Columns
                If dNewTable.Columns.Contains(dc.ColumnName) Then
                    'these columns appear to need to be mapped.
                    Dim columnmap As New SqlClient.SqlBulkCopyColumnMapping(dc.ColumnName, dNewTable.Columns(dc.ColumnName).ColumnName)
                    bulkCopy.ColumnMappings.Add(columnmap)
                Else
                    columnstoremove.Add(dc)
                End If
            Next
            ' Columns are removed in a second loop because removing them while enumerating
            ' dDataTable.Columns would break that enumeration.
            For Each dc In columnstoremove
                Try
                    dDataTable.Columns.Remove(dc)
                Catch

                End Try

            Next
            Try
                bulkCopy.WriteToServer(dDataTable)
            Catch ex As Exception
                ' Write errors go to the console and are then rethrown.
                Console.WriteLine(ex.Message)
                Throw
            End Try

        End Using

        Return iResult

    End Function

    ''' <summary>
    ''' Returns the number of rows affected as reported by the provider. SqlClient reports -1 for
    ''' statements, such as DDL, that affect no rows.
    ''' </summary>
    Public Shared Function ExecNonQuery(ByVal CommandTextIn As String, ByVal SprovName As String
                                    ) As Integer
        Dim iResult As Integer = 0
        Dim Params As DbParameter() = Nothing
        Dim oConn As DbConnection = Nothing
        oConn = ConnectionClass.GetConnection(SprovName, m_Password, False, False)
        Using oConn
            oConn.Open()
            Dim cmd As DbCommand = GetCommand(SprovName)
            Using cmd
                cmd.Connection = oConn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = CommandTextIn

                If Not Params Is Nothing Then
                    For Each c As DbParameter In Params
                        cmd.Parameters.Add(c)
                    Next
                End If
                iResult = cmd.ExecuteNonQuery
            End Using
        End Using

        Return iResult
    End Function

    ''' <summary>
    ''' Text that cannot be parsed throws a FormatException. A value outside the Int32 range throws
    ''' an OverflowException.
    ''' </summary>
    Public Shared Function ExecScalar(ByVal CommandTextIn As String) As Integer
        Dim icount As Integer
        Try
            Dim oConn As DbConnection = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            Using oConn
                oConn.Open()
                Dim cmd As DbCommand = GetCommand(sProviderName)
                Using cmd
                    cmd.Connection = oConn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    ' An empty result (Nothing) and DBNull leave 0. Fractions round to even, for
                    ' example 2.5 becomes 2 and 3.5 becomes 4.
                    Dim oResult As Object = cmd.ExecuteScalar
                    If Not IsDBNull(oResult) Then icount = Convert.ToInt32(oResult)
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try


        Return icount
    End Function

    Public Shared Function ExecScalarvalue(ByVal CommandTextIn As String) As Double

        Dim oResult As Object
        Dim IResult As Double
        Try
            Dim oConn As DbConnection = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            Using oConn
                oConn.Open()
                Dim cmd As DbCommand = GetCommand(sProviderName)
                Using cmd
                    cmd.Connection = oConn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    oResult = cmd.ExecuteScalar
                    If Not IsDBNull(oResult) Then
                        IResult = Convert.ToDouble(oResult)
                    End If
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try

        Return IResult
    End Function


    ''' <summary>
    ''' NULL gives "". No rows gives Nothing, because CType(Nothing, String) is Nothing. A number is
    ''' converted to its text form, for example 5 becomes "5".
    ''' </summary>
    Public Shared Function ExecScalarString(ByVal CommandTextIn As String) As String

        Dim oResult As Object
        Try
            Dim oConn As DbConnection = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            Using oConn
                oConn.Open()
                Dim cmd As DbCommand = GetCommand(sProviderName)
                Using cmd
                    cmd.Connection = oConn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    oResult = cmd.ExecuteScalar


                    If IsDBNull(oResult) Then
                        Return ""
                    Else

                        Return CType(oResult, String)
                    End If
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' The parameter objects are added to this command's collection as they are. SqlClient refuses
    ''' a parameter that already belongs to another command's collection, so each call needs fresh
    ''' parameters.
    ''' </summary>
    Public Shared Function ExecScalar(ByVal CommandTextIn As String, ByVal arrparam() As DbParameter) As Integer
        Dim icount As Integer = 0
        Dim oConn As DbConnection
        Try
            oConn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            Using oConn
                oConn.Open()
                Dim cmd As DbCommand = GetCommand(sProviderName)
                Using cmd
                    cmd.Connection = oConn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    If Not arrparam Is Nothing Then
                        For Each p As DbParameter In arrparam
                            cmd.Parameters.Add(p)
                        Next
                    End If

                    ' A DBNull result and an empty result give 0.
                    Dim oResult As Object = cmd.ExecuteScalar
                    ' This is an implicit conversion, so Nothing gives 0 and fractions round to
                    ' even, as CInt does.
                    If Not IsDBNull(oResult) Then icount = oResult
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return icount
    End Function

    Public Shared Function ExecNonQueryParam(ByVal CommandTextIn As String _
                                , ByVal arrparam() As DbParameter) As Integer
        Dim iResult As Long = 0
        Dim oConn As DbConnection = Nothing
        Try
            oConn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            Using oConn
                oConn.Open()
                Using cmd As DbCommand = GetCommand(sProviderName)
                    With cmd
                        .Connection = oConn
                        .CommandType = CommandType.Text
                        .CommandText = CommandTextIn
                        If Not arrparam Is Nothing Then
                            For Each p As DbParameter In arrparam
                                .Parameters.Add(p)
                            Next
                        End If
                        .ExecuteNonQuery()
                        ' @@IDENTITY is scoped to the session, so this query must run on the
                        ' connection that ran the insert.
                        .CommandText = "Select @@Identity"
                        iResult = cmd.ExecuteScalar
                    End With
                End Using

            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
        Return CType(iResult, Integer)
    End Function
    ''' <summary>
    ''' Returns the affected row count. On error, the message is shown in a message box and not
    ''' rethrown, so the method returns 0.
    ''' </summary>
    Public Shared Function ExecNonQueryParamnoscalar(ByVal CommandTextIn As String _
                               , ByVal arrparam() As DbParameter) As Integer
        Dim oConn As DbConnection = Nothing
        Dim lCount As Long = 0
        Try
            oConn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            Using oConn
                oConn.Open()
                Dim cmd As DbCommand = GetCommand(sProviderName)

                Using cmd

                    cmd.Connection = oConn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandTextIn
                    If Not arrparam Is Nothing Then
                        For Each p As DbParameter In arrparam
                            cmd.Parameters.Add(p)
                        Next
                    End If
                    lCount = cmd.ExecuteNonQuery

                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        Return CType(lCount, Integer)

    End Function

    ''' <summary>
    ''' The connection stays open because the reader needs it, and closing the reader closes it. On
    ''' error, the message is shown and Nothing is returned.
    ''' </summary>
    Public Shared Function ExecReader(ByVal txt As String) As DbDataReader
        Dim objConn As DbConnection = Nothing
        Dim objRs As DbDataReader
        Try
            objConn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            objConn.Open()
            Dim cmd As DbCommand = GetCommand(sProviderName)
            cmd.CommandText = txt
            cmd.Connection = objConn
            ' CloseConnection ties the connection's life to the reader. The connection is not in a
            ' Using block, because disposing it here would close the reader before it is returned.
            objRs = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            If Not objConn Is Nothing Then objConn.Close()
            MsgBox(ex.ToString)
        End Try
        Return objRs

    End Function

#Region "EXEC DataTable using parameters"

    ''' <summary>
    ''' Passing Nothing leaves arrParam as Nothing, which is why the overload below checks for
    ''' Nothing before adding parameters.
    ''' </summary>
    Public Shared Function ExecuteDataTable(ByVal storedProcedureName As String) As DataTable
        Return ExecuteDataTable(storedProcedureName, Nothing)
    End Function
    ''' <summary>
    ''' Runs the text as a plain text command. It also opens m_Permconn if that connection is closed
    ''' and leaves it open. The query itself reads through a second, separate connection that is
    ''' disposed once the table is loaded.
    ''' </summary>
    Public Shared Function ExecuteDataTable(ByVal storedProcedureName As String, ByVal ParamArray arrParam() As DbParameter) As DataTable
        Dim tbl As New DataTable
        Dim conn As DbConnection = Nothing
        'create a connection so it stays open for the life of the datatable
        If m_Permconn Is Nothing OrElse m_Permconn.State = 0 Then
            m_Permconn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
            m_Permconn.Open()
        End If
        conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
        Using conn
            conn.Open()
            Dim cmd As DbCommand = GetCommand(sProviderName)

            Using cmd
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = storedProcedureName

                If Not arrParam Is Nothing Then
                    With cmd.Parameters
                        For Each p As DbParameter In arrParam
                            .Add(p)
                        Next
                    End With
                End If


                Using reader As DbDataReader = cmd.ExecuteReader
                    tbl.Load(reader)
                End Using
            End Using
        End Using

        Return tbl
    End Function

    ''' <summary>
    ''' This method works only with the OleDb provider. Each parameter is cast to OleDbParameter,
    ''' and the OleDbDataAdapter constructor needs an OleDbCommand, so under SqlClient either step
    ''' throws an InvalidCastException.
    ''' </summary>
    Public Shared Function sp_ExecuteDataTable(ByVal storedProcedureName As String, ByVal ParamArray arrParam() As DbParameter) As DataTable
        Dim tbl As New DataTable
        Dim conn As DbConnection = Nothing


        conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
        Using conn
            conn.Open()
            Dim cmd As DbCommand = GetCommand(sProviderName)

            Using cmd
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = storedProcedureName

                If Not arrParam Is Nothing Then
                    For Each p As OleDbParameter In arrParam
                        cmd.Parameters.Add(p)
                    Next
                End If
                Using adapter As New OleDbDataAdapter(cmd)
                    adapter.Fill(tbl)
                End Using

            End Using
        End Using

        Return tbl
    End Function

#End Region
#Region "ExecuteNonQuery using parameters"
    ''' <summary>
    ''' Provide human readable code for non-select sql and stored procs with named paremeters
    ''' </summary>
    ''' <param name="storedProcedureName">This is The name of the stored procedure in the database</param>
    ''' <returns>The number of rows affected by this call(NOTE not sure about other providers)</returns>
    ''' <remarks>This function can be called with zero or more parameter arguments
    '''By adding a parameter to this procedure by using "ByVal ParamArray arrParam() As OleDbParameter"
    '''it can be used to accept many zero or more OleDbParamters as an array, however, named parameters
    '''are required because not all non-select statments can have parameters. This approach made possible
    '''because theparameter name is passed in</remarks>
    Public Shared Function ExecuteSp_NonQuery(ByVal storedProcedureName As String, ByVal ParamArray arrParam() As OleDbParameter) As Integer
        ' The parameters must be OleDbParameter, so this method needs the OleDb provider. It
        ' returns the value of the first output parameter whose OleDbType is Integer, or 0 if
        ' there is none.
        Dim iResult As Integer = 0
        Dim Identityparam As OleDbParameter = Nothing
        Dim conn As DbConnection = Nothing


        conn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
        Using conn
            conn.Open()
            Dim cmd As DbCommand = GetCommand(sProviderName)

            Using cmd
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = storedProcedureName

                If Not arrParam Is Nothing Then
                    For Each p As OleDbParameter In arrParam
                        cmd.Parameters.Add(p)
                        ' Only the first matching parameter is kept. Example: with @name as an
                        ' input and @id as an Integer output, the method returns @id.
                        If Identityparam Is Nothing AndAlso p.Direction = ParameterDirection.Output AndAlso p.OleDbType = OleDbType.Integer Then
                            Identityparam = p
                        End If
                    Next
                End If

                cmd.ExecuteNonQuery()

                If Not Identityparam Is Nothing Then
                    'return the value of the first intetger output parametervalue may not work for persistantId
                    iResult = CType(Identityparam.Value, Integer)
                End If
            End Using
        End Using

        Return iResult
    End Function
#End Region
    ''' <summary>
    ''' Parameter and its overload return a parameter from the current provider's factory as Object.
    ''' </summary>
    Public Shared Function Parameter(ByVal parameterName As String, ByVal parameterValue As Object) As Object
        Return Parameter(parameterName, parameterValue, False)
    End Function

    Public Shared Function Parameter(ByVal parameterName As String, ByVal parameterValue As Object, ByVal isOutput As Boolean) As Object
        Dim prm As DbParameter = GetParamater(sProviderName)
        prm.ParameterName = parameterName
        ' A value of Nothing is stored as DBNull, so the provider sends NULL. With OleDb, the type
        ' is inferred from the value: Parameter("@id", 0, True) becomes an Integer output that
        ' ExecuteSp_NonQuery will read, whereas Parameter("@id", Nothing, True) does not.
        prm.Value = If(parameterValue, DBNull.Value)
        If isOutput = True Then
            prm.Direction = ParameterDirection.Output
        End If
        Return prm
    End Function

    ''' <summary>
    ''' Loads the whole result through ExecuteDataTable and keeps only row 0. An empty result
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function ExecuteFirstDataRow(ByVal sSql As String, ByVal ParamArray arrParams() As DbParameter) As DataRow
        Dim dataRow As DataRow = Nothing
        Dim tbl As DataTable
        If arrParams Is Nothing Then
            tbl = ExecuteDataTable(sSql)
        Else
            tbl = ExecuteDataTable(sSql, arrParams)
        End If

        If tbl.Rows.Count > 0 Then
            dataRow = tbl.Rows(0)
        End If
        tbl = Nothing
        Return dataRow
    End Function

    Sub New()

    End Sub
    ''' <summary>
    ''' Returns False, and changes nothing, when a transaction is already open. An existing
    ''' m_TransConn is reused, and it is opened only if needed. Errors are rethrown, and a
    ''' connection that failed to open stays in m_TransConn.
    ''' </summary>
    Public Shared Function BeginTrans() As Boolean

        Dim bResult As Boolean = False
        Try
            If Not m_Trans Is Nothing Then
                bResult = False

            Else
                If m_TransConn Is Nothing Then
                    m_TransConn = ConnectionClass.GetConnection(sProviderName, m_Password, False, False)
                End If

                If m_TransConn.State = ConnectionState.Open Then
                    m_Trans = Nothing
                    m_Trans = m_TransConn.BeginTransaction
                Else
                    m_TransConn.Open()
                    If m_TransConn.State = ConnectionState.Open Then
                        m_Trans = Nothing
                        m_Trans = m_TransConn.BeginTransaction
                    End If
                End If
                bResult = True
            End If
        Catch ex As Exception
            Throw
        End Try
        Return bResult

    End Function
    ''' <summary>
    ''' Returns False when no transaction is open. After committing, it closes and discards the
    ''' connection, so the next BeginTrans creates a new one. If Commit throws, both fields stay as
    ''' they were.
    ''' </summary>
    Public Shared Function CommitTrans() As Boolean
        Dim bResult As Boolean = False
        Try
            If Not m_Trans Is Nothing Then
                m_Trans.Commit()
                m_Trans = Nothing
                m_TransConn.Close()
                m_TransConn = Nothing
                bResult = True
            End If
        Catch ex As Exception
            Throw
        End Try

        Return bResult
    End Function
    ''' <summary>
    ''' Follows the same rules as CommitTrans, but rolls the transaction back.
    ''' </summary>
    Public Shared Function RollbackTrans() As Boolean
        Dim bResult As Boolean = False
        Try
            If Not m_Trans Is Nothing Then
                m_Trans.Rollback()
                m_Trans = Nothing
                m_TransConn.Close()
                m_TransConn = Nothing
                bResult = True
            End If
        Catch ex As Exception
            Throw
        End Try
        Return bResult
    End Function
    Public Shared Function ExecNonQueryParamWithTrans(ByVal CommandTextIn As String _
                                     , Optional ByVal arrparam() As DbParameter = Nothing) As Integer
        Dim iResult As Long = 0
        Dim bReturn As Boolean = True
        Try

            If m_TransConn Is Nothing Then
                bReturn = BeginTrans()
            End If
            If bReturn = True Then
                Using cmd As DbCommand = GetCommand(sProviderName)
                    With cmd
                        ' The command needs both the connection and the transaction. SqlClient
                        ' refuses to run a command whose connection has a pending local
                        ' transaction unless the command's Transaction property is set to it.
                        .Connection = m_TransConn
                        .Transaction = m_Trans
                        .CommandType = CommandType.Text
                        .CommandText = CommandTextIn
                        If Not arrparam Is Nothing Then
                            For Each p As DbParameter In arrparam
                                .Parameters.Add(p)
                            Next

                        End If
                        .ExecuteNonQuery()
                        .CommandText = "Select @@Identity"
                        iResult = cmd.ExecuteScalar
                    End With
                End Using
            End If



        Catch ex As Exception
            Throw


        End Try
        Return iResult
    End Function
End Class
