' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbConnection. The
' "Data Source" of a Jet connection string names an SQLite file (kept under the .mdb name the code
' uses); the database password lives in the file's table MSysDbPassword (column Pwd).
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private m_ConnectionString As String = ""
        Private m_State As ConnectionState = ConnectionState.Closed
        Private m_Inner As SqliteConnection
        Private m_DataSource As String = ""
        Private ReadOnly m_Attached As New Dictionary(Of String, String)(StringComparer.Ordinal)

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                If m_State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
                Return m_Inner
            End Get
        End Property

        Public Overrides Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = If(value, "")
                m_DataSource = JetSql.ConnectionValue(m_ConnectionString, "Data Source")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return m_DataSource
            End Get
        End Property

        ''' <summary>
        ''' Gives this fixed string even while the connection is closed, where the real property
        ''' throws InvalidOperationException.
        ''' </summary>
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return m_State
            End Get
        End Property

        ''' <summary>Mode=12 (or "Share Exclusive") opens the file for this connection alone, as Jet
        ''' wants for ALTER DATABASE PASSWORD.</summary>
        Friend ReadOnly Property IsExclusive As Boolean
            Get
                Dim sMode As String = JetSql.ConnectionValue(m_ConnectionString, "Mode").Trim()
                Return sMode = "12" OrElse sMode.IndexOf("Exclusive", StringComparison.OrdinalIgnoreCase) >= 0
            End Get
        End Property

        Public Overrides Sub Open()
            If m_State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim sPath As String = JetSql.ResolvePath(m_DataSource)
            If m_DataSource = "" OrElse Not File.Exists(sPath) Then Throw New OleDbException("Could not find file '" & m_DataSource & "'.")
            JetFunctions.Register()
            Dim inner As New SqliteConnection("Data Source=" & sPath & ";Version=3;Default Timeout=5")
            Try
                inner.Open()
                CheckPassword(inner, "main", JetSql.ConnectionValue(m_ConnectionString, "Jet OLEDB:Database Password"))
            Catch ex As SqliteException
                inner.Dispose()
                Throw New OleDbException("Unrecognized database format '" & m_DataSource & "'.", ex)
            Catch
                inner.Dispose()
                Throw
            End Try
            m_Inner = inner
            m_Attached.Clear()
            m_State = ConnectionState.Open
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        ''' <summary>A file with a password refuses any other one; a file without one takes any.</summary>
        Private Shared Sub CheckPassword(ByVal inner As SqliteConnection, ByVal schema As String, ByVal password As String)
            Dim stored As String = StoredPassword(inner, schema)
            If stored <> "" AndAlso stored <> password Then Throw New OleDbException("Not a valid password.")
        End Sub

        Private Shared Function StoredPassword(ByVal inner As SqliteConnection, ByVal schema As String) As String
            Using cmd As New SqliteCommand("SELECT count(*) FROM " & schema & ".sqlite_master WHERE type='table' AND name='MSysDbPassword'", inner)
                If Convert.ToInt64(cmd.ExecuteScalar()) = 0 Then Return ""
            End Using
            Using cmd As New SqliteCommand("SELECT Pwd FROM " & schema & ".MSysDbPassword", inner)
                Dim o As Object = cmd.ExecuteScalar()
                If o Is Nothing OrElse TypeOf o Is DBNull Then Return ""
                Return CStr(o)
            End Using
        End Function

        ''' <summary>ALTER DATABASE PASSWORD new old: only on an exclusive connection, and only with the
        ''' password the file has now (Nothing for none).</summary>
        Friend Sub ChangePassword(ByVal sNew As String, ByVal sOld As String)
            If Not IsExclusive Then Throw New OleDbException("Cannot change password on a shared open database.")
            If StoredPassword(Inner, "main") <> If(sOld, "") Then Throw New OleDbException("Not a valid password.")
            Using cmd As New SqliteCommand("CREATE TABLE IF NOT EXISTS MSysDbPassword (Pwd TEXT); DELETE FROM MSysDbPassword;", Inner)
                cmd.ExecuteNonQuery()
            End Using
            If Not String.IsNullOrEmpty(sNew) Then
                Using cmd As New SqliteCommand("INSERT INTO MSysDbPassword (Pwd) VALUES (@p)", Inner)
                    cmd.Parameters.Add(New SqliteParameter("@p", sNew))
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        ''' <summary>Attaches the file a [MS Access;DATABASE=...] prefix names, once per connection,
        ''' and gives the schema name that stands for it in the SQL.</summary>
        Friend Function Attach(ByVal path As String, ByVal password As String) As String
            Dim sPath As String = JetSql.ResolvePath(path)
            Dim sAlias As String = Nothing
            If m_Attached.TryGetValue(sPath, sAlias) Then Return sAlias
            If Not File.Exists(sPath) Then Throw New OleDbException("Could not find file '" & path & "'.")
            sAlias = "jetdb" & (m_Attached.Count + 1).ToString()
            Using cmd As New SqliteCommand("ATTACH DATABASE @f AS " & sAlias, Inner)
                cmd.Parameters.Add(New SqliteParameter("@f", sPath))
                cmd.ExecuteNonQuery()
            End Using
            Try
                CheckPassword(Inner, sAlias, password)
            Catch
                Using cmd As New SqliteCommand("DETACH DATABASE " & sAlias, Inner)
                    cmd.ExecuteNonQuery()
                End Using
                Throw
            End Try
            m_Attached(sPath) = sAlias
            Return sAlias
        End Function

        Public Overrides Sub Close()
            If m_State = ConnectionState.Closed Then Return
            m_Inner.Dispose()
            m_Inner = Nothing
            m_State = ConnectionState.Closed
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return DirectCast(BeginDbTransaction(IsolationLevel.ReadCommitted), OleDbTransaction)
        End Function

        ''' <summary>
        ''' The isolationLevel argument is ignored, so every level gets the same deferred SQLite
        ''' transaction, whereas the real connection hands the level to the provider.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' Deferred: Jet locks only what a transaction writes, so another connection may write in the meantime.
            Return New OleDbTransaction(Me, Inner.BeginTransaction(True))
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        ''' <summary>The "Tables" collection: TABLE_TYPE is TABLE, VIEW or SYSTEM TABLE; restriction 2 is
        ''' the name and 3 the type.</summary>
        Public Overrides Function GetSchema(ByVal collectionName As String, ByVal restrictionValues() As String) As DataTable
            ' Only the Tables collection exists here; the real connection also serves
            ' MetaDataCollections, DataTypes, Restrictions, Columns, Indexes, Views and the other
            ' OLE DB schema collections.
            If Not String.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException("The schema collection '" & collectionName & "' is not supported.")
            Dim dt As New DataTable("Tables")
            For Each c As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE", "DESCRIPTION"}
                dt.Columns.Add(c, GetType(String))
            Next
            Using cmd As New SqliteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') ORDER BY name", Inner)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim sName As String = r.GetString(0)
                        Dim sType As String = If(r.GetString(1) = "view", "VIEW", If(sName.StartsWith("MSys", StringComparison.OrdinalIgnoreCase) OrElse sName.StartsWith("sqlite_"), "SYSTEM TABLE", "TABLE"))
                        If restrictionValues IsNot Nothing Then
                            If restrictionValues.Length > 2 AndAlso restrictionValues(2) IsNot Nothing AndAlso Not String.Equals(restrictionValues(2), sName, StringComparison.OrdinalIgnoreCase) Then Continue While
                            If restrictionValues.Length > 3 AndAlso restrictionValues(3) IsNot Nothing AndAlso restrictionValues(3) <> sType Then Continue While
                        End If
                        dt.Rows.Add(DBNull.Value, DBNull.Value, sName, sType, DBNull.Value)
                    End While
                End Using
            End Using
            Return dt
        End Function

        Public Overrides Function GetSchema(ByVal collectionName As String) As DataTable
            Return GetSchema(collectionName, Nothing)
        End Function
    End Class

End Namespace
