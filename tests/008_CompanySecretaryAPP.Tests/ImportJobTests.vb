Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL
Imports Mono.Data.Sqlite

''' <summary>
''' Import from the other Lanviria products as ADMINISTRATOR runs it from File > Support Tools >
''' Lanviria Products, on the data folder and client list of ClientJobTests: the Tax product's pstax2019.mdb in the
''' folder Tax 2019\Paths\taxData names, beside the Accounts Production and Corporation Tax databases whose
''' connections the program's start checks (clsClientM.SetUpDatabases), each made from its schema as the start makes it.
''' </summary>
Public Class ImportJobTests
    Implements IDisposable

    Private ReadOnly m_Clients As New ClientJobTests
    Private ReadOnly m_Products As String = Path.Combine(Path.GetTempPath(), "cmproducts-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Settings As String()() = {New String() {"AP 2010", "Controls", "DataPath"}, New String() {"CT", "Paths", "taxData"}, New String() {"Tax 2019", "Paths", "taxData"}, New String() {"Tax 2019", "Paths", "OrgFile"}}
    Private ReadOnly m_OldValues As String() = m_Settings.Select(Function(s) GetSetting(s(0), s(1), s(2), Nothing)).ToArray()

    Public Sub New()
        Directory.CreateDirectory(m_Products)
        SchemaDatabase.Make(Path.Combine(m_Products, "keyaccounts.mdb"), Path.Combine("..", "..", "026_XeroApiExampleTokenStores", "schema", "KeyAccounts"))
        For Each name As String In {"pscorporation", "pscorporationV3", "pstax2019"}
            SchemaDatabase.Make(Path.Combine(m_Products, name & ".mdb"), name)
        Next
        For Each s As String() In m_Settings
            SaveSetting(s(0), s(1), s(2), m_Products & "/")
        Next
        ClientManager_BLL.clsClientM.SetUpDatabases("<DB_PASSWORD_A>", "<DB_PASSWORD_C>", "<DB_PASSWORD_A>", "<DB_PASSWORD_D>", "<DB_PASSWORD_E>", "<DB_PASSWORD_E>", "<DB_PASSWORD_E>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For i As Integer = 0 To m_Settings.Length - 1
            If m_OldValues(i) Is Nothing Then DeleteSetting(m_Settings(i)(0), m_Settings(i)(1), m_Settings(i)(2)) Else SaveSetting(m_Settings(i)(0), m_Settings(i)(1), m_Settings(i)(2), m_OldValues(i))
        Next
        m_Clients.Dispose()
        Directory.Delete(m_Products, True)
    End Sub

    ' A person in the Tax database, with the return's first page, is imported with SA100 ticked: listed with the
    ' return's address and NI number, and with the SA100 job, whatever the person's record number.
    <Theory>
    <InlineData(1)>
    <InlineData(21)>
    Public Sub TaxClientIsImportedWithItsSA100Job(ByVal iRefNo As Integer)
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(m_Products, "pstax2019.mdb")), cmd As SqliteCommand = conn.CreateCommand()
            conn.Open()
            cmd.CommandText = "INSERT INTO PERSONS (RefNo, REPID, TITLE, FIRSTNAME, LASTNAME, NAME, FEMALE, TAXYEAR, UTR, REP_REF, [PARTNER]) VALUES (" & iRefNo & ", 'TAX-1', 'Mrs', 'Ann', 'Taxpayer', 'Ann Taxpayer', -1, 2019, '1234567890', 'ANN01', 0);" &
                              "INSERT INTO [_TRN1_2019] (PERSONNO, NINO, AD1, AD2, AD5) VALUES (" & iRefNo & ", 'AB123456C', '1 High Street', 'Townsville', 'AB1 2CD')"
            cmd.ExecuteNonQuery()
        End Using
        Using f As New frmLanviriaSystemIntegration
            f.Show()
            f.cb_SA100Import.Checked = True
            ClientJobTests.Answering("OK", Sub() f.btn_Import.PerformClick())
            Assert.Contains("1 client imported.", f.tb_Results.Text)
        End Using
        m_Clients.m_List.RefreshData(False, False)
        Assert.Contains("Ann Taxpayer", m_Clients.ClientNames())
        Dim client As DataRow = Dac.ExecuteDataTable("SELECT CS.Refno, CS.NINO, C.[1Address1] FROM CLIENTSTORE CS INNER JOIN Contact C ON C.Clientno = CS.Refno WHERE CS.CLIENTID = 'ANN01'", Nothing).Rows(0)
        Assert.Equal("AB123456C 1 High Street", client("NINO") & " " & client("1Address1"))
        Assert.Equal("SA100", clsServiceManager.GetServiceItemListUsedByClient(CLng(client("Refno"))).Single().ServiceName)
    End Sub

    ' File > Support Tools, CSV formats, Lanviria and Cloud Tax each import a file of two clients with
    ' the default mapping the start puts in the Tax product's organisation folder (Tax 2019\Paths\OrgFile).
    <Fact>
    Public Sub LanviriaAndCloudTaxFilesImportWithTheirDefaultMappings()
        For Each name As String In {"LanviriaDefaultImportMapping.txt", "BRAROZODefaultImportMapping.txt"}
            File.Copy(Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "ImportMappings", name), Path.Combine(m_Products, name))
        Next
        File.WriteAllLines(Path.Combine(m_Products, "lanviria.csv"), {
            "Client ID,Client Type,Business Type,Name,Title,Forename,Surname,Address Line 1,Postcode,UTR,NI Number,Company Number",
            "LAN01,person,person,,Mrs,Ann,Smith,1 High Street,LS1 1AA,1234567890,AB123456C,",
            "LAN02,business,ltd co.,Widget Makers Ltd,,,,2 Mill Lane,YO1 2BB,2345678901,,01234567"})
        File.WriteAllLines(Path.Combine(m_Products, "cloudtax.csv"), {
            "Reference,Client Type,Entity Type,Client Name,Title,First Name,Middle Name,Last Name,Address 1,Post Code,Unique Taxpayer Reference,National Insurance Number,Company Registration Number",
            "CT01,person,person,,Mr,Bob,Peter,Jones,3 Church Road,BS1 3CC,3456789012,CD234567D,",
            "CT02,business,ltd co.,Green Gardens Ltd,,,,,4 Park Avenue,BA1 4DD,4567890123,,07654321"})
        Dim main As MDIMain = JanusFormTests.ShowMain()
        ' The Cloud Tax import ends the trial of the program it runs in.
        Dim license As stuLicense = CM_License
        Try
            For Each import As String() In {New String() {"btn_ImportCSV_Click", "lanviria.csv"}, New String() {"btn_ImportCSVBrarozo_Click", "cloudtax.csv"}}
                ' The backstage button's handler, as a click runs it; Open File in the mapping form, the file chosen in the file dialog:
                ' its folder typed first, as Mono's dialog refuses a file while the folder it shows is missing (it shows the
                ' Desktop folder when the folder it last used is gone, and a test's folder is gone after it).
                Dim chooseFile As Action(Of Form) = Sub(d)
                                                        Dim fileName As ComboBox = d.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                                        Dim open As Button = d.Controls.OfType(Of Button).Single(Function(b) b.Text = "Open")
                                                        For Each typed As String In {m_Products, Path.Combine(m_Products, import(1))}
                                                            fileName.Text = typed
                                                            open.PerformClick()
                                                        Next
                                                    End Sub
                ClientJobTests.Answering("OK", Sub() JanusFormTests.CloseDialogs(Of Form)(Sub() ClientJobTests.WithDialog(Of frmImportMapping)(Sub(f) f.btn_PrintText.PerformClick(),
                    Sub() GetType(MDIMain).GetMethod(import(0), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {main, EventArgs.Empty})), "DialogForm", chooseFile))
            Next
        Finally
            CM_License = license
            main.Dispose()
            StartAndDiaryTests.DropMain()
        End Try
        Dim clients As IEnumerable(Of String) = Dac.ExecuteDataTable("SELECT CS.CLIENTID, CS.[Name], C.[1Address1], C.[1Postcode], CS.UTR, CS.NINO, CS.RegisteredNo FROM CLIENTSTORE CS INNER JOIN Contact C ON C.Clientno = CS.Refno ORDER BY CS.Refno", Nothing).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))
        Assert.Equal({"LAN01|Mrs Ann Smith|1 High Street|LS1 1AA|1234567890|AB123456C|", "LAN02|Widget Makers Ltd|2 Mill Lane|YO1 2BB|2345678901||01234567",
                      "CT01|Mr Bob Jones|3 Church Road|BS1 3CC|3456789012|CD234567D|", "CT02|Green Gardens Ltd|4 Park Avenue|BA1 4DD|4567890123||07654321"}, clients)
    End Sub

End Class
