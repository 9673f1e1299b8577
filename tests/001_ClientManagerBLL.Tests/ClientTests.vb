Imports ClientManager_BLL
Imports DAC_DAL

''' <summary>
''' Client jobs (64-8 tasks, history, communications), on the run's database made from the schema (DataFolder).
''' </summary>
<Collection("Data folder")>
Public Class ClientTests

    Public Sub New(ByVal data As DataFolder)
        ClsUser.SetDetails("ADMINISTRATOR")
    End Sub

    ' A client with a CT and an SA 64-8 sent: activating the CT one completes the CT task to activate its code and
    ' leaves the SA one open.
    <Fact>
    Public Sub ActivatingOne64_8CompletesOnlyItsOwnTask()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (5601, 'R6455', 'Agent Ltd')")
        For Each eType As Utility.R64_8Types In {Utility.R64_8Types.CT, Utility.R64_8Types.SA}
            Dim sent As New R64_8Submission With {.Type = eType, .SubmittedDate = Now, .SubType = Utility.SubmissionType.Authorise}
            Assert.True(sent.SaveSubmission(5601))
        Next

        Dim ct As New R64_8Submission
        ct.CheckSubmissionStatus(5601, Utility.R64_8Types.CT)
        ct.AuthorisationCode = "CODE55"
        ct.ActivatedDate = Now
        Assert.True(ct.SaveActivation(5601))

        Dim tasks As DataTable = Dac.ExecDataTable("SELECT Deadline, Complete FROM Deadlines WHERE ClientNo = 5601 AND Deadline LIKE '%activate code'")
        Dim complete = tasks.Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("Deadline")), Function(r) CBool(r("Complete")))
        Assert.True(complete("CT 64-8 activate code"))
        Assert.False(complete("SA 64-8 activate code"))
    End Sub

    ' A client's 64-8 options are saved from a new form and again after reading them back, with no NI number or joint
    ' claimant given.
    <Fact>
    Public Sub R64_8OptionsAreSavedWithNoNINumberGiven()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (5604, 'R6456', 'Options Ltd')")
        Dim first As New R64_8Form(5604) With {.PAYE = True}
        first.Save()

        Dim again As New R64_8Form(5604)
        Assert.True(again.GetDetails())
        again.SelfEmployed = True
        again.Save()

        Dim stored As New R64_8Form(5604)
        stored.GetDetails()
        Assert.True(stored.PAYE)
        Assert.True(stored.SelfEmployed)
    End Sub

    ' Deleting a client's history up to a date keeps the filing log's details of the filings made after it.
    <Fact>
    Public Sub DeletingHistoryKeepsTheLogDetailsOfLaterFilings()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (5602, 'LOG55', 'Filer Ltd')")
        Dac.ExecNonQuery("INSERT INTO eLog_Header (Id, Client_Id, DateCreated) VALUES ('H55-OLD', 5602, #2020-01-10#), ('H55-NEW', 5602, #2025-01-10#)")
        Dac.ExecNonQuery("INSERT INTO eLog_Details (Id, Header_Id, [Status]) VALUES ('D55-OLD', 'H55-OLD', 'accept'), ('D55-NEW', 'H55-NEW', 'accept')")

        Dim archive As New clsArchive With {.lClientRefno = 5602}
        archive.DeleteClientDataFrom(New Date(2022, 12, 31), False)

        Dim left As DataTable = Dac.ExecDataTable("SELECT D.Id FROM eLog_Details AS D INNER JOIN eLog_Header AS H ON D.Header_Id = H.Id WHERE H.Client_Id = 5602")
        Assert.Equal({"D55-NEW"}, left.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Id"))))
    End Sub

    ' A communication with no date still shows in the client's list and in the staff member's, with no error.
    <Fact>
    Public Sub CommunicationWithNoDateIsListed()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (5603, 'COM55', 'Letters Ltd')")
        Dac.ExecNonQuery("INSERT INTO COMMUNICATIONS (ClientNo, [STAFF], DATEOFCOMM, SUBJECT, [STATUS]) VALUES (5603, 'ADMINISTRATOR', #2025-03-04#, 'Dated letter', 'Open'), (5603, 'ADMINISTRATOR', Null, 'Undated letter', 'Open')")

        Dim bErrored As Boolean
        Assert.Equal(2, clsCommunicationFactory.GetCommunicationsForDisplay(5603, bErrored).Rows.Count)
        Assert.False(bErrored)
        Dim mine As DataTable = clsCommunicationFactory.GetCommunicationsForUser("ADMINISTRATOR", "C.CLIENTNo = 5603", 10, 0, 0)
        Assert.Equal({"Dated letter", "Undated letter"}, mine.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SUBJECT"))))
    End Sub

End Class
