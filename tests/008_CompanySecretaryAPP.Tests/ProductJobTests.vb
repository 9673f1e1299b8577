Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The jobs of the suite's other products, added as the register's and the person form's job menus add them
''' (modServices.AddService), on the database of StartAndDiaryTests with one company client, C001. The products' own
''' databases are made from their shipped schemas in a folder of the test's own that the registry points at, as the
''' start script does, and the program's start joins them (clsClientM.SetUpDatabases). A product's licence is a row of
''' the test's own database.
''' </summary>
Public Class ProductJobTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Private ReadOnly m_Products As String = Path.Combine(Path.GetTempPath(), "products-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Settings As New List(Of String())
    Private ReadOnly m_Client As Long

    Public Sub New()
        Directory.CreateDirectory(m_Products)
        SchemaDatabase.Make(Path.Combine(m_Products, "keyaccounts.mdb"), "KeyAccounts", "026_XeroApiExampleTokenStores")
        For Each name As String In {"pscorporation", "pscorporationV3", "pstax2019", "psp11d2019", "PSTrusts2019"}
            SchemaDatabase.Make(Path.Combine(m_Products, name & ".mdb"), name)
        Next
        For Each key As String() In {({"AP 2010", "Controls", "DataPath"}), ({"CT", "Paths", "taxData"}), ({"Tax 2019", "Paths", "taxData"}),
                                     ({"P11D 2019", "Paths", "taxData"}), ({"Trusts 2019", "Paths", "taxData"})}
            m_Settings.Add({key(0), key(1), key(2), GetSetting(key(0), key(1), key(2), Nothing)})
            SaveSetting(key(0), key(1), key(2), m_Products & "/")
        Next
        ' As MDIMain's start does.
        clsClientM.SetUpDatabases("<DB_PASSWORD_A>", "<DB_PASSWORD_C>", "<DB_PASSWORD_A>", "<DB_PASSWORD_D>", "<DB_PASSWORD_E>", "<DB_PASSWORD_E>", "<DB_PASSWORD_E>")

        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, REPID) VALUES ('C001', 'Alpha Ltd', 'Company limited by shares', 'ADMINISTRATOR', 'Active', 0, 0, 'GUID-1')")
        m_Client = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C001'"))
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo, [1Address1], [3Address1]) VALUES (" & m_Client & ", '1 High St', '1 High St')")
        General_SelectedClient.RefNo = m_Client
        General_SelectedClient.RepID = "GUID-1"
        General_SelectedClient.ClientName = "Alpha Ltd"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each s As String() In m_Settings
            If s(3) Is Nothing Then DeleteSetting(s(0), s(1), s(2)) Else SaveSetting(s(0), s(1), s(2), s(3))
        Next
        Directory.Delete(m_Products, True)
        m_Data.Dispose()
    End Sub

    ''' <summary>The test's own licence row for the product, as the trial's: a number of clients and two weeks.</summary>
    Private Shared Sub Licence(product As OtherProduct, Optional number As Integer = 3)
        Dac.ExecNonQuery("INSERT INTO RegDetails ([Active], [Number], [Product], [ExpDate]) VALUES (-1, " & number & ", " & CInt(product) & ", #" & Date.Today.AddDays(14).ToString("MM/dd/yyyy") & "#)")
    End Sub

    Private Function ClientGuid(column As String) As String
        Return Dac.ExecScalarString("SELECT " & column & " FROM CLIENTSTORE WHERE Refno = " & m_Client)
    End Function

    Private Shared Function Rows(connection As String, database As LanviriaDatabase, sql As String) As List(Of DataRow)
        Return clsClientM.ExecuteTable2(connection, sql, database, Nothing).Rows.Cast(Of DataRow).ToList()
    End Function

    ' CT600: the job added from the register's menu and started writes the company's return into the Corporation Tax
    ' database under the client's CT GUID and starts with the stages of its default workflow.
    <Fact>
    Public Sub CorporationTaxJobWritesItsReturnAndStartsWithItsStages()
        Licence(OtherProduct.CT)
        Dim ct As clsServiceItem = clsServiceManager.GetServiceItem("CT600", True)
        Dac.ExecNonQuery("INSERT INTO DefaultDeadline (Deadline, Service, Days, [Type], Staff, DateKey) VALUES ('Computations', " & ct.RefNo & ", 0, 'Job Stage', 'Administrator', 0)")
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmCT600)(Sub(d) d.btn_Save.PerformClick(), Sub() modServices.AddService(register, Nothing, ct))
        End Using
        Dim job As clsService = clsServiceManager.GetServicesForClient(m_Client).Single()
        Assert.Equal("Computations", clsServiceManager.GetServiceJobStagesForClient(job).Single().Deadline)
        Dim company As DataRow = Rows(clsClientM.CTConnectionString, LanviriaDatabase.CT, "SELECT REPID, Client_ID, Company_Name FROM COMPANY").Single()
        Assert.Equal({ClientGuid("GUIDCT"), "C001", "Alpha Ltd"}, {company("REPID"), company("Client_ID"), company("Company_Name")})
    End Sub

    ' CT600: a started job, whose return the Corporation Tax database holds with a status for the job's period, can't
    ' be deleted: the program says so and the job stays (the status is found by the period Jet writes of the dates).
    <Fact>
    Public Sub StartedCorporationTaxJobCannotBeDeleted()
        Licence(OtherProduct.CT)
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmCT600)(Sub(d) d.btn_Save.PerformClick(), Sub() modServices.AddService(register, Nothing, clsServiceManager.GetServiceItem("CT600", True)))
        End Using
        Dim deleted As Boolean = True
        ' The one message, "The job cannot be deleted.", has an OK button only.
        Assert.Equal({"OK"}, DiaryCommsJobsTests.Answering("Yes", Sub() deleted = modServices.DeleteService(clsServiceManager.GetServicesForClient(m_Client).Single())))
        Assert.False(deleted)
        Assert.Single(clsServiceManager.GetServicesForClient(m_Client))
    End Sub

    ' CT600 (move): the job moved to a duplicate of the client belongs to it, with the client's CT GUID, which the
    ' program swaps in a transaction of its own while the client's row is written through another connection.
    <Fact>
    Public Sub CorporationTaxJobMovedToADuplicateTakesItsReturnWithIt()
        Licence(OtherProduct.CT)
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmCT600)(Sub(d) d.btn_Save.PerformClick(), Sub() modServices.AddService(register, Nothing, clsServiceManager.GetServiceItem("CT600", True)))
        End Using
        Dim guid As String = ClientGuid("GUIDCT")
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, REPID) VALUES ('C002', 'Alpha Ltd', 'Company limited by shares', 'ADMINISTRATOR', 'Active', 0, 0, 'GUID-2')")
        Dim duplicate As Long = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C002'"))
        Dim moved As Boolean
        DiaryCommsJobsTests.Answering("OK", Sub() moved = modServices.MoveService(m_Client, "Alpha Ltd", duplicate, "Alpha Ltd", clsServiceManager.GetServicesForClient(m_Client).Single().RefNo, False))
        Assert.True(moved)
        Assert.Empty(clsServiceManager.GetServicesForClient(m_Client))
        Assert.Single(clsServiceManager.GetServicesForClient(duplicate))
        Assert.Equal(guid, Dac.ExecScalarString("SELECT GUIDCT FROM CLIENTSTORE WHERE Refno = " & duplicate))
    End Sub

    ' Accounts Production: the job started writes the company and its accounts period into the Accounts Production
    ' database under the client's AP GUID, and the job's year is that period.
    <Fact>
    Public Sub AccountsProductionJobWritesTheCompanyForItsPeriod()
        Licence(OtherProduct.AP)
        Dim period As String = Nothing
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmAP)(Sub(d)
                                                    period = d.dtp_Start.Value.ToString("dd/MM/yyyy") & "-" & d.dtp_End.Value.ToString("dd/MM/yyyy")
                                                    d.btn_Save.PerformClick()
                                                End Sub, Sub() modServices.AddService(register, Nothing, clsServiceManager.GetServiceItem("AP", True)))
        End Using
        Assert.Equal(period, clsServiceManager.GetServicesForClient(m_Client).Single().Year)
        Dim company As DataRow = Rows(clsClientM.APConnectionString, LanviriaDatabase.AP, "SELECT e.REPID, c.Company_Name, c.Start_Date, c.Finish_Date FROM SYS_COMPANY c INNER JOIN SYS_COMPANYEXTRA e ON c.Refno = e.COMP_ID").Single()
        Assert.Equal({ClientGuid("GUIDAP"), "Alpha Ltd", period}, {company("REPID"), company("Company_Name"), CDate(company("Start_Date")).ToString("dd/MM/yyyy") & "-" & CDate(company("Finish_Date")).ToString("dd/MM/yyyy")})
    End Sub

    ' SA100: the job added from the person form writes the person and the return's first page, with the client's
    ' address, into the Tax database for the year chosen.
    <Fact>
    Public Sub PersonalTaxJobWritesThePersonAndTheReturnForTheYear()
        Licence(OtherProduct.Tax)
        Using person As New FrmPersonMaintain
            ClientJobTests.WithDialog(Of frmSA100)(Sub(d) d.btn_Save.PerformClick(), Sub() modServices.AddService(Nothing, person, clsServiceManager.GetServiceItem("SA100", True)))
        End Using
        Dim year As String = clsServiceManager.GetServicesForClient(m_Client).Single().Year
        Dim taxPerson As DataRow = Rows(clsClientM.TAXConnectionString, LanviriaDatabase.TAX, "SELECT p.REPID, p.TAXYEAR, r.AD1 FROM PERSONS p INNER JOIN [_TRN1_2019] r ON r.PERSONNO = p.RefNo").Single()
        Assert.Equal({ClientGuid("GUIDTAX"), year, "1 High St"}, {taxPerson("REPID"), CStr(taxPerson("TAXYEAR")), taxPerson("AD1")})
    End Sub

    ' P11D: with every employee the licence allows already in the P11D database, the job is refused with the licence
    ' limit form for P11D, and no job is added.
    <Fact>
    Public Sub P11DJobPastItsLicenceShowsTheLimitReached()
        Licence(OtherProduct.P11D, 1)
        clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.P11DConnectionString, "INSERT INTO PERSONS ([NAME]) VALUES ('One')", Nothing)
        clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.P11DConnectionString, "INSERT INTO PERSONS ([NAME]) VALUES ('Two')", Nothing)
        Dim product As String = Nothing
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmLicenseLimitReached)(Sub(d)
                                                                     product = d.lblProduct.Text
                                                                     d.btn_Close.PerformClick()
                                                                 End Sub, Sub() modServices.AddService(register, Nothing, clsServiceManager.GetServiceItem("P11D", True)))
        End Using
        Assert.Equal("P11D", product)
        Assert.Empty(clsServiceManager.GetServicesForClient(m_Client))
    End Sub

    ' Payroll: a monthly payroll job started adds the company to the payroll product's Company.ini (through the INI file
    ' functions of kernel32, which stubs/PrivateProfile stands in for) in the folder that %WINDIR%\LANVIRIA PAYROLL.INI
    ' names, and keeps its first pay date in the payroll link.
    <Fact>
    Public Sub PayrollJobAddsTheCompanyToThePayrollProduct()
        Licence(OtherProduct.Payroll)
        Dim payroll As String = Path.Combine(m_Products, "Payroll")
        Directory.CreateDirectory(payroll)
        File.WriteAllText(Path.Combine(payroll, "Company.ini"), "[Companies]" & vbCrLf & "NoCompanies=0" & vbCrLf)
        Dim firstPay As Date = StartMonthlyPayrollJob(payroll)
        Dim guid As String = ClientGuid("GUIDPAY")
        Assert.Equal({"[Companies]", "NoCompanies=1", "Company1=Alpha Ltd", "[Alpha Ltd]", "REPID=" & guid, "MONT=" & firstPay.ToString("dd/MM/yyyy")},
                     File.ReadAllLines(Path.Combine(payroll, "Company.ini")))
        Assert.Equal(firstPay, CDate(Dac.ExecuteDataTable("SELECT MontDate FROM PayrollLink WHERE GUIDPAY = '" & guid & "'", Nothing).Rows(0)(0)))
        Assert.EndsWith("Monthly", clsServiceManager.GetServicesForClient(m_Client).Single().Year)
    End Sub

    ' On a new payroll data folder, with no company count in its Company.ini yet, the job registers the
    ' company as the first.
    <Fact>
    Public Sub PayrollJobRegistersTheFirstCompanyOfANewPayrollFolder()
        Licence(OtherProduct.Payroll)
        Dim payroll As String = Path.Combine(m_Products, "Payroll")
        Directory.CreateDirectory(payroll)
        StartMonthlyPayrollJob(payroll)
        Assert.Contains("Company1=Alpha Ltd", File.ReadAllLines(Path.Combine(payroll, "Company.ini")))
    End Sub

    ''' <summary>
    ''' Starts a monthly payroll job for the client with %WINDIR%\LANVIRIA PAYROLL.INI naming the folder payroll as the
    ''' payroll product's data folder (the file is put back afterwards), and gives the first pay date the dialog held.
    ''' </summary>
    Private Function StartMonthlyPayrollJob(payroll As String) As Date
        Const INIPATH As String = "\LANVIRIA PAYROLL.INI"
        Dim oldIni As String = If(File.Exists(INIPATH), File.ReadAllText(INIPATH), Nothing)
        File.WriteAllText(INIPATH, "[Controls]" & vbCrLf & "DataPath=" & payroll.Replace("/", "\") & vbCrLf)
        Dim firstPay As Date
        Try
            Using register As New frm_CombRegister
                ClientJobTests.WithDialog(Of frmPayroll)(Sub(d)
                                                             d.cb_Monthly.Checked = True
                                                             firstPay = d.dtp_Monthly.Value.Date
                                                             d.btn_Save.PerformClick()
                                                         End Sub, Sub() modServices.AddService(register, Nothing, clsServiceManager.GetServiceItem("Payroll", True)))
            End Using
        Finally
            If oldIni Is Nothing Then File.Delete(INIPATH) Else File.WriteAllText(INIPATH, oldIni)
        End Try
        Return firstPay
    End Function

    ' A client updated in the products with no product identifiers given is written to none of them.
    <Fact>
    Public Sub ClientUpdatedWithNoProductIdentifiersGoesToNoProduct()
        Dim client As Object = New ClientStoreBLL().GetBy_RefNO(CInt(m_Client))
        Assert.Equal(0L, clsClientM.UpdateClient(client(0)))
        Assert.Empty(Rows(clsClientM.CTConnectionString, LanviriaDatabase.CT, "SELECT REPID FROM COMPANY"))
    End Sub

    ' Move: a practice job moved from the register to a duplicate of the client (backed up, as asked) belongs to the
    ' duplicate.
    <Fact>
    Public Sub JobMovedToADuplicateClientBelongsToIt()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, REPID) VALUES ('C002', 'Alpha Ltd', 'Company limited by shares', 'ADMINISTRATOR', 'Active', 0, 0, 'GUID-2')")
        Dim duplicate As Long = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C002'"))
        Dac.ExecNonQuery("INSERT INTO ServiceItems (ServiceName, Lanviria) VALUES ('Bookkeeping', 0)")
        clsServiceManager.AddNonLanviriaService(m_Client, "GUID-1", "2026", clsServiceManager.GetServiceItem("Bookkeeping", False))
        Dim job As clsService = clsServiceManager.GetServicesForClient(m_Client).Single()
        Dim asked As List(Of String) = DiaryCommsJobsTests.Answering("OK", Sub() Assert.True(modServices.MoveService(m_Client, "Alpha Ltd", duplicate, "Alpha Ltd", job.RefNo, False)))
        Assert.Equal(2, asked.Count)
        Assert.Empty(clsServiceManager.GetServicesForClient(m_Client))
        Assert.Equal(job.RefNo, clsServiceManager.GetServicesForClient(duplicate).Single().RefNo)
    End Sub

End Class
