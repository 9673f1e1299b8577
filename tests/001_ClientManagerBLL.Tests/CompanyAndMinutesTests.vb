Imports System.Windows.Forms
Imports ClientManager_BLL
Imports DAC_DAL
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' A company's officers, contact flags, dividends and addresses as the register and the minutes read
''' and write them, on the run's database made from the schema (DataFolder).
''' </summary>
<Collection("Data folder")>
Public Class CompanyAndMinutesTests

    Private ReadOnly m_Data As DataFolder

    Public Sub New(ByVal data As DataFolder)
        m_Data = data
    End Sub

    ''' <summary>Runs the work while a timer closes each message box it shows, and tells how many there were.</summary>
    Private Shared Function MessageBoxesDuring(work As Action) As Integer
        Dim shown As Integer
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType().Name.Contains("MessageBox")).ToList()
                                            shown += 1
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            work()
        End Using
        Return shown
    End Function

    ' An LLP's member is its only officer in the register and the minutes; a director row of the LLP neither
    ' repeats the member nor adds an empty officer.
    <Fact>
    Public Sub LlpOfficersHoldEachMemberOnce()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (5701, 'LLP55', 'Partners LLP', 'LLP')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, OfficerTypeID, PersonName, IsCorporation, DateAppointed) VALUES (5701, 5702, 4, 'Mary Member', 0, #2024-01-02#)")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, OfficerTypeID, PersonName, IsCorporation, DateAppointed) VALUES (5701, 5703, 1, 'Dan Director', 0, #2024-01-03#)")

        Dim oComp As Company = Nothing
        MessageBoxesDuring(Sub() oComp = New CoSecCoordinator().getCompanyDetails(5701))

        Assert.Equal({"Mary Member"}, oComp.Officers.Select(Function(o) o.OfficerName))
    End Sub

    ' The company's "private address changed" flag is kept when it is saved with no private postcode.
    <Fact>
    Public Sub ContactAddressChangeFlagIsSavedWithoutAPostcode()
        Dim oContact As New ContactBLL
        oContact.AddBlank(5711)
        Dim tbl As ClientManager_DAL.ds_ClientManager.ContactDataTable = oContact.GetBy_ClientNo(5711)
        tbl(0).padd_cosec_change = True
        Assert.Equal(1, oContact.Update(tbl(0)))
        Assert.True(oContact.GetBy_ClientNo(5711)(0).padd_cosec_change)

        Dim newRow As ClientManager_DAL.ds_ClientManager.ContactRow = tbl.NewContactRow()
        newRow.Clientno = 5712
        newRow.padd_cosec_change = True
        oContact.Add(newRow)
        Assert.True(oContact.GetBy_ClientNo(5712)(0).padd_cosec_change)
    End Sub

    ' Dividends saved without a holders date or a description still go into the minutes, as do those after them.
    <Fact>
    Public Sub MinutesListDividendsSavedWithoutAHoldersDate()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (5721, 'DIV55', 'Dividends Ltd', 'Company Limited by Shares')")
        Dac.ExecNonQuery("INSERT INTO CoShareCapital (ref_no, client_no, [Class], [Currency], NominalValue, Share_Type) VALUES (5722, 5721, 'Ordinary', 'GBP', 1, '1')")
        Dac.ExecNonQuery("INSERT INTO Dividends (client_no, dividendtype, paymentdate, TaxRate, TotalRate, Signedby) VALUES (5721, 5722, #2024-03-01#, 0, 100, 'Dan')")
        Dac.ExecNonQuery("INSERT INTO Dividends (client_no, dividendtype, DescriptionofDiv, Holdersat, paymentdate, TaxRate, TotalRate, Signedby) VALUES (5721, 5722, 'Final', #2024-05-31#, #2024-06-01#, 0, 200, 'Dan')")

        Dim oMeeting As New Meeting
        Dim shown As Integer = MessageBoxesDuring(Sub()
                                                      oMeeting.setCompany(New CoSecCoordinator().getCompanyDetails(5721))
                                                      oMeeting.setEvents(#1/1/2024#, #12/31/2024#, False, False, True, False, False)
                                                  End Sub)

        Assert.Equal(0, shown)
        Assert.Equal({100.0, 200.0}, oMeeting.DividendsPaid.OrderBy(Function(d) d.PaymentDate).Select(Function(d) d.TotalRate))
        Assert.Equal(2, oMeeting.CompanyDetails.DividendsList.Count)
    End Sub

    ' A trust's minutes and letters take its first address as the business address and its third as its home.
    <Fact>
    Public Sub TrustMinutesTakeTheThirdAddressAsHome()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (5731, 'TRU55', 'Family Trust', 'Trust')")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo, [1Address1], [2Address1], [3Address1]) VALUES (5731, '1 Trade Street', '2 Bill Lane', '3 Home Road')")

        Dim oMeeting As New Meeting
        Dim oMinutes As MinuteDetails = Nothing
        MessageBoxesDuring(Sub()
                               oMeeting.setCompany(New CoSecCoordinator().getCompanyDetails(5731))
                               oMinutes = New MinuteDetails(oMeeting)
                               oMinutes.SetBookmarksForAClient()
                           End Sub)

        Dim valueOf = Function(name As String) oMinutes.BookmarkValues(Array.IndexOf(oMinutes.Bookmarks, name))
        Assert.Equal("1 Trade Street", valueOf("BusinessAddress1"))
        Assert.Equal("2 Bill Lane", valueOf("BillingAddress1"))
        Assert.Equal("3 Home Road", valueOf("HomeAddress1"))
    End Sub

    ' Minutes whose fields lack the \* MERGEFORMAT switch (as simple fields or as field codes) before a section
    ' marker drop their empty resignations section and write their appointments block once for each of two.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub MinutesOfFieldsWithoutTheFormatSwitchKeepTheirSections(ByVal bFieldCodes As Boolean)
        Dim iRefno As Integer = If(bFieldCodes, 5765, 5760)
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (" & iRefno & ", 'MIN" & iRefno & "', 'Minutes Ltd', 'Company Limited by Shares')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, OfficerTypeID, PersonName, IsCorporation, DateAppointed) VALUES (" & iRefno & ", " & iRefno + 1 & ", 1, 'Ann Able', 0, #2024-02-01#), (" & iRefno & ", " & iRefno + 2 & ", 1, 'Ben Baker', 0, #2024-03-01#)")
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "minutes-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(sFolder)
        Dim sOldDocuments As String = System_InfoBLL.MinutesDocumentsPath
        Try
            Dim sTemplate As String = IO.Path.Combine(sFolder, "Board.docx")
            DataLayerJobTests.WriteTemplate(sTemplate, bFieldCodes, {
                Tuple.Create("Minutes of ", "BusinessName", False),
                Tuple.Create("", "resignationStart", True),
                Tuple.Create("Resigned ", "resignedName", True),
                Tuple.Create("", "resignationEnd", True),
                Tuple.Create("", "appointmentStart", True),
                Tuple.Create("", "appointmentRepeatOn", True),
                Tuple.Create("Appointed ", "appointedName", False),
                Tuple.Create("", "appointmentRepeatOff", True),
                Tuple.Create("", "appointmentEnd", True),
                Tuple.Create("Signed", CStr(Nothing), False)})
            System_InfoBLL.MinutesDocumentsPath = sFolder
            ClsUser.SetDetails("ADMINISTRATOR")
            Dim oMeeting As New Meeting
            Dim sMinutes As String = Nothing
            Assert.Equal(0, MessageBoxesDuring(Sub()
                                                   oMeeting.setCompany(New CoSecCoordinator().getCompanyDetails(iRefno))
                                                   oMeeting.setEvents(#1/1/2024#, #12/31/2024#, True, False, False, False, False)
                                                   sMinutes = New CoSecCoordinator().RecordMinutesNoSave(oMeeting, sTemplate)
                                               End Sub))

            Using minutes As WordprocessingDocument = WordprocessingDocument.Open(sMinutes, False)
                Assert.Equal({"Minutes of Minutes Ltd", "Appointed Ann Able", "Appointed Ben Baker", "Signed"}, minutes.MainDocumentPart.Document.Body.Elements(Of W.Paragraph)().Select(Function(p) String.Concat(p.Descendants(Of W.Text)().Select(Function(t) t.Text))))
            End Using
        Finally
            System_InfoBLL.MinutesDocumentsPath = sOldDocuments
            IO.Directory.Delete(sFolder, True)
        End Try
    End Sub

    ' An officer row saved with no consent-to-act value keeps its changes, and consent is stored as not given.
    <Fact>
    Public Sub OfficerSavedWithNoConsentValueKeepsItsChanges()
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CVOfficerID, CompanyID, OfficerRefno, OfficerTypeID, PersonName, Occupation) VALUES (5741, 5740, 5742, 2, 'Ann Lee', 'Clerk')")
        Dim oOfficers As New CVOfficersBLL
        Dim row As ClientManager_DAL.ds_ClientManager.CVOfficersRow = oOfficers.GetBy_CVOfficerID(5741)(0)
        row.Occupation = "Accountant"
        row.SetConsentToActNull()

        Assert.Equal(0, oOfficers.Update(row))
        row = oOfficers.GetBy_CVOfficerID(5741)(0)
        Assert.Equal("Accountant", row.Occupation)
        Assert.False(row.ConsentToAct)
    End Sub

    ' The fields of an officer's changes marked filed take today's date, which the database reads as a date.
    <Fact>
    Public Sub OfficerChangesMarkedFiledAreDatedToday()
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CVOfficerID, CompanyID, OfficerRefno, OfficerTypeID, PersonName, Name_DataChanged, Occupation_DataChanged) VALUES (5745, 5740, 5746, 2, 'Dan Day', -1, -1)")

        Assert.NotEqual(-10, New CVOfficersBLL().bo_Update_OfficerChanges(5745, "Name,Occupation"))
        Assert.Equal(1, Dac.ExecScalar("SELECT Count(*) FROM CVOfficers WHERE CVOfficerID = 5745 AND Name_Filed AND Name_DateFiled BETWEEN Date() AND Date() + 1 AND Occupation_DateFiled BETWEEN Date() AND Date() + 1"))
    End Sub

    ' Removing an officer while another user holds the database is reported, not taken as done; once the lock goes,
    ' the removal takes the officer with its link (plain and PSC forms alike).
    <Fact>
    Public Sub OfficerRemovalRefusedByAnotherUsersLockIsReported()
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CVOfficerID, CompanyID, OfficerRefno, OfficerTypeID, PersonName) VALUES (5751, 5750, 5752, 2, 'Rob Gone'), (5753, 5750, 5754, 9, 'Pat Gone')")
        Dac.ExecNonQuery("INSERT INTO LinkManagement (RefNo, Link_Ref_ID, ClientNo, AssosiateClientID, DescriptionOfAss, CVOfficerID) VALUES (5755, 5755, 5750, '5752', 'Director', 5751)")
        Dim oOfficers As New CVOfficersBLL
        Using m_Data.OtherUserWriting()
            Assert.ThrowsAny(Of Exception)(Sub() oOfficers.RemoveOfficer(5751))
            Assert.ThrowsAny(Of Exception)(Sub() oOfficers.RemoveOfficer(5753, 5754, 5750, "PSC"))
        End Using

        oOfficers.RemoveOfficer(5751)
        oOfficers.RemoveOfficer(5753, 5754, 5750, "PSC")
        Assert.Equal(0, Dac.ExecScalar("SELECT Count(*) FROM CVOfficers WHERE CompanyID = 5750"))
        Assert.Equal(0, Dac.ExecScalar("SELECT Count(*) FROM LinkManagement WHERE CVOfficerID = 5751"))
    End Sub

    ' A director whose stored record carries no corporate flag is compared with Companies House's as an individual,
    ' residential address and all.
    <Fact>
    Public Sub OfficerWithNoCorporateFlagIsComparedAsAnIndividual()
        Dim own As New AR_Officer With {.OfficerName = "LEE", .OfficerForename = "ANN", .OfficerType = "Director", .ResidentialPremise = "1 Home Road"}
        Dim ch As New AR_Officer With {.OfficerName = "LEE", .OfficerForename = "ANN", .OfficerType = "Director", .OfficerIsCorporate = "FALSE", .ResidentialPremise = "2 Other Road"}

        Assert.Equal(1, New AR_LoadData().Compare_Officers(own, ch))
    End Sub
End Class
