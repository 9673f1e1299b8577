' Builds one SQLite database file per run and points the program's DataPath setting at it, then
' drives the generated table adapters against it. The file is made lazily on first need, so every
' test touches TestDatabase (through Execute or Ensure) before it creates an adapter; this way the
' registry value already exists when the adapters' connection setting is first read. All tests
' share the one file, so each test picks out its own rows by a key it alone uses.
Imports System.IO
Imports Microsoft.Win32
Imports Mono.Data.Sqlite
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManagerTableAdapters

''' <summary>
''' One ClientDB09A.mdb per run, made from 015's schema under a DataPath written where ConnectionClass reads it
''' (the adapters' connection setting reads that path once, at its first use).
''' </summary>
Friend Module TestDatabase

    ''' <summary>
    ''' The Lazy constructor given only a factory uses thread-safe execution-and-publication mode,
    ''' so Create runs once even if tests start together.
    ''' </summary>
    Private ReadOnly s_dataPath As New Lazy(Of String)(AddressOf Create)

    Friend ReadOnly Property DataPath As String
        Get
            Return s_dataPath.Value
        End Get
    End Property

    Private Function Create() As String
        ' A fresh GUID folder keeps parallel or repeated runs from sharing a file.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cm012_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        SchemaDatabase.Make(Path.Combine(dir, "ClientDB09A.mdb"), "ClientDB09A")
        ' This is the key VB's SaveSetting and GetSetting use for application "CM+", section
        ' "Controls"; CreateSubKey opens it if it already exists.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\CM+\Controls")
            key.SetValue("DataPath", dir)
        End Using
        Return dir
    End Function

    Friend Sub Ensure()
        ' Reading DataPath is what forces Create; the check only gives the call something to do.
        If DataPath Is Nothing Then Throw New InvalidOperationException()
    End Sub

    Friend Sub Execute(ByVal sql As String)
        ' A separate direct connection to the file, so test rows go in without going through the
        ' adapters; it is opened and closed on each call.
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(DataPath, "ClientDB09A.mdb"))
            conn.Open()
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = sql
                ' The inserts at the start of the first test pass two semicolon-separated
                ' statements in one call and rely on both being run.
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module

