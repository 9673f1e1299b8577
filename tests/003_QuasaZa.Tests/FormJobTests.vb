Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports DAC_DAL
Imports Janus.Windows.GridEX

''' <summary>
''' The log view (-s log) and the client list (-s clientlist) on a ClientDB09A.mdb made from 015's schema, with the program's start
''' done once as Main does it: DataPath points at the data folder, the Access stand-in serves the
''' queries, the passwords are set.
''' </summary>
Public Class QuasaZaData
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "quasaza-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_OldPath As String = GetSetting("CM+", "Controls", "DataPath", Nothing)

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "LOCKS"))
        SchemaDatabase.Make(Path.Combine(Folder, "ClientDB09A.mdb"), "ClientDB09A")
        SaveSetting("CM+", "Controls", "DataPath", Folder)
        Type.GetType("System.Data.OleDb.OleDbFactory, QuasaZa", True).GetMethod("Install").Invoke(Nothing, {"ClientManagerBLL"})
        Utility.SetPassword("YOUR_ENCRYPTION_PASSWORD", "YOUR_ENCRYPTION_SALT")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_OldPath Is Nothing Then DeleteSetting("CM+", "Controls", "DataPath") Else SaveSetting("CM+", "Controls", "DataPath", m_OldPath)
        Directory.Delete(Folder, True)
    End Sub
End Class

Public Class FormJobTests
    Implements IClassFixture(Of QuasaZaData)

    Private ReadOnly m_Data As QuasaZaData

    Public Sub New(data As QuasaZaData)
        m_Data = data
    End Sub

    ''' <summary>
    ''' Opened as Main opens it when no credentials are stored (code 3): the stored log, each file with
    ''' its client's name from the portal's client list, and the message to enter credentials.
    ''' </summary>
    <Fact>
    Public Sub ShowsTheStoredLogWithTheClientsNames()
        Dac.ExecNonQueryParam("INSERT INTO OpenspaceClientDetail (ClientCompanyGUID, [Name], ClientID) VALUES (@G, @N, @C)",
                              {Dac.Parameter("@G", "G1"), Dac.Parameter("@N", "Acme Ltd"), Dac.Parameter("@C", "AC1")})
        Dac.ExecNonQueryParam("INSERT INTO OpenspaceLog (BRAROZOClientCompanyGUID, BRAROZOFileGUID, Description, [Staff], [Status]) VALUES (@G, @F, @D, @S, @T)",
                              {Dac.Parameter("@G", "G1"), Dac.Parameter("@F", "F1"), Dac.Parameter("@D", "Accounts 2025"), Dac.Parameter("@S", "ADM"), Dac.Parameter("@T", "Approved")})

        Using f As New frmLogView(New clsFileInfo(), "", "", "ADM", 0, 3)
            f.Show()
            Application.DoEvents()
            Dim grid = DirectCast(f.Controls.Find("grd_Log", True)(0), GridEX)
            Assert.Equal(1, grid.RowCount)
            Assert.Equal("Acme Ltd", grid.GetRow(0).Cells("ClientName").Value)
            Assert.Equal("Accounts 2025", grid.GetRow(0).Cells("Description").Value)
            Assert.StartsWith("You do not have any BRAROZO OpenSpace credentials.", f.Controls.Find("Label1", True)(0).Text)
        End Using
    End Sub

    ''' <summary>
    ''' Opened for a client of the practice (-r repid), as Main finds it in ClientStore: selecting a
    ''' client of the portal's list links the practice's client to it.
    ''' </summary>
    <Fact>
    Public Sub SelectingAPortalClientLinksTheClient()
        Dac.ExecNonQueryParam("INSERT INTO OpenspaceClientDetail (ClientCompanyGUID, OpenspaceUsername, [Name], BRAROZOVisibleID, [Status]) VALUES (@G, @U, @N, @V, @S)",
                              {Dac.Parameter("@G", "G7"), Dac.Parameter("@U", "Bell & Co"), Dac.Parameter("@N", "Bell & Co"), Dac.Parameter("@V", "BE1"), Dac.Parameter("@S", "Active")})
        Dac.ExecNonQueryParam("INSERT INTO ClientStore (RepID, ClientID, [Name]) VALUES (@R, @C, @N)",
                              {Dac.Parameter("@R", "R7"), Dac.Parameter("@C", "BE1"), Dac.Parameter("@N", "Bell and Co")})
        Dim oFile As New clsFileInfo With {.RepID = "R7", .Client = New clsClientDetail()}
        Dim bFound As Boolean
        clsOpenspaceManager.GetOpenSpaceClientCompanyGUID("R7", bFound)
        clsOpenspaceManager.GetClientStoreData("R7", oFile.Client)
        oFile.Client.ExistsInClientStore = bFound

        Using f As New frmClientsOnOpenspace(oFile, "", "", 0, "R7", True)
            f.Show()
            Application.DoEvents()
            DirectCast(f.Controls.Find("grd_ClientList", True)(0), GridEX).MoveFirst()
            DirectCast(f.Controls.Find("btn_Select", True)(0), Button).PerformClick()
        End Using
        Dim oRow As DataRow = Dac.ExecuteFirstDataRow("SELECT OpenspaceUsername, ClientCompanyGUID, BRAROZOVisibleID FROM ClientStore WHERE RepID = @R", New Common.DbParameter() {Dac.Parameter("@R", "R7")})
        Assert.Equal({"Bell & Co", "G7", "BE1"}, oRow.ItemArray.Select(Function(v) CStr(v)))
    End Sub

    ''' <summary>An entry read back, changed and saved again keeps its batch id.</summary>
    <Fact>
    Public Sub AResavedEntryKeepsItsBatchId()
        Dac.ExecNonQueryParam("INSERT INTO OpenspaceClientDetail (ClientCompanyGUID, [Name], ClientID) VALUES (@G, @N, @C)",
                              {Dac.Parameter("@G", "G5"), Dac.Parameter("@N", "Dee Ltd"), Dac.Parameter("@C", "DE1")})
        Dac.ExecNonQueryParam("INSERT INTO OpenspaceLog (ClientCompanyGUID, BRAROZOFileGUID, BRAROZOBatchID) VALUES (@G, @F, @B)",
                              {Dac.Parameter("@G", "G5"), Dac.Parameter("@F", "F5"), Dac.Parameter("@B", "B5")})
        Dim oEntry As New clsLogEntry("F5") With {.Description = "Accounts 2025"}
        oEntry.Save()
        Assert.Equal("B5", Dac.ExecuteFirstDataRow("SELECT BRAROZOBatchID FROM OpenspaceLog WHERE BRAROZOFileGUID = @F", New Common.DbParameter() {Dac.Parameter("@F", "F5")})(0))
    End Sub

    ''' <summary>
    ''' One file sent in test mode (-t True -s npw), as Main sends it without the please-wait form:
    ''' the file is only logged, with empty portal GUIDs.
    ''' </summary>
    <Fact>
    Public Sub TestModeUploadIsOnlyLogged()
        Dim sFile = Path.Combine(m_Data.Folder, "letter.pdf")
        File.WriteAllText(sFile, "%PDF")
        Dim oFile As New clsFileInfo With {.Product = 23, .Filename = sFile, .Description = "Engagement letter", .Client = New clsClientDetail()}
        clsOpenspaceManager.ProcessFile(oFile, Nothing, "", "", True, "ADM", False, True, False, Nothing)
        Dim oRow As DataRow = Dac.ExecuteFirstDataRow("SELECT Description, [Staff], BRAROZOFileGUID FROM OpenspaceLog WHERE FullPath = @F", New Common.DbParameter() {Dac.Parameter("@F", sFile)})
        Assert.Equal({"Engagement letter", "ADM", Guid.Empty.ToString()}, oRow.ItemArray.Select(Function(v) CStr(v)))
    End Sub
End Class
