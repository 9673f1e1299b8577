Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports DAC_DAL
Imports Janus.Windows.GridEX

''' <summary>
''' The log view (-s log) on a ClientDB09A.mdb made from 015's schema, with the program's start
''' done as Main does it: DataPath points at the data folder, the Access stand-in serves the
''' queries, the passwords are set.
''' </summary>
Public Class LogViewTests
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "quasaza-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_OldPath As String = GetSetting("CM+", "Controls", "DataPath", Nothing)

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(m_Folder, "LOCKS"))
        SchemaDatabase.Make(Path.Combine(m_Folder, "ClientDB09A.mdb"), "ClientDB09A")
        SaveSetting("CM+", "Controls", "DataPath", m_Folder)
        Type.GetType("System.Data.OleDb.OleDbFactory, QuasaZa", True).GetMethod("Install").Invoke(Nothing, {"ClientManagerBLL"})
        Utility.SetPassword("YOUR_ENCRYPTION_PASSWORD", "YOUR_ENCRYPTION_SALT")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_OldPath Is Nothing Then DeleteSetting("CM+", "Controls", "DataPath") Else SaveSetting("CM+", "Controls", "DataPath", m_OldPath)
        Directory.Delete(m_Folder, True)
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
End Class
