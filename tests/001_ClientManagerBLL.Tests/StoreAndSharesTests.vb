Imports ClientManager_BLL
Imports ClientManager_DAL
Imports DAC_DAL

''' <summary>
''' The client store's and the share register's jobs, on the run's database made from the schema
''' (DataFolder).
''' </summary>
<Collection("Data folder")>
Public Class StoreAndSharesTests

    Public Sub New(ByVal data As DataFolder)
        ClsUser.SetDetails("ADMINISTRATOR")
    End Sub

    ' A shareholder whose brought-forward holding was transferred away holds nothing at the made-up date and has no
    ' allotment date to leave on: the annual return's shareholder list still loads.
    <Fact>
    Public Sub ShareholderWithOnlyBroughtForwardDatesWhoLeftIsLoaded()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (5510, 'AR55', 'Mend Trading Ltd', 'company limited by shares'), (5511, 'SH55', 'Ann Lee', 'Individual')")
        Dac.ExecNonQuery("UPDATE CLIENTSTORE SET Surname = 'Lee', Forename = 'Ann' WHERE Refno = 5511")
        Dac.ExecNonQuery("INSERT INTO Contact (Clientno) VALUES (5511)")
        Dac.ExecNonQuery("INSERT INTO CoShareCapital (ref_no, client_no, [Class], [Currency], Share_Type) VALUES (5512, 5510, 'Ordinary', 'GBP', '1')")
        Dac.ExecNonQuery("INSERT INTO CoShareAllotment (client_no, Member_no, TypeofShare, NumberofShares, BFwdDateAllocated, Method) VALUES (5510, 5511, '5512', 100, #2019-04-01#, 0), (5510, 5511, '5512', -100, #2020-04-01#, 1)")

        Dim holders As List(Of AR_Shareholder) = New AR_LoadData().Load_ShareholdersFromCosec(5510, #3/31/2025#)

        Assert.NotEmpty(holders)
        Assert.All(holders, Sub(h) Assert.Equal(0, h.NumberHeld))
    End Sub

    ' A corporate person added with a mobile number and a description keeps both, each in its own column.
    <Fact>
    Public Sub CorporatePersonKeepsItsDescription()
        Dim row As ds_ClientManager.CLIENTSTORERow = New ds_ClientManager.CLIENTSTOREDataTable().NewCLIENTSTORERow()
        With row
            .REPID = Guid.NewGuid().ToString() : .NAME = "Mend Holdings Ltd" : .RegisteredNo = "05500001" : .CosecType = ""
            .TYPE = "Corporate" : .PlaceOfReg = "" : .GovLaw = "" : .LegalForm = "" : .EEA = False : .VisibleToClientManager = False
            .OfficerSurname = "" : .OfficerForename = "" : .CLIENTID = "MEND55"
            .Auth1_Text = "" : .Auth2_Text = "" : .Auth3_Text = "" : .Auth1_Value = "" : .Auth2_Value = "" : .Auth3_Value = ""
            .ASSIGNEDTO = "ADMINISTRATOR" : .UTYPE = "" : .STATUS = "Active"
            .MOBILE = "07700 900123" : .DESCRIPTION = "Holding company"
        End With
        Dim refNo As Integer = New ClientStoreBLL().InsertPersonCorporate(row)
        Assert.Equal("Holding company", Dac.ExecScalarString("SELECT [Description] FROM CLIENTSTORE WHERE Refno = " & refNo))
    End Sub

    ' The upgrade links each partner of a partnership to its partner link: undated partners and a dated partner whose
    ' link was made on another day alike.
    <Fact>
    Public Sub UpgradeLinksEveryPartnerOfAPartnership()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (5520, 'PA55', 'Lee and Co', 'Partnership')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CVOfficerID, CompanyID, OfficerRefNo, OfficerTypeID, DateAppointed) VALUES (5521, 5520, 5531, 6, #2020-05-01#), (5522, 5520, 5532, 6, NULL), (5523, 5520, 5533, 6, NULL)")
        Dac.ExecNonQuery("INSERT INTO LinkManagement (RefNo, Link_Ref_ID, ClientNo, AssosiateClientID, DescriptionOfAss, DATELINKED) VALUES (5541, 5541, 5520, '5531', 'Partner', #2021-06-01#), (5542, 5542, 5520, '5532', 'Partner', #2021-06-01#), (5543, 5543, 5520, '5533', 'Partner', #2021-06-01#)")

        Call New ClsUpgradefix().UpdateLinkManagementWithOfficerIDForPartnerships(0)

        Dim links As DataTable = Dac.ExecDataTable("SELECT RefNo, CVOfficerID FROM LinkManagement WHERE ClientNo = 5520 ORDER BY RefNo")
        Assert.Equal({5521L, 5522L, 5523L}, links.Rows.Cast(Of DataRow).Select(Function(r) CLng(r("CVOfficerID"))))
    End Sub

    ' A share certificate's total paid is the sum of its allotments' amounts, pence and all.
    <Fact>
    Public Sub ShareCertificateTotalsKeepThePence()
        Dim cert As New ShareCertificate()
        cert.SetShareAllocation(New ClsShareAllocated.ShareAllotted With {.TotalPaid = 12.25, .AmountPayable = 0.25})
        cert.SetShareAllocation(New ClsShareAllocated.ShareAllotted With {.TotalPaid = 7.5, .AmountPayable = 0.5})
        Assert.Equal(19.75, cert.GetTotalPaid())
        Assert.Equal(0.75, cert.GetTotalPayable())
    End Sub

    ' A company's share certificates are its own: another company's certificate is not among them.
    <Fact>
    Public Sub AllShareCertificatesAreThoseOfTheOneCompany()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (5550, 'CE55', 'Cert One Ltd', 'company limited by shares'), (5551, 'CE56', 'Cert Two Ltd', 'company limited by shares'), (5552, 'SH56', 'Bob Hall', 'Individual')")
        Dac.ExecNonQuery("INSERT INTO CoShareCapital (ref_no, client_no, [Class], [Currency], Share_Type) VALUES (5553, 5550, 'Ordinary', 'GBP', '1'), (5554, 5551, 'Ordinary', 'GBP', '1')")
        Dac.ExecNonQuery("INSERT INTO sharecertificate (refno, client_no, cert_number, date_generated, filepath, signed_by) VALUES (5555, 5550, '1', #2024-01-02#, 'one.docx', '1'), (5556, 5551, '1', #2024-01-02#, 'two.docx', '1')")
        Dac.ExecNonQuery("INSERT INTO CoShareAllotment (client_no, Member_no, TypeofShare, NumberofShares, DateAllocated, Method, share_cert_id) VALUES (5550, 5552, '5553', 10, #2024-01-02#, 0, 5555), (5551, 5552, '5554', 20, #2024-01-02#, 0, 5556)")

        Dim certs As List(Of ShareCertificate) = New Company(5550L).GetAllShareCertificates(5550)

        Assert.Equal({5555L}, certs.Select(Function(c) c.Refno))
    End Sub

    ' A stored share class and the downloaded one that differ only in currency differ in the currency, and in
    ' nothing else.
    <Fact>
    Public Sub ShareClassesInTwoCurrenciesDifferInTheCurrency()
        Dim stored As New ClsShareList.ShareClass With {.sClass = "Ordinary", .sCurrency = "GBP", .NominalValue = 1, .Voting = "One vote per share"}
        Dim downloaded As New ClsShareList.ShareClass With {.sClass = "Ordinary", .sCurrency = "USD", .NominalValue = 1, .Voting = "One vote per share"}

        Assert.False(stored.Equals(downloaded))
        Dim difference As DownloadDifference = Assert.Single(stored.DownloadDifferences)
        Assert.Equal(Utility.ShareFields.Currency.ToString(), difference.FieldName)
        Assert.Equal("Currency", difference.Description)
        Assert.Equal({"GBP", "USD"}, {difference.CurrentValue, difference.DownloadValue})
    End Sub

End Class
