' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbCommand. It translates
' the Jet SQL (JetSql) and runs it on the SQLite connection, binding the parameters by position.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private m_Connection As OleDbConnection
        Private m_Transaction As OleDbTransaction
        Private ReadOnly m_Parameters As New OleDbParameterCollection
        Private m_CommandText As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            m_Connection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            m_Transaction = transaction
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return m_CommandText
            End Get
            Set(ByVal value As String)
                m_CommandText = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return m_Connection
            End Get
            Set(ByVal value As OleDbConnection)
                m_Connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return m_Connection
            End Get
            Set(ByVal value As DbConnection)
                m_Connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return m_Transaction
            End Get
            Set(ByVal value As OleDbTransaction)
                m_Transaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return m_Transaction
            End Get
            Set(ByVal value As DbTransaction)
                m_Transaction = DirectCast(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        ''' <summary>
        ''' Cancel does nothing in this stub, whereas the real command asks the provider to stop a
        ''' running statement.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing here, whereas the real command prepares the statement on the
        ''' provider and throws InvalidOperationException when the connection is not set or not
        ''' open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using r As OleDbDataReader = Run(CommandBehavior.Default)
                Return r.RecordsAffected
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As OleDbDataReader = Run(CommandBehavior.Default)
                If r.FieldCount > 0 AndAlso r.Read() Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return Run(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return Run(behavior)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return Run(behavior)
        End Function

        ''' <summary>Runs the statement and reads its rows at once, as Jet hands them over; the SQLite
        ''' statement is finished before the reader comes back, so no lock outlives it.</summary>
        Private Function Run(ByVal behavior As CommandBehavior) As OleDbDataReader
            If m_Connection Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            Dim conn As OleDbConnection = m_Connection
            Dim closer As Action = Nothing
            ' Of the CommandBehavior flags only CloseConnection has an effect here, and
            ' SchemaOnly, KeyInfo, SingleRow and the rest are ignored; the real command passes
            ' them to the provider, so SchemaOnly returns no rows and KeyInfo adds key columns to
            ' GetSchemaTable.
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then closer = AddressOf conn.Close

            Dim sNew As String = Nothing, sOld As String = Nothing
            If JetSql.IsAlterPassword(m_CommandText, sNew, sOld) Then
                conn.ChangePassword(sNew, sOld)
                Return New OleDbDataReader(0, closer)
            End If

            ' Output and ReturnValue parameters are left out and never receive a value, unlike the
            ' real command, which writes such values back into the parameters once the reader
            ' closes.
            Dim values As New List(Of DbParameter)
            For Each p As DbParameter In m_Parameters.Items
                If p.Direction = ParameterDirection.Input OrElse p.Direction = ParameterDirection.InputOutput Then values.Add(p)
            Next
            Dim iPlaceholders As Integer
            Dim query As Func(Of String, List(Of Object)) = Function(q) Column(Statement(q, conn, values, values.Count))
            ' A name SQLite finds no column for is read again as Jet reads it (JetSql.UnresolvedNames).
            Dim unresolved As New List(Of String)
            Try
                Do
                    ' Only TableDirect changes the text, so CommandType.StoredProcedure runs the
                    ' text as plain SQL, whereas the real command calls it as a stored query.
                    Dim sSql As String = JetSql.Translate(If(CommandType = CommandType.TableDirect, "SELECT * FROM [" & m_CommandText & "]", m_CommandText),
                                                          AddressOf conn.Attach, query, iPlaceholders, unresolved)
                    If sSql Is Nothing Then Return New OleDbDataReader(0, closer)
                    If values.Count < iPlaceholders Then Throw New OleDbException("No value given for one or more required parameters.")
                    Try
                        Using cmd As SqliteCommand = Statement(sSql, conn, values, iPlaceholders)
                            Using r As SqliteDataReader = cmd.ExecuteReader()
                                Return OleDbDataReader.Buffer(r, closer, Function(c) JetSql.ExpressionType(sSql, c, query))
                            End Using
                        End Using
                    Catch ex As SqliteException When IsUnresolved(ex, unresolved)
                    End Try
                Loop
            Catch ex As SqliteException
                Throw New OleDbException(JetSql.JetMessage(ex.Message, m_CommandText), ex)
            End Try
        End Function

        ''' <summary>True, the name added, for SQLite's "no such column" on a name not yet read again.</summary>
        Private Shared Function IsUnresolved(ByVal ex As SqliteException, ByVal names As List(Of String)) As Boolean
            Dim m As Match = Regex.Match(ex.Message, "no such column: ([^\r\n]+)")
            If Not m.Success OrElse names.Contains(m.Groups(1).Value.Trim()) Then Return False
            names.Add(m.Groups(1).Value.Trim())
            Return True
        End Function

        ''' <summary>The translated statement with the first n parameter values as @p1 ... @pn.</summary>
        Private Function Statement(ByVal sql As String, ByVal conn As OleDbConnection, ByVal values As List(Of DbParameter), ByVal n As Integer) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, conn.Inner)
            If m_Transaction IsNot Nothing Then cmd.Transaction = m_Transaction.Inner
            For i As Integer = 0 To n - 1
                Dim sName As String = "@p" & (i + 1).ToString()
                If Regex.IsMatch(sql, sName & "\b") Then cmd.Parameters.Add(New SqliteParameter(sName, JetSql.ToSqlite(values(i))))
            Next
            Return cmd
        End Function

        ''' <summary>The first column of a statement's rows.</summary>
        Private Shared Function Column(ByVal cmd As SqliteCommand) As List(Of Object)
            Dim list As New List(Of Object)
            Using cmd
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        list.Add(r.GetValue(0))
                    End While
                End Using
            End Using
            Return list
        End Function
    End Class

End Namespace
