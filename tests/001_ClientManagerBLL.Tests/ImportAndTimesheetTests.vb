Imports ClientManager_BLL
Imports ClientManager_BLL.ImportStuff
Imports DAC_DAL

''' <summary>
''' Jobs of the business layer (client import, the timesheet
''' summary of a past year, submission numbers, payroll periods), on the run's database made from
''' the schema (DataFolder).
''' </summary>
<Collection("Data folder")>
Public Class ImportAndTimesheetTests

    Public Sub New(ByVal data As DataFolder)
        ClsUser.SetDetails("ADMINISTRATOR")
    End Sub

    ' A company imported again, its PAYE district missing, takes district and reference from its
    ' "district/reference" column, and the run counts it as updated.
    <Fact>
    Public Sub ReimportedCompanySplitsItsPayeReferenceIntoTheMissingDistrict()
        Dim sLine As String = "PAYE55,business,ltd co.,Paye Test Ltd,123/AB456"
        Dim first As New clsImporter
        first.SetMapArray(New List(Of Integer) From {0, 37, 46, 1, 42})
        Dim fields As String() = Nothing
        Dim sJob As String = ""
        Assert.True(first.ValidateMapping(sLine, fields, 1))
        first.ImportClientMapped(fields, sJob)
        Dim lRefno As Long = CLng(Dac.ExecDataTable("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'PAYE55'").Rows(0)("Refno"))
        Dac.ExecNonQuery("UPDATE ClientCompanyFields SET PAYEDistrict = NULL, PAYERef = NULL WHERE ClientRefno = " & lRefno.ToString)

        Dim again As New clsImporter
        again.SetMapArray(New List(Of Integer) From {0, 37, 46, 1, 42})
        Assert.True(again.ValidateMapping(sLine, fields, 1))
        again.ImportClientMapped(fields, sJob)

        Dim ccf As DataRow = Dac.ExecDataTable("SELECT PAYEDistrict, PAYERef FROM ClientCompanyFields WHERE ClientRefno = " & lRefno.ToString).Rows(0)
        Assert.Equal("123", CStr(ccf("PAYEDistrict")))
        Assert.Equal("AB456", CStr(ccf("PAYERef")))
        Assert.Equal(1, again.UpdateCount)
    End Sub

    ' A person imported again, its NI number or UTR written with spaces as the first time, is found by them and
    ' not added a second time.
    <Theory>
    <InlineData("NIS1,person,,Ann,Lee,AB 12 34 56 C,1234567890")>
    <InlineData("UTRS1,person,,Ann,Lee,AB123456C,12345 67890")>
    Public Sub ReimportedPersonWithSpacedReferencesIsFoundAgain(ByVal sLine As String)
        ImportTwice(sLine, New List(Of Integer) From {0, 37, 46, 49, 50, 47, 36})

        Dim clients As DataTable = Dac.ExecDataTable("SELECT NINO, UTR FROM CLIENTSTORE WHERE CLIENTID = '" & sLine.Split(","c)(0) & "'")
        Assert.Equal(1, clients.Rows.Count)
        Assert.Equal("AB123456C", CStr(clients.Rows(0)("NINO")))
        Assert.Equal("1234567890", CStr(clients.Rows(0)("UTR")))
    End Sub

    ' A person imported again keeps the correspondence address line stored since (kept in the item3 fields for a
    ' person), while a line found blank there is filled from the file.
    <Fact>
    Public Sub ReimportedPersonKeepsTheStoredCorrespondenceAddress()
        Dim sLine As String = "ADR1,person,,Ann,Lee,1 High St,AB1 2CD"
        ImportTwice(sLine, New List(Of Integer) From {0, 37, 46, 49, 50, 15, 19},
                    Sub() Dac.ExecNonQuery("UPDATE Contact SET [3Address1] = '2 New Rd', [3Postcode] = NULL WHERE Clientno IN (SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'ADR1')"))

        Dim contact As DataRow = Dac.ExecDataTable("SELECT [3Address1], [3Postcode] FROM Contact WHERE Clientno IN (SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'ADR1')").Rows.Cast(Of DataRow).Single()
        Assert.Equal("2 New Rd", CStr(contact("3Address1")))
        Assert.Equal("AB1 2CD", CStr(contact("3Postcode")))
    End Sub

    ' An imported charity takes the company-secretarial type of its kind: an unincorporated one its own, an incorporated
    ' one that of a company limited by guarantee.
    <Theory>
    <InlineData("CHU1,charity,charity unic,Village Hall Fund", "Charity Unincorporated", "Charity Unincorporated")>
    <InlineData("CHI1,charity,charity inc,Village Hall Ltd", "Charity Incorporated", "Private Company Limited by Guarantee (no share cap)")>
    Public Sub ImportedCharityTakesTheCompanySecretarialTypeOfItsKind(ByVal sLine As String, ByVal sType As String, ByVal sCosec As String)
        Dim importer As New clsImporter
        importer.SetMapArray(New List(Of Integer) From {0, 37, 46, 1})
        Dim fields As String() = Nothing
        Assert.True(importer.ValidateMapping(sLine, fields, 1))
        importer.ImportClientMapped(fields, "")

        Dim client As DataRow = Dac.ExecDataTable("SELECT [TYPE], CosecType FROM CLIENTSTORE WHERE CLIENTID = '" & sLine.Split(","c)(0) & "'").Rows(0)
        Assert.Equal(sType, CStr(client("TYPE")))
        Assert.Equal(sCosec, CStr(client("CosecType")))
    End Sub

    ' Imports the line twice with the map, as two runs of the import job, calling between (if given) after the first.
    Private Shared Sub ImportTwice(ByVal sLine As String, ByVal map As List(Of Integer), Optional ByVal between As Action = Nothing)
        Dim fields As String() = Nothing
        For iRun As Integer = 1 To 2
            Dim importer As New clsImporter
            importer.SetMapArray(map)
            Assert.True(importer.ValidateMapping(sLine, fields, 1))
            importer.ValidateFields(fields, 1)
            importer.ImportClientMapped(fields, "")
            If iRun = 1 AndAlso between IsNot Nothing Then between()
        Next
    End Sub

    ' The summary of a past year puts an entry in that year's week, labelled with the week's first
    ' and last day, for its staff member and among all staff; the timesheet screen's own weeks stay
    ' those of this year.
    <Fact>
    Public Sub PastYearSummaryCountsAnEntryInItsWeek()
        Dim coordinator As New TimesheetCoordinator
        Dim entry As New Timesheet("N"c, #1/9/2023#)
        With entry
            .StaffCode = "ADMINISTRATOR"
            .ClientID = ""
            .JobCode = ""
            .Description = "Training"
            .TotalTime = "02:30"
        End With
        Assert.True(coordinator.AddTimesheet(entry) > 0)

        Dim weeks As List(Of TimesheetSummaryReport) = coordinator.getTimesheetSummary("ADMINISTRATOR", 2023)
        Dim week As TimesheetSummaryReport = weeks.Single(Function(w) w.NonChargeableTime <> "00:00")
        Assert.Equal("WEEK 2 (08 Jan-14 Jan)", week.WeekNo)
        Assert.Equal("02:30", week.NonChargeableTime)
        Dim allStaff As TimesheetSummaryReport = coordinator.getTimesheetSummary("All", 2023).Single(Function(w) w.NonChargeableTime <> "00:00")
        Assert.Equal("WEEK 2 (08 Jan-14 Jan)", allStaff.ListOfStaffReports.Single(Function(w) w.NonChargeableTime <> "00:00").WeekNo)
        Assert.Equal(Now.Year, coordinator.TimesheetWeeksAndDates("WEEK 1")(0).Year)
    End Sub

    ' A counter row not kept under ID 1 still advances at each filing, and a reset is kept there.
    <Fact>
    Public Sub SubmissionNumberAdvancesAndResetsOnItsOwnRow()
        Dac.ExecNonQuery("DELETE FROM Cosec_SubNo")
        Dac.ExecNonQuery("INSERT INTO Cosec_SubNo (ID, PrefixChars, SubmissionNo) VALUES (7, 'AB', '41')")
        Dim oBLL As New SubmissionNo_BLL
        Assert.Equal("AB0042", oBLL.bo_GetNextSubmissionNumber())
        Assert.Equal("AB0043", oBLL.bo_GetNextSubmissionNumber())

        Dim oReset As SubmissionNo_BO = oBLL.bo_GetCurrentSubNoRecord()
        oReset.PrefixChars = "CD"
        oReset.SubmissionNo = 100
        oBLL.bo_ResetSubmissionNumber(oReset)
        Assert.Equal("CD0101", oBLL.bo_GetNextSubmissionNumber())
    End Sub

    ' Payroll periods count whole weeks, fortnights and four-week spans from 6 April, and each
    ' period's date gives that period back.
    <Fact>
    Public Sub PayrollPeriodsCountWholeWeeksFromTheYearStart()
        ' 6 April 2024 is a Saturday; Monday 8 April is still in week 0, Friday 19 April in
        ' fortnight 0 and Friday 3 May in lunar period 0.
        Assert.Equal(#4/6/2024#, GlobalFunctions.CurrentPayrollYearStartDate(#3/1/2025#))
        Assert.Equal(0L, GlobalFunctions.DateToPeriod(Intervals.Weekly, #4/8/2024#))
        Assert.Equal(0L, GlobalFunctions.DateToPeriod(Intervals.Fortnightly, #4/19/2024#))
        Assert.Equal(0L, GlobalFunctions.DateToPeriod(Intervals.Lunar, #5/3/2024#))
        For Each interval As Intervals In {Intervals.Weekly, Intervals.Fortnightly, Intervals.Lunar}
            For period As Long = 0 To 12
                Dim dtPeriod As Date = GlobalFunctions.PeriodToDate(interval, period, #4/6/2024#)
                Assert.Equal(period, GlobalFunctions.DateToPeriod(interval, dtPeriod))
            Next
        Next
    End Sub

End Class