Public Class TableAdapterTests

    ''' <summary>An adapter over an autonumber table, the way ClientStoreBLL.GetBy_ClientID uses it.</summary>
    <Fact>
    Public Sub ClientStoreAdapter_NarrowsByWhereClause_WritesBack_AndReadsAllAfterDispose()
        TestDatabase.Execute("INSERT INTO CLIENTSTORE (CLIENTID, Surname) VALUES ('CS-A', 'Smith'); INSERT INTO CLIENTSTORE (CLIENTID, Surname) VALUES ('CS-B', 'Brown')")
        Dim adapter As New ClientStoreTableAdapter

        ' Without this, GetData returns every row, including rows other tests inserted.
        adapter.SetWhereClause("ClientID = 'CS-B'")
        Dim one As ds_ClientManager.ClientStoreDataTable = adapter.GetData()
        Assert.Equal(1, one.Count)
        Assert.Equal("Brown", one(0).Surname)

        one(0).Surname = "Jones"
        ' Only the one edited row is written back, so Update reports 1.
        Assert.Equal(1, adapter.Update(one))
        ' The test expects Dispose to drop the where clause while leaving the adapter usable, so
        ' the next GetData reads the whole table.
        adapter.Dispose()

        Dim all As ds_ClientManager.ClientStoreDataTable = adapter.GetData()
        ' Only the "CS-" keys are compared because other tests share the table; OrderBy makes the
        ' check independent of row order.
        Assert.Equal({"CS-A", "CS-B"}, all.Where(Function(r) r.CLIENTID.StartsWith("CS-")).Select(Function(r) r.CLIENTID).OrderBy(Function(s) s))
        Assert.Equal("Jones", all.First(Function(r) r.CLIENTID = "CS-B").Surname)
    End Sub

    ''' <summary>An adapter whose columns the DataTable names otherwise ([1Contact] is item1Contact), as ContactBLL uses it.</summary>
    <Fact>
    Public Sub ContactAdapter_MapsTheNumberedColumns_BothWays()
        ' The column names start with a digit, so the SQL must bracket them.
        TestDatabase.Execute("INSERT INTO Contact (Clientno, [1Contact], [1Country]) VALUES (77, 'Ann Lee', 'UK')")
        Dim adapter As New ContactTableAdapter
        adapter.SetWhereClause("Clientno = 77")
        Dim tbl As ds_ClientManager.ContactDataTable = adapter.GetData()
        Assert.Equal("Ann Lee", tbl(0).Item1Contact)
        ' The generated property names differ by column (Item1Contact against _1Country), and both
        ' spellings are checked.
        Assert.Equal("UK", tbl(0)._1Country)

        tbl(0).item2Contact = "Bob Lee"
        Assert.Equal(1, adapter.Update(tbl))
        ' The where clause uses the database name [2Contact], not the DataTable's item2Contact,
        ' which shows the update went through the mapping.
        adapter.SetWhereClause("[2Contact] = 'Bob Lee'")
        Assert.Equal(77, adapter.GetData()(0).Clientno)
    End Sub

    ''' <summary>An adapter over a table keyed by a text Id, filled through Insert and Fill as Log_EventsBLL does.</summary>
    <Fact>
    Public Sub LogEventsAdapter_InsertFillNarrowUpdate()
        TestDatabase.Ensure()
        Dim adapter As New Log_EventsTableAdapter
        Dim id As String = Guid.NewGuid().ToString()
        adapter.Insert(id, "LE-1", New Date(2024, 1, 2, 10, 30, 0), "Filing", "AR01", "Office", "7", "Owner", "a long description", "comments", "Open", "0")
        ' Nothing stands for a null comments value.
        adapter.Insert(Guid.NewGuid().ToString(), "LE-2", New Date(2024, 1, 3), "Filing", "AP01", "Office", "7", "Owner", "other", Nothing, "Open", "0")

        Dim tbl As New ds_ClientManager.Log_EventsDataTable
        adapter.SetWhereClause("Client_Id = 'LE-1'")
        ' Fill into a caller's table honours the where clause just as GetData does.
        adapter.Fill(tbl)
        Assert.Equal(1, tbl.Count)
        ' The time of day must survive the round trip, not only the date.
        Assert.Equal(New Date(2024, 1, 2, 10, 30, 0), tbl(0).Event_Time)

        tbl(0).Event_Status = "Closed"
        Assert.Equal(1, adapter.Update(tbl))
        adapter.Dispose()

        adapter.SetWhereClause("Id = '" & id & "'")
        Assert.Equal("Closed", adapter.GetData()(0).Event_Status)
    End Sub

    ''' <summary>The adapter's own query, as elog_HeaderBLL.Update_SubmissionCompletionDate calls it.</summary>
    <Fact>
    Public Sub ElogHeaderAdapter_UpdateCompletionDate_WritesTheRow()
        TestDatabase.Ensure()
        Dim adapter As New elog_HeaderTableAdapter
        Dim id As String = Guid.NewGuid().ToString()
        ' The Id is a text GUID, so later lookups quote it inside the where clause.
        adapter.Insert(id, 12, "S-1", "01234567", New Date(2024, 5, 1), New Date(2024, 5, 1), Nothing, "desc", "AR01", "AR", "clsAR01", "", "T-1", "SUBMITTED", "u", "p", "a", "", "", "", "Co Ltd", New Date(2024, 5, 1), "", 60, False)

        ' Exactly one row has this Id, so the adapter's own query reports 1 row changed.
        Assert.Equal(1, adapter.UpdateCompletionDate(New Date(2024, 5, 2), "ACCEPT", True, id))

        adapter.SetWhereClause("Id = '" & id & "'")
        Dim row As ds_ClientManager.eLog_HeaderRow = adapter.GetData()(0)
        Assert.Equal("ACCEPT", row.CurrentStatus)
        Assert.True(row.Poll_Completed)
        Assert.Equal(New Date(2024, 5, 2), row.DateCompleted)
    End Sub

End Class
