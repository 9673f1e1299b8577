Imports System.IO
Imports System.Text
Imports CompanySecretary_APP
Imports CompanySecretary_APP.General

''' <summary>
''' A Companies House form through the program's own report path (General_ReportFactory.ProduceReport,
''' as frm_CH_FormGenerator prints it): the form's ds_Crystal table and the client's details from the
''' database go into the PDF, which an unregistered copy marks "Demo Version".
''' </summary>
Public Class ReportTests

    <Fact>
    Public Sub ProduceReportWritesTheClientsFormAsAPdfMarkedDemo()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "cm008rpt-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Reports 2015"))
        ' The blank placeholder the start script puts beside the program.
        File.Copy(Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Reports", "LLAD02.rpt"), Path.Combine(folder, "Reports 2015", "LLAD02.rpt"))
        SchemaDatabase.Make(Path.Combine(folder, "ClientDB09A.mdb"), "ClientDB09A")
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(folder, "ClientDB09A.mdb"))
            conn.Open()
            Using cmd As Mono.Data.Sqlite.SqliteCommand = conn.CreateCommand()
                cmd.CommandText = "INSERT INTO CLIENTSTORE (Refno, NAME, RegisteredNo) VALUES (7, 'Acme Trading LLP', 'OC123456')"
                cmd.ExecuteNonQuery()
            End Using
        End Using

        Dim oldSettings As New Dictionary(Of String(), String)
        For Each setting As String() In {New String() {"CM+", "Controls", "DataPath", folder}, New String() {"COSEC", "Controls", "exepath", folder & "/"}, New String() {"COSEC", "Controls", "PDF", folder & "/"}}
            oldSettings(setting) = GetSetting(setting(0), setting(1), setting(2), Nothing)
            SaveSetting(setting(0), setting(1), setting(2), setting(3))
        Next
        ' ModGlobal.GetRegString reads the folders under another spelling of the key's path, which Mono caches apart.
        Using controls As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\VB and VBA Program Settings\\COSEC\\Controls")
            controls.SetValue("exepath", folder & "/")
            controls.SetValue("PDF", folder & "/")
        End Using
        StartAndDiaryTests.UseDataFolder(folder)
        Type.GetType("System.Data.OleDb.OleDbFactory, CompanySecretaryAPP", True).GetMethod("Install").Invoke(Nothing, {"ClientManagerBLL"})
        ' The database passwords, as the program's start sets them (MDIMain).
        ClientManager_BLL.Utility.SetPassword("<DB_PASSWORD_A>", "<DB_PASSWORD_B>")
        ' The system information's adapter is made once a run, on the data folder of its time: this folder, as a new start, makes it again.
        GetType(ClientManager_BLL.System_InfoBLL).GetField("_ClientStoreTableAdapter", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).SetValue(Nothing, Nothing)
        Dim oldPdfFolder As String = UsePdfFolder(folder & "/")
        Try
            ' LLAD02 is fed the UKAddressLLP table of a ds_Crystal set (frmSAIL).
            Dim ds As New ds_Crystal
            Dim row As DataRow = ds.Tables("UKAddressLLP").NewRow
            row("Id") = "1"
            row("Premise") = "12"
            row("Street") = "High Street"
            row("PostTown") = "Leeds"
            row("Postcode") = "LS1 1AA"
            ds.Tables("UKAddressLLP").Rows.Add(row)

            Dim factory As New General_ReportFactory With {.RefNoIn = 7}
            Dim errors As New List(Of CompSec_Errors)
            Dim pdf As String = String.Empty
            Assert.False(factory.ProduceReport(errors, ds, "LLAD02", "LLAD02.rpt", pdf, True, New ClientManager_BLL.ClsRegistration), String.Join("; ", errors.Select(Function(e) e.ErrMessage)))

            Dim text As String = Encoding.ASCII.GetString(File.ReadAllBytes(pdf))
            Assert.StartsWith("%PDF", text)
            Assert.Contains("Parameter pCompanyDetails_CompanyName: Acme Trading LLP", text)
            Assert.Contains("Parameter pCompanyDetails_CompanyNumber: OC123456", text)
            Assert.Contains("Parameter Demo: Demo Version", text)
            Assert.Contains("Table UKAddressLLP \(1 rows\)", text)
            Assert.Contains("1 |  |  | 12 | High Street |  | Leeds |  |  | LS1 1AA", text)
            File.Delete(pdf)
        Finally
            UsePdfFolder(oldPdfFolder)
            For Each setting In oldSettings
                If setting.Value Is Nothing Then DeleteSetting(setting.Key(0), setting.Key(1), setting.Key(2)) Else SaveSetting(setting.Key(0), setting.Key(1), setting.Key(2), setting.Value)
            Next
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' The PDF folder is read once, when the program first touches CustomerGlobal; this sets it as MDIMain's start
    ''' does and gives the one before. A method of its own, because Mono may run CustomerGlobal's initializer when it
    ''' compiles a method that names it, before the test has made the database.
    ''' </summary>
    Private Shared Function UsePdfFolder(ByVal pdfFolder As String) As String
        UsePdfFolder = CustomerGlobal.PDF_Folder
        CustomerGlobal.PDF_Folder = pdfFolder
    End Function

End Class
