Imports System.IO
Imports Mono.Data.Sqlite
Imports ClientManager_BLL
Imports ClientManager_BLL.ImportStuff
Imports DAC_DAL

''' <summary>
''' One data folder for the run, as the program's start finds it: DataPath (CM+\Controls) points at
''' it and it holds ClientDB09A.mdb made from 015's schema (and CHFiler\CHHistory.mdb, where CH FILER
''' DBPath points); the Access stand-in linked into DACDAL
''' is the "System.Data.OleDb" provider, and the passwords are set, as at the program's start.
''' </summary>
Public Class DataFolder
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "cmbll-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_OldPath As String = GetSetting("CM+", "Controls", "DataPath", Nothing)
    Private ReadOnly m_OldHistoryPath As String = GetSetting("CH FILER", "Paths", "DBPath", Nothing)

    Public Sub New()
        Type.GetType("System.Data.OleDb.OleDbFactory, DACDAL", True).GetMethod("Install").Invoke(Nothing, {Nothing})
        Directory.CreateDirectory(Path.Combine(Folder, "CHFiler"))
        SchemaDatabase.Make(Path.Combine(Folder, "ClientDB09A.mdb"), "ClientDB09A")
        SchemaDatabase.Make(Path.Combine(Folder, "CHFiler", "CHHistory.mdb"), "CHHistory")
        ' The error log beside it, where the program's exception handler writes.
        SchemaDatabase.Make(Path.Combine(Folder, "LOGS.mdb"), "LOGS")
        SaveSetting("CM+", "Controls", "DataPath", Folder)
        SaveSetting("CH FILER", "Paths", "DBPath", Path.Combine(Folder, "CHFiler"))
        ' The start's password step, which reads Clientstore first.
        Utility.SetPassword("<DB_PASSWORD_A>", "<DB_PASSWORD_B>")
    End Sub

    ''' <summary>The database as another user has it while writing to it: the write lock is held until the connection is disposed.</summary>
    Public Function OtherUserWriting() As SqliteConnection
        Dim conn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "ClientDB09A.mdb"))
        conn.Open()
        conn.BeginTransaction()
        Return conn
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_OldPath Is Nothing Then DeleteSetting("CM+", "Controls", "DataPath") Else SaveSetting("CM+", "Controls", "DataPath", m_OldPath)
        If m_OldHistoryPath Is Nothing Then DeleteSetting("CH FILER", "Paths", "DBPath") Else SaveSetting("CH FILER", "Paths", "DBPath", m_OldHistoryPath)
        Directory.Delete(Folder, True)
    End Sub
End Class

<CollectionDefinition("Data folder")>
Public Class DataFolderCollection
    Implements ICollectionFixture(Of DataFolder)
End Class

<Collection("Data folder")>
Public Class BllTests

    Public Sub New(ByVal data As DataFolder)
    End Sub

    ''' <summary>The main program's start checks, through their own code, on a new database.</summary>
    <Fact>
    Public Sub StartChecks_PassOnANewDatabase_AndTrialCodesAreWrittenOnce()
        Assert.True(clsSystemManager.MyDatabaseExists)
        Assert.NotNull(Dac.ExecDataTable("SELECT * FROM Clientstore"))
        Assert.False(New ClientStoreBLL().IsUpgradeRequired())

        clsSystemManager.CheckAndAddTrial()
        clsSystemManager.CheckAndAddTrial()
        Dim trial As DataTable = Dac.ExecDataTable("SELECT [Product], [Number] FROM RegDetails WHERE [Serial] = 'Trial Code' AND [Active] <> 0 ORDER BY [Product]")
        Assert.Equal({0L, 1, 3, 4, 5, 6, 7, 10, 11, 12, 13, 14, 15, 20, 21}, trial.Rows.Cast(Of DataRow).Select(Function(r) CLng(r("Product"))))
        Assert.Equal(10L, CLng(trial.Select("Product = 7")(0)("Number")))
    End Sub

    ''' <summary>A code that expired before today is switched off; one that ends today still counts.</summary>
    <Fact>
    Public Sub Registration_ExpiredCodesAreDisabled_TodayStillCounts()
        Dim sInsert As String = "INSERT INTO RegDetails ([Serial], [Number], [Product], [ExpDate], [Active]) VALUES (@S, 5, @P, @E, True)"
        Dac.ExecNonQueryParam(sInsert, {Dac.Parameter("@S", "Trial Code"), Dac.Parameter("@P", 101), Dac.Parameter("@E", Now.Date.AddDays(-1))})
        Dac.ExecNonQueryParam(sInsert, {Dac.Parameter("@S", "Trial Code"), Dac.Parameter("@P", 102), Dac.Parameter("@E", Now.Date)})

        Dim reg As New ClsRegistration
        reg.DisableexpiredCodes()

        reg.GetRegistrationPeriod(101)
        Assert.False(reg.Active)
        reg.GetRegistrationPeriod(102)
        Assert.True(reg.Active)
        Assert.True(reg.bTrial)
        Assert.Equal(5L, reg.MaxNumber)
        Assert.Equal(Now.Date, CDate(reg.EndDate).Date)
    End Sub

    ''' <summary>A filing logged in the history database is found there, between reads of the main one.</summary>
    <Fact>
    Public Sub History_LoggedFilingIsReadBackFromTheHistoryDatabase()
        Dim oLog As New elog_HeaderBLL
        Assert.Equal(1, oLog.bo_InstertLogHistory(New LogHistory_BO With {.LogDate = Now, .FORM_NAME = "CS01 ConfirmationStatement for 01234567", .SubType = "accept", .RegistrationNo = "01234567"}))
        Assert.False(New ClientStoreBLL().IsUpgradeRequired())

        Assert.Equal(1, oLog.bo_GetNoOf_HistoryLogsBy_CompanyNo("01234567"))
        Assert.False(GlobalFunctions.CompanyHasAnAcceptedCS01("01234567"))
        Assert.True(GlobalFunctions.CompanyHasAnAcceptedCS01("07654321"))
    End Sub

    ''' <summary>DBNull and Nothing give the default; a value that converts is kept.</summary>
    <Fact>
    Public Sub NzHelpers_GiveTheDefaultForDBNull()
        Assert.Equal("d", GlobalFunctions.NzString(DBNull.Value, "d"))
        Assert.Equal("d", GlobalFunctions.NzString("", "d"))
        Assert.Equal(7L, GlobalFunctions.NzLong(DBNull.Value, 7))
        Assert.Equal(12L, GlobalFunctions.NzLong("12", 7))
        Assert.Equal(7L, GlobalFunctions.NzLong("twelve", 7))
        Assert.True(GlobalFunctions.NzBoolean(DBNull.Value, True))
        Assert.Equal(New Date?(#12:00:00 AM#), GlobalFunctions.NzDate(DBNull.Value))
        Assert.Equal(New Date?(#1/1/2020#), GlobalFunctions.NzNullableOfDate(DBNull.Value, #1/1/2020#))
    End Sub

    ''' <summary>
    ''' A mapping puts the import file's columns at the client fields' positions (client ID 0, name 1,
    ''' client type 37, organisation type 46); a line is then checked and its fields mended there.
    ''' </summary>
    <Fact>
    Public Sub Import_MappedColumnsAreValidatedAtTheirFields()
        Dim importer As New clsImporter
        importer.SetMapArray(New List(Of Integer) From {0, 37, 46, 1})
        Dim fields As String() = Nothing
        Dim sName As String = New String("N"c, 200)

        Assert.True(importer.ValidateMapping("C1,company,plc," & sName, fields, 1))
        importer.ValidateFields(fields, 1)

        Assert.Equal({"C1", "company", "Other"}, fields.Take(3))
        Assert.Equal(160, fields(3).Length)
        Assert.False(importer.ValidateMapping("C2,company,plc,", fields, 2))
    End Sub

End Class
