Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' Test helper: makes a database file of the suite from its shipped schema (015_DACDAL/schema/&lt;name&gt;.sql), as
''' the start script does with sqlite3.
''' </summary>
Public NotInheritable Class SchemaDatabase

    Private Sub New()
    End Sub

    ''' <summary>The repository's root, found upwards from the test's folder.</summary>
    Public Shared Function RepositoryRoot() As String
        Dim root As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(root.FullName, "015_DACDAL"))
            root = root.Parent
        Loop
        Return root.FullName
    End Function

    ''' <summary>
    ''' Writes the database file from the schema of that name (ClientDB09A, CHHistory, LOGS), in the part's schema folder
    ''' given (015_DACDAL's where none is).
    ''' </summary>
    Public Shared Sub Make(ByVal file As String, ByVal schema As String, Optional ByVal part As String = "015_DACDAL")
        Using conn As New SqliteConnection("Data Source=" & file)
            conn.Open()
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = IO.File.ReadAllText(Path.Combine(RepositoryRoot(), part, "schema", schema & ".sql"))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
