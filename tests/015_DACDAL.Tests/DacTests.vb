' Runs Jet-dialect SQL through Dac and DacHistory against SQLite files, and checks that the
' results match what Jet gives. DataFolder is an xUnit collection fixture: it is built once for
' every test in the "Data folder" collection and disposed after the last one. Its constructor
' installs the OleDb factory, writes the registry paths and creates the database files. Dispose
' puts back the settings it found and deletes the folder. xUnit builds DacTests anew for each
' test, and each construction resets Dac's passwords, because one test changes them.
Imports System.Data.Common
Imports System.IO
Imports DAC_DAL
Imports Mono.Data.Sqlite

''' <summary>
''' A data folder for the whole run: DataPath in the registry (CM+\Controls, where ConnectionClass
''' reads it) points at it, and it holds ClientDB09A.mdb and a second file, made as SQLite files
''' with their passwords, as the program's installer step makes them. As a program does at its
''' start, the Access stand-in linked into DACDAL becomes the "System.Data.OleDb" provider.
''' </summary>
Public Class DataFolder
    Implements IDisposable

    ''' <summary>
    ''' Used both as the main file's password and as what each test hands Dac.SetPasswords.
    ''' </summary>
    Public Const Password As String = "DB_PASSWORD_PLACEHOLDER"
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "dacdal-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Field initializers run before the constructor body, so these capture the settings as they
    ''' were before SaveSetting overwrites them; Nothing means the setting did not exist.
    ''' </summary>
    Private ReadOnly m_OldPath As String = GetSetting("CM+", "Controls", "DataPath", Nothing)
    Private ReadOnly m_OldHistoryPath As String = GetSetting("CH FILER", "Paths", "DBPath", Nothing)

    Public Sub New()
        ' throwOnError True makes the fixture fail at once if the type cannot be found; Install is
        ' static, so the target is Nothing and its single argument is Nothing.
        Type.GetType("System.Data.OleDb.OleDbFactory, DACDAL", True).GetMethod("Install").Invoke(Nothing, {Nothing})
        Directory.CreateDirectory(Folder)
        ' Set before any test runs, because Dac finds ClientDB09A.mdb through this setting.
        SaveSetting("CM+", "Controls", "DataPath", Folder)
        MakeFile("ClientDB09A.mdb", Password, "CREATE TABLE Probe (Id LONG);")
        MakeFile("Other.mdb", "other", "CREATE TABLE Codes (Code TEXT(10) COLLATE NOCASE); INSERT INTO Codes VALUES ('X1');")
        ' The history database, where CH FILER\Paths\DBPath points, with the password DacHistory's connection carries.
        MakeFile("CHHistory.mdb", "<HISTORY_DB_PASSWORD>", "CREATE TABLE History (REFNO INTEGER PRIMARY KEY AUTOINCREMENT, RegistrationNo TEXT(8));")
        SaveSetting("CH FILER", "Paths", "DBPath", Folder)
    End Sub

    ''' <summary>
    ''' Each file keeps its password as the single row of MSysDbPassword; DELETE before INSERT lets
    ''' a later call on an existing file replace the password instead of adding a second row, and
    ''' the sql argument may be empty.
    ''' </summary>
    Public Sub MakeFile(ByVal name As String, ByVal pwd As String, ByVal sql As String)
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Folder, name))
            c.Open()
            Using cmd As New SqliteCommand("CREATE TABLE IF NOT EXISTS MSysDbPassword (Pwd TEXT); DELETE FROM MSysDbPassword; INSERT INTO MSysDbPassword VALUES ('" & pwd & "');" & sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' An absent setting is deleted rather than saved as an empty value, so the machine's
        ' registry ends as it began.
        If m_OldPath Is Nothing Then DeleteSetting("CM+", "Controls", "DataPath") Else SaveSetting("CM+", "Controls", "DataPath", m_OldPath)
        If m_OldHistoryPath Is Nothing Then DeleteSetting("CH FILER", "Paths", "DBPath") Else SaveSetting("CH FILER", "Paths", "DBPath", m_OldHistoryPath)
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' The name must match the Collection attribute on DacTests for the fixture to be injected.
''' </summary>
<CollectionDefinition("Data folder")>
Public Class DataFolderCollection
    Implements ICollectionFixture(Of DataFolder)
End Class

<Collection("Data folder")>
Public Class DacTests

    Private ReadOnly m_Data As DataFolder

    Public Sub New(ByVal data As DataFolder)
        m_Data = data
        ' Passwords are reset here for each test because the password test leaves different ones
        ' set.
        Dac.SetPasswords(DataFolder.Password, DataFolder.Password)
    End Sub

    <Fact>
    Public Sub JetTableRoundTripThroughDac()
        ' Jet column types (COUNTER, CURRENCY, YESNO, MEMO) must be accepted as written.
        Dac.ExecNonQuery("CREATE TABLE Clients (Refno COUNTER PRIMARY KEY, Name TEXT(50), Joined DATETIME, Fee CURRENCY, Active YESNO, Notes MEMO)")
        Dim sInsert As String = "INSERT INTO Clients (Name, Joined, Fee, Active, Notes) VALUES (@Name, @Joined, @Fee, @Active, @Notes)"
        ' The result is the new counter value, not a row count: 1 here, then 2 for the second
        ' insert, though each inserts a single row.
        Assert.Equal(1, Dac.ExecNonQueryParam(sInsert, {Dac.Parameter("@Name", "Smith"), Dac.Parameter("@Joined", #1/10/2024#), Dac.Parameter("@Fee", 12.5D), Dac.Parameter("@Active", True), Dac.Parameter("@Notes", "first")}))
        Assert.Equal(2, Dac.ExecNonQueryParam(sInsert, {Dac.Parameter("@Name", "Jones"), Dac.Parameter("@Joined", #2/20/2024#), Dac.Parameter("@Fee", 30D), Dac.Parameter("@Active", False), Dac.Parameter("@Notes", Nothing)}))

        ' Both rows pass the filter: 'smith' matches Smith without regard to case, and Jones
        ' joined after 15 January. TOP 1 with DESC keeps Refno 2. Its Notes is Null, which &
        ' treats as empty, so Label is "Jones ()".
        Dim dt As DataTable = Dac.ExecDataTable("SELECT TOP 1 Refno, Name & ' (' & Notes & ')' AS Label, IIf(Active, 'yes', 'no') AS State, Nz(Notes, 'none') AS Note, Joined, Fee, Active " &
                                                "FROM Clients WHERE Joined > #01/15/2024# OR Name = 'smith' ORDER BY Refno DESC")
        Assert.Equal(1, dt.Rows.Count)
        Dim r As DataRow = dt.Rows(0)
        Assert.Equal(2, r("Refno"))
        Assert.Equal("Jones ()", r("Label"))
        Assert.Equal("no", r("State"))
        Assert.Equal("none", r("Note"))
        Assert.Equal(#2/20/2024#, r("Joined"))
        Assert.Equal(30D, r("Fee"))
        Assert.Equal(False, r("Active"))

        ' Positional ? markers are bound in array order; the parameter names play no part.
        Assert.Equal(1, Dac.ExecNonQueryParamnoscalar("UPDATE Clients SET Fee = ?, Active = ? WHERE Refno = ?", {Dac.Parameter("@Fee", 45.25D), Dac.Parameter("@Active", True), Dac.Parameter("@Refno", 2)}))
        ' The update made row 2 active and row 1 already was, so the count is 2.
        Assert.Equal(2, Dac.ExecScalar("SELECT Count(*) FROM Clients WHERE Active = True"))
        Assert.Equal(45.25, Dac.ExecScalarvalue("SELECT Fee FROM Clients WHERE Refno = 2"))
        ' 'SMITH' matches Smith without regard to case, so one row goes and only Jones is left.
        Assert.Equal(1, Dac.ExecNonQuery("DELETE FROM Clients WHERE Name = 'SMITH'"))
        Assert.Equal("Jones", Dac.ExecScalarString("SELECT Name FROM Clients"))

        ' Jet's bracketed external-database syntax opens another file, with that file's own
        ' password, inside the query.
        dt = Dac.ExecDataTable("SELECT Code FROM [MS Access;DATABASE=" & m_Data.Folder & "\Other.mdb;PWD=other].[Codes]")
        Assert.Equal("X1", dt.Rows(0)("Code"))
    End Sub

    <Fact>
    Public Sub AnAggregateOverNoRowsIsZero()
        ' Max over an empty table is a database null, which ExecScalar gives as 0 from either database.
        Assert.Equal(0, DacHistory.ExecScalar("SELECT Max(REFNO) FROM History"))
        ' The table is created empty, so MAX has no rows to work on.
        Dac.ExecNonQuery("CREATE TABLE Grade (Ref_No COUNTER PRIMARY KEY, Grade_ID LONG)")
        Assert.Equal(0, Dac.ExecScalar("SELECT MAX([Grade_ID]) AS CG FROM Grade"))
        Assert.Equal(0, Dac.ExecScalar("SELECT MAX([Grade_ID]) AS CG FROM Grade WHERE Ref_No > @R", {Dac.Parameter("@R", 0)}))
    End Sub

    <Fact>
    Public Sub PasswordIsChangedOnceAndAStaleOneFallsBack()
        ' Remakes the main file with password "old", keeping its Probe table.
        m_Data.MakeFile("ClientDB09A.mdb", "old", "")
        Dac.SetPasswords("new", "old")
        Assert.Equal(0, Dac.ExecDataReader("SELECT * FROM Probe", True).Rows.Count)
        ' The file now has the password of the ALTER DATABASE PASSWORD statement alone.
        Dim ex As DbException = Assert.ThrowsAny(Of DbException)(Sub() Dac.ExecScalar("SELECT Count(*) FROM Probe"))
        Assert.Equal("Not a valid password.", ex.Message)
        Dac.SetPasswords(DataFolder.Password, "old")
        Assert.Equal(0, Dac.ExecDataReader("SELECT * FROM Probe").Rows.Count)
        ' ValididatePassword answers with the string "True", not a Boolean.
        Assert.Equal("True", Dac.ValididatePassword(DataFolder.Password))
    End Sub

    <Fact>
    Public Sub TransactionRollsBackItsInserts()
        ' AUTOINCREMENT on a column that is not a key must still be accepted.
        Dac.ExecNonQuery("CREATE TABLE Jobs (ID AUTOINCREMENT, Job TEXT(20))")
        Assert.Equal(1, Dac.ExecNonQueryParamWithTrans("INSERT INTO Jobs (Job) VALUES (?)", {Dac.Parameter("@Job", "a")}))
        ' Rolling back undoes the insert made inside the transaction, so the count that follows is
        ' 0.
        Assert.True(Dac.RollbackTrans())
        Assert.Equal(0, Dac.ExecScalar("SELECT Count(*) FROM Jobs"))
    End Sub

    <Fact>
    Public Sub JetStatementsSQLiteLacksRunAsJetRunsThem()
        ' A counter that is not the key still numbers the rows; a Yes/No column added later reads False.
        Dac.ExecNonQuery("CREATE TABLE Nationality (refno AUTOINCREMENT, Nationality TEXT(100))")
        Assert.Equal(1, Dac.ExecNonQueryParam("INSERT INTO Nationality (Nationality) VALUES (@N)", {Dac.Parameter("@N", "British")}))
        Dac.ExecNonQuery("ALTER TABLE Nationality ADD COLUMN Telerik YESNO")
        ' Widening a column with ALTER COLUMN must run without error.
        Dac.ExecNonQuery("ALTER TABLE Nationality ALTER COLUMN [Nationality] nvarchar(160)")
        Assert.Equal(False, Dac.ExecDataTable("SELECT Telerik FROM Nationality").Rows(0)(0))

        ' Updates and deletes through joins, and a date from an aggregate.
        Dac.ExecNonQuery("CREATE TABLE Links (Nat LONG, Seen DATETIME)")
        Dac.ExecNonQuery("INSERT INTO Links (Nat, Seen) VALUES (1, #3/4/2024#)")
        Dac.ExecNonQuery("INSERT INTO Links (Nat, Seen) VALUES (7, #3/5/2024#)")
        ' Only the Nat 1 link, seen on 4 March, joins a Nationality row and is before 5 March, so
        ' one row is updated.
        Assert.Equal(1, Dac.ExecNonQuery("UPDATE Nationality INNER JOIN Links ON Nationality.refno = Links.Nat SET Nationality.Telerik = True WHERE Links.Seen < #3/5/2024#"))
        Assert.Equal(True, Dac.ExecDataTable("SELECT Telerik FROM Nationality WHERE Telerik <> 0").Rows(0)(0))
        ' The Nat 7 link has no Nationality row, so the left join's Null picks out that one row to
        ' delete.
        Assert.Equal(1, Dac.ExecNonQuery("DELETE DISTINCTROW Links.* FROM Links LEFT JOIN Nationality ON Links.Nat = Nationality.refno WHERE Nationality.refno Is Null"))
        ' Only the 4 March link remains, and the maximum comes back as a date.
        Assert.Equal(#3/4/2024#, Dac.ExecDataTable("SELECT Max(Seen) AS Latest FROM Links").Rows(0)("Latest"))

        ' A crosstab: a column per value of the PIVOT expression.
        Dac.ExecNonQuery("INSERT INTO Links (Nat, Seen) VALUES (1, #3/9/2025#)")
        ' Nat 1 now has a 2024 and a 2025 date, so the pivot gives one row with columns Y2024 and
        ' Y2025 beside Nat.
        Dim dt As DataTable = Dac.ExecDataTable("TRANSFORM Max(Seen) AS LastSeen SELECT Nat FROM Links GROUP BY Nat PIVOT 'Y' & Year(Seen)")
        Assert.Equal({"Nat", "Y2024", "Y2025"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal(#3/9/2025#, dt.Rows(0)("Y2025"))

        ' A missing external file must raise a database error carrying Jet's message.
        Dim ex As DbException = Assert.ThrowsAny(Of DbException)(Sub() Dac.ExecDataTable("SELECT * FROM [MS Access;DATABASE=" & m_Data.Folder & "\Missing.mdb].[Codes]"))
        Assert.StartsWith("Could not find file", ex.Message)
    End Sub
End Class
