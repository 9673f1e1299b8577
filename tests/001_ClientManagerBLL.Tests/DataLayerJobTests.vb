Imports ClientManager_BLL
Imports ClientManager_BLL.ImportStuff
Imports DAC_DAL
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' The business layer's jobs that rest on the Access engine's reading of their SQL and on the rows a new
''' database ships with, on the run's database made from the schema (DataFolder).
''' </summary>
<Collection("Data folder")>
Public Class DataLayerJobTests

    Private ReadOnly m_Data As DataFolder

    Public Sub New(ByVal data As DataFolder)
        m_Data = data
        ClsUser.SetDetails("ADMINISTRATOR")
    End Sub

    ' An imported client leaves its Yes/No columns unset: stored as No, it shows in the client list and the export,
    ' whose sole trader's name joins its parts with +.
    <Fact>
    Public Sub ImportedClientShowsInTheClientListAndTheExport()
        Dim importer As New clsImporter
        importer.SetMapArray(New List(Of Integer) From {0, 37, 46, 1})
        Dim fields As String() = Nothing
        Assert.True(importer.ValidateMapping("IMP18,business,sole trade,Imported Trader", fields, 1))
        importer.ValidateFields(fields, 1)
        importer.ImportClientMapped(fields, "")

        Dim list As DataTable = New ClientStoreBLL().bo_GetAllClientStoreDataDisplay2("", False, True)
        Assert.Contains("IMP18", list.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("CLIENTID"))))
        Dac.ExecNonQuery("UPDATE CLIENTSTORE SET [TYPE] = 'Sole Trader', Forename = 'Ann', Surname = 'Lee', BNAME = 'Lee Books' WHERE CLIENTID = 'IMP18'")
        Dim export As DataTable = New ClientStoreBLL().GetAllClientsForExport("CS.CLIENTID = 'IMP18'")
        Assert.Equal("Ann Lee(Lee Books)", export.Rows(0)("TraderName"))
    End Sub

    ' A client's communications list (its SQL names the communication's [DocPath]) loads, and Include Closed has a
    ' Closed status to leave out.
    <Fact>
    Public Sub CommunicationsListLoadsAndClosedIsAStatus()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (1801, 'COM18', 'Comms Ltd')")
        Dac.ExecNonQuery("INSERT INTO COMMUNICATIONS (ClientNo, [STAFF], DATEOFCOMM, SUBJECT, [STATUS]) VALUES (1801, 'ADMINISTRATOR', #2025-03-04#, 'Open letter', 'Open'), (1801, 'ADMINISTRATOR', #2025-03-05#, 'Old letter', 'Closed')")
        Dim bErrored As Boolean
        Assert.Equal(2, clsCommunicationFactory.GetCommunicationsForDisplay(1801, bErrored).Rows.Count)
        Assert.False(bErrored)
        Dim open As DataTable = clsCommunicationFactory.GetCommunicationsForUser("ADMINISTRATOR", "C.CLIENTNo = 1801 AND C.[Status] <> 'closed'", 10, 0, 0)
        Assert.Equal("Open letter", open.Rows.Cast(Of DataRow).Single()("SUBJECT"))
        Assert.Contains("Closed", clsOptionsManager.GetLookupList("SCS").Select(Function(x) x.Description))
    End Sub

    ' A group's OpenSpace credentials choice (none, own, group) is kept as it was saved.
    <Fact>
    Public Sub GroupCredentialsChoiceIsKept()
        Dim permissions As New clsModulePermissions
        permissions.LoadByGroup(1)
        permissions.UseCredentials = eOpenSpaceCredentials.Group
        permissions.Save()
        Dim saved As New clsModulePermissions
        saved.LoadByGroup(1)
        Assert.Equal(eOpenSpaceCredentials.Group, saved.UseCredentials)
    End Sub

    ' A new database offers each product job by its client's kind, and a job a product adds by its number (CT600 is
    ' 6) is that product's.
    <Fact>
    Public Sub ProductJobsAreOfferedAndAddedByTheirNumbers()
        Dim forCompanies As List(Of String) = clsServiceManager.GetServiceItemListNotUsedByClient(0, ServiceItemFor.Companies).Select(Function(x) x.ServiceName).ToList()
        Assert.Superset(New HashSet(Of String) From {"SA800", "SA900", "AP", "P11D", "CT600", "Payroll", "Company Secretarial", "Accounts Plus", "VAT"}, New HashSet(Of String)(forCompanies))
        Assert.DoesNotContain("SA100", forCompanies)
        Assert.Contains("SA100", clsServiceManager.GetServiceItemListNotUsedByClient(0, ServiceItemFor.Individuals).Select(Function(x) x.ServiceName))

        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], GUIDCT) VALUES (1802, 'CT18', 'Tax Ltd', 'Company Limited by Shares', 'CT-GUID-18')")
        Assert.True(clsServiceManager.AddLanviriaService("CT600", "CT-GUID-18", "31/03/2026") > 0)
        Assert.Equal("CT600", clsServiceManager.GetServiceItemListUsedByClient(1802).Single().ServiceName)
    End Sub

    ' A client's linked document is listed with its file's icon, and the Documents tab has no warning to
    ' give.
    <Fact>
    Public Sub LinkedDocumentIsListedWithItsIcon()
        Dim document As String = IO.Path.GetTempFileName()
        Try
            Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (1804, 'DOC18', 'Docs Ltd')")
            Dac.ExecNonQuery("INSERT INTO PDFLINK (ClientNo, Description, [path]) VALUES (1804, 'Engagement letter', '" & document & "')")
            Dim errored As Boolean
            Dim links As List(Of ClsPDFItems) = New ClsPDF().GetPDFLinks(1804, errored)
            Assert.False(errored)
            Assert.NotNull(links.Single().iIcon)
        Finally
            IO.File.Delete(document)
        End Try
    End Sub

    ' A client's details read in one pass name a sole trader by its business (the type's alias is used again).
    <Fact>
    Public Sub SoleTradersDetailsTakeItsBusinessName()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], BNAME) VALUES (1803, 'ST18', 'Ann Lee', 'sole trader', 'Lee Books')")
        Dim client As New clsClient
        client.setCompanyDetails(1803)
        Assert.Equal("Lee Books", client.ClientName)
    End Sub

    ' A timesheet entry's rate is the grade's rate on or before the entry's date (passed as text).
    <Fact>
    Public Sub TimesheetRateIsTheGradesRateAtTheEntrysDate()
        Dac.ExecNonQuery("INSERT INTO JobRateGrade (grade_id, job_id, rate_name) VALUES (18, 8, 'Standard')")
        Dac.ExecNonQuery("INSERT INTO ChargeOutRate (amount, Grade_ID, rate_date, rate_name) VALUES (100, 18, #2024-01-01#, 'Standard'), (120, 18, #2025-06-01#, 'Standard')")
        Dim grade As New Grade(0, 18, "Senior", Date.Today)
        Assert.Equal(100.0, grade.getRateAmount(New clsServiceItem(8), #5/1/2025#))
    End Sub

    ' Pass All confirms the user's week and logs the entries it changed.
    <Fact>
    Public Sub PassAllConfirmsTheWeekAndLogsIt()
        Dac.ExecNonQuery("INSERT INTO timesheetbuildup (staff, datesheet, new_datesheet, billed, confirm) VALUES ('PASS18', #2025-03-04#, #2025-03-04#, 0, 0)")
        Call New TimesheetCoordinator().ModifyTimesheetsStatus("PASS18", #3/3/2025#, #3/9/2025#, True)
        Assert.Equal("True", Dac.ExecScalarString("SELECT confirm FROM timesheetbuildup WHERE staff = 'PASS18'"))
        Assert.Equal(1, Dac.ExecScalar("SELECT Count(*) FROM timesheetbuilduplog WHERE staff = 'PASS18'"))
    End Sub

    ' Pass All refused while another user is writing leaves nothing of its own open: a client is deleted afterwards.
    <Fact>
    Public Sub PassAllRefusedByAnotherUsersLockLeavesLaterJobsWorking()
        Dac.ExecNonQuery("INSERT INTO timesheetbuildup (staff, datesheet, new_datesheet, billed, confirm) VALUES ('LOCK18', #2025-03-04#, #2025-03-04#, 0, 0)")
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (5818, 'DEL58', 'Gone Ltd')")
        Try
            Using m_Data.OtherUserWriting()
                Assert.ThrowsAny(Of Exception)(Sub() Call New TimesheetCoordinator().ModifyTimesheetsStatus("LOCK18", #3/3/2025#, #3/9/2025#, True))
            End Using
            Assert.Equal("False", Dac.ExecScalarString("SELECT confirm FROM timesheetbuildup WHERE staff = 'LOCK18'"))

            Assert.True(New clsArchive With {.lClientRefno = 5818}.DeleteClient())
            Assert.Equal(0, Dac.ExecScalar("SELECT Count(*) FROM CLIENTSTORE WHERE Refno = 5818"))
        Finally
            Dac.RollbackTrans()
        End Try
    End Sub

    ' A dividend is saved with its total rate.
    <Fact>
    Public Sub DividendIsSavedWithItsRates()
        Dim dividend As New ClsDividend.DividendPaid With {.ldivtype = 1, .ClientNo = 1804, .TaxRate = 10, .TotalRate = 2.5, .PaymentDate = #4/1/2025#, .Holdexdate = #3/1/2025#, .Signedby = "Ann Lee", .ExtraText = "", .DescriptionofDiv = "Interim"}
        Call New ClsDividendData().InsertDividendsDetails(dividend)
        Assert.Equal(2.5, Dac.ExecScalarvalue("SELECT TotalRate FROM Dividends WHERE client_no = 1804"))
    End Sub

    ' The PSC log lists the company's and its officers' statements by their dates.
    <Fact>
    Public Sub PscLogListsStatementsByDate()
        Dac.ExecNonQuery("INSERT INTO PSC_QuantificationStatements (PSCType, StatementOrdinal, ConditionOrdinal, ConditionType, Statement) VALUES (1, 1, 8, 1, 'No registrable person')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CVOfficerID, CompanyID, OfficerTypeID, PersonName) VALUES (1805, 1805, 9, 'Ann Lee')")
        Dac.ExecNonQuery("INSERT INTO PSC_QuantificationStatementLog (CompanyRefNo, CVOfficerRefNo, PSCType, StatementOrdinal, ConditionOrdinal, ConditionType, DateFrom) VALUES (1805, 0, 1, 1, 8, 1, #2025-02-01#), (0, 1805, 1, 1, 8, 1, #2024-02-01#)")
        Dim bErrored As Boolean = True
        Dim log As DataTable = clsConditionManager.GetPSCHistory(1805, bErrored)
        Assert.False(bErrored)
        Assert.Equal({"Ann Lee", "Company Statement"}, log.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("OfficerName"))))
    End Sub

    ' The diary's approaching deadlines, read when none is due and again after one is added, merge (Approaching
    ' keeps its type).
    <Fact>
    Public Sub DiaryReadsMergeWhetherEmptyOrNot()
        Dim shown As DataTable = clsTaskManager.GetTaskSyncSet(Date.Now.AddYears(1))
        Dac.ExecNonQuery("INSERT INTO Deadlines (Deadline, DeadlineDate, [Type], [Timestamp]) VALUES ('File accounts', #" & Date.Today.AddDays(3).ToString("yyyy-MM-dd") & "#, 'deadline', #" & Date.Today.AddYears(2).ToString("yyyy-MM-dd") & "#)")
        Dim synced As DataTable = clsTaskManager.GetTaskSyncSet(Date.Now.AddYears(1))
        shown.Merge(synced, False)
        Assert.Equal(-1, shown.Rows.Cast(Of DataRow).Single()("Approaching"))
    End Sub

    ' An OpenSpace password kept in the plain column (saved while encryption failed) is read, so a save keeps it.
    <Fact>
    Public Sub PlainOpenSpacePasswordIsRead()
        Dac.ExecNonQuery("INSERT INTO Sys_ModulePermissions (Group_Ref_No, OpenSpacePassword) VALUES (5801, 'Secret57')")
        Dim permissions As New clsModulePermissions
        permissions.LoadByGroup(5801)
        Assert.Equal("Secret57", permissions.OpenSpacePassword)
    End Sub

    ' A grade whose record number differs from its Grade_ID is in use when a user has that Grade_ID.
    <Fact>
    Public Sub GradeUsedByItsGradeIdIsInUse()
        Dac.ExecNonQuery("INSERT INTO Grade (Ref_No, Grade_ID, Grade_Name) VALUES (5802, 5803, 'Partner 57')")
        Dac.ExecNonQuery("INSERT INTO SYS_USER (RefNo, Code, grade_ID) VALUES (5804, 'GR57', 5803)")
        Dim grade As New clsGrade
        grade.Load(5802, Nothing)
        Assert.True(clsOptionsManager.GradeIsUsed(grade))
    End Sub

    ' An appointment form for a person whose appointment was filed and then changed again clears the changed flag.
    <Fact>
    Public Sub RefiledAppointmentClearsItsChangedFlag()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (5805, 'PSC57', 'Psc Ltd')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CVOfficerID, CompanyID, OfficerRefno, OfficerTypeID, PersonName, Appointed_Filed, Appointed_DataChanged) VALUES (5806, 5805, 5807, 9, 'Ann Lee', -1, -1)")
        Assert.True(clsPSCChangeManager.UpdateTHIS_PSCs_ChangeFlags(5807, 5806, False, "PSC01", True, 0))
        Assert.False(CBool(Dac.ExecScalar("SELECT Appointed_DataChanged FROM CVOfficers WHERE CVOfficerID = 5806")))
    End Sub

    ' A letter's Title field holds the client's title.
    <Fact>
    Public Sub MergedTitleIsTheClientsTitle()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], Title, Forename, Surname) VALUES (5808, 'TTL57', 'Ann Lee', 'Individual', 'Dr', 'Ann', 'Lee')")
        Dim client As New clsClient
        client.setCompanyDetails(5808)
        Dim letter As New MailMergeDocument
        Call New clsMailMerge().SetBookmarksClient(client, letter)
        Assert.Equal("Dr", letter.BookmarkValues(56))
    End Sub

    ' A trust's letter takes its first address as the business address, its second as billing and its third as its home.
    <Fact>
    Public Sub TrustLetterTakesTheThirdAddressAsHome()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (6429, 'TRU64', 'Family Trust', 'Trust')")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo, [1Address1], [2Address1], [3Address1]) VALUES (6429, '1 Trade Street', '2 Bill Lane', '3 Home Road')")
        Dim client As New clsClient
        client.setCompanyDetails(6429)
        Dim letter As New MailMergeDocument
        Call New clsMailMerge().SetBookmarksClient(client, letter)
        Assert.Equal({"1 Trade Street", "2 Bill Lane", "3 Home Road"}, {letter.BookmarkValues(2), letter.BookmarkValues(13), letter.BookmarkValues(35)})
    End Sub

    ' A VAT program made as its callers make it, with no assessment, refuses a save with False.
    <Fact>
    Public Sub VatSaveWithoutAnAssessmentIsRefused()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], VATNo) VALUES (6530, 'VAT65', 'Vat Ltd', 'Company Limited By Shares', '123456789')")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo, [1Address1]) VALUES (6530, '1 Vat Street')")
        Assert.False(New clsProgramVAT().Save(6530))
    End Sub

    ''' <summary>Writes a template of one paragraph per item: its leading text, its merge field (Nothing: none) and whether
    ''' the field has the \* MERGEFORMAT switch; the fields as simple fields or as field codes.</summary>
    Friend Shared Sub WriteTemplate(ByVal sTemplate As String, ByVal bFieldCodes As Boolean, ByVal paragraphs As IEnumerable(Of Tuple(Of String, String, Boolean)))
        ' A merge field as Word writes one, with the \* MERGEFORMAT switch or without it.
        Dim MergeField = Function(sName As String, bSwitch As Boolean) As DocumentFormat.OpenXml.OpenXmlElement()
                             Dim sInstruction As String = " MERGEFIELD " & sName & " " & If(bSwitch, "\* MERGEFORMAT ", "")
                             Dim shown As New W.Run(New W.Text("«" & sName & "»"))
                             If Not bFieldCodes Then
                                 Return {New W.SimpleField(shown) With {.Instruction = sInstruction}}
                             End If
                             Return {New W.Run(New W.FieldChar With {.FieldCharType = W.FieldCharValues.Begin}),
                                     New W.Run(New W.FieldCode(sInstruction)),
                                     New W.Run(New W.FieldChar With {.FieldCharType = W.FieldCharValues.Separate}),
                                     shown,
                                     New W.Run(New W.FieldChar With {.FieldCharType = W.FieldCharValues.End})}
                         End Function
        Using template As WordprocessingDocument = WordprocessingDocument.Create(sTemplate, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            Dim body As New W.Body
            For Each item In paragraphs
                Dim paragraph As New W.Paragraph
                If item.Item1 <> "" Then paragraph.Append(New W.Run(New W.Text(item.Item1) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}))
                If item.Item2 IsNot Nothing Then paragraph.Append(MergeField(item.Item2, item.Item3))
                body.Append(paragraph)
            Next
            template.AddMainDocumentPart().Document = New W.Document(body)
        End Using
    End Sub

    ' A letter whose data fields lack the \* MERGEFORMAT switch (as simple fields or as field codes) has them
    ' filled and loses its section marker paragraphs; its appointments section is dropped when there are none, and
    ' its repeated block is written once for each of two.
    <Theory>
    <InlineData(False, False)>
    <InlineData(False, True)>
    <InlineData(True, False)>
    <InlineData(True, True)>
    Public Sub MergeOfFieldsWithoutTheFormatSwitchKeepsItsSections(ByVal bFieldCodes As Boolean, ByVal bAppointed As Boolean)
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "merge-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(sFolder)
        Try
            Dim sTemplate As String = IO.Path.Combine(sFolder, "Letter.docx")
            ' Each paragraph: its leading text, its field (Nothing: none) and whether the field has the switch.
            Dim paragraphs As New List(Of Tuple(Of String, String, Boolean)) From {
                Tuple.Create("Dear ", "Title", False),
                Tuple.Create("", "appointmentStart", True),
                Tuple.Create("", "appointmentRepeatOn", True),
                Tuple.Create("Appointed ", "appointedName", False),
                Tuple.Create("", "appointmentRepeatOff", True),
                Tuple.Create("", "appointmentEnd", True),
                Tuple.Create("Yours", CStr(Nothing), False)}
            WriteTemplate(sTemplate, bFieldCodes, paragraphs)

            Dim letter As New MailMergeDocument With {.AppointedOfficers = bAppointed}
            letter.ListOfAppointedOfficers = New List(Of Officer) From {New Officer, New Officer}
            letter.SetBookMark("Title", "Dr", 56)
            Dim sLetter As String = New clsMailMerge().ProcessBookMarks(letter, sTemplate, sFolder)

            Dim expected As New List(Of String) From {"Dear Dr", "Yours"}
            If bAppointed Then expected.InsertRange(1, {"Appointed «appointedName»", "Appointed «appointedName»"})
            Using merged As WordprocessingDocument = WordprocessingDocument.Open(sLetter, False)
                Assert.Equal(expected, merged.MainDocumentPart.Document.Body.Elements(Of W.Paragraph)().Select(Function(p) String.Concat(p.Descendants(Of W.Text)().Select(Function(t) t.Text))))
            End Using
        Finally
            IO.Directory.Delete(sFolder, True)
        End Try
    End Sub

    ' The job lists by a client's kind read, and a job whose item has no fixed cost is added with none.
    <Fact>
    Public Sub JobListByKindReadsAndANonFixedJobHasNoFixedAmount()
        Assert.Contains("CT600", clsServiceManager.GetServiceItemList(ServiceItemFor.Companies).Select(Function(x) x.ServiceName))
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], GUIDCT) VALUES (5809, 'CT57', 'Fee Ltd', 'Company Limited by Shares', 'CT-GUID-57')")
        Dim lJob As Long = clsServiceManager.AddLanviriaService("CT600", "CT-GUID-57", "31/03/2026")
        Assert.Equal(0.0, New clsService(lJob).FixedAmount)
    End Sub

    ' A user's edited signature is saved.
    <Fact>
    Public Sub UsersSignatureIsSaved()
        Dim user As New clsSystemUser("ADMINISTRATOR")
        user.Signature = "Ann Lee, Partner"
        Assert.True(user.Save())
        Assert.Equal("Ann Lee, Partner", New clsSystemUser("ADMINISTRATOR").Signature)
    End Sub

End Class
