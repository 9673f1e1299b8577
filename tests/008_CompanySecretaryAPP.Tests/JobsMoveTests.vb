Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' Moving and launching a job, on the database of StartAndDiaryTests with an individual client,
''' John Smith (C001), and his duplicate (C002, the same name).
''' </summary>
Public Class JobsMoveTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Private ReadOnly m_Client As Long
    Private ReadOnly m_Duplicate As Long

    Public Sub New()
        SchemaDatabase.Make(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb"), "LOGS")
        For Each code As String In {"C001", "C002"}
            Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], Forename, Surname, [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, REPID, VATNo) VALUES ('" & code & "', 'John Smith', 'John', 'Smith', 'Individual', 'ADMINISTRATOR', 'Active', 0, 0, 'GUID-" & code & "', '123456789')")
        Next
        m_Client = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C001'"))
        m_Duplicate = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C002'"))
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) SELECT Refno FROM CLIENTSTORE")
        General_SelectedClient.Update_Client(m_Client, "John Smith", "GUID-C001", "Individual")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Data.Dispose()
    End Sub

    ''' <summary>The person form of the client on its Jobs tab, as opening the client shows it.</summary>
    Private Function JobsTab() As FrmPersonMaintain
        Dim f As New FrmPersonMaintain With {.RefNoIn = m_Client, .EntityType = "Individual", .IsHuman = True, .MyMode = FrmPersonMaintain.Modes.ALLROLES}
        f.Show()
        f.UiLinks.SelectedTab = f.UiServices
        Return f
    End Function

    ''' <summary>A click on the button of the job row's cell in the column (the cell is made current first).</summary>
    Private Shared Sub ClickButton(f As FrmPersonMaintain, column As String)
        Dim index As Integer = f.grd_JobsAndServices.Controls.OfType(Of DataGridView).First().Columns(column).Index
        GridClicks.ClickCell(f.grd_JobsAndServices, 0, index, {&H201, &H202})
        GridClicks.ClickCell(f.grd_JobsAndServices, 0, index, {&H201, &H202}, 8)
    End Sub

    ' Move (VAT): a VAT job, which has no product GUID of its own, moved to the duplicate belongs to it with its
    ' stages.
    <Fact>
    Public Sub VatJobMovedToADuplicateClientBelongsToIt()
        Dim vat As clsServiceItem = clsServiceManager.GetServiceItem("VAT", True)
        Dac.ExecNonQuery("INSERT INTO RegDetails ([Active], [Number], [Product]) VALUES (-1, 5, " & CInt(OtherProduct.VAT) & ")")
        Dac.ExecNonQuery("INSERT INTO DefaultDeadline (Deadline, Service, Days, [Type], Staff, DateKey) VALUES ('Quarter return', " & vat.RefNo & ", 0, 'Job Stage', 'Administrator', 0)")
        Using person As New FrmPersonMaintain
            ClientJobTests.WithDialog(Of frmVAT)(Sub(d) d.btn_Save.PerformClick(), Sub() modServices.AddService(Nothing, person, vat))
        End Using
        Dim job As clsService = clsServiceManager.GetServicesForClient(m_Client).Single()
        Dim moved As Boolean
        DiaryCommsJobsTests.Answering("OK", Sub() moved = modServices.MoveService(m_Client, "John Smith", m_Duplicate, "John Smith", job.RefNo, False))
        Assert.True(moved)
        Assert.Empty(clsServiceManager.GetServicesForClient(m_Client))
        Dim movedJob As clsService = clsServiceManager.GetServicesForClient(m_Duplicate).Single()
        Assert.Equal("Quarter return", clsServiceManager.GetServiceJobStagesForClient(movedJob).Single().Deadline)
    End Sub

    ' Move with time but no jobs: the client has a timesheet entry and no job; the move, answered, moves nothing and
    ' gives the cursor back (the wait cursor stayed on).
    <Fact>
    Public Sub MoveOfAClientWithTimeButNoJobsGivesTheCursorBack()
        Dac.ExecNonQuery("INSERT INTO timesheetbuildup (ClientNo, clientid, staff, jobcode, totaltime) VALUES (" & m_Client & ", 'C001', 'ADMINISTRATOR', 'Bookkeeping', '01:00')")
        Dim moved As Boolean
        Try
            DiaryCommsJobsTests.Answering("OK", Sub() moved = modServices.MoveService(m_Client, "John Smith", m_Duplicate, "John Smith", 0, True))
            Assert.False(moved)
            Assert.False(Application.UseWaitCursor)
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ' Move (the Jobs grid): with a duplicate of the client, the job row's Move button, the duplicate chosen (the list
    ' shows each duplicate's ID, name, type, reg. no. and UTR) and the questions answered, moves the
    ' job to the duplicate.
    <Fact>
    Public Sub JobsGridMoveButtonMovesTheJobToTheDuplicate()
        Dac.ExecNonQuery("INSERT INTO ServiceItems (ServiceName, Lanviria) VALUES ('Bookkeeping', 0)")
        clsServiceManager.AddNonLanviriaService(m_Client, "GUID-C001", "2026", clsServiceManager.GetServiceItem("Bookkeeping", False))
        Dim shown As String() = Nothing
        Dim pick = Sub(d As frmSimpleSelection)
                       Dim view As DataGridView = d.grdRecord.Controls.OfType(Of DataGridView).First()
                       shown = view.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText).Concat({CStr(view.Rows(0).Cells(0).FormattedValue)}).ToArray()
                       d.btn_Select.PerformClick()
                   End Sub
        Using f As FrmPersonMaintain = JobsTab()
            Assert.True(f.grd_JobsAndServices.RootTable.Columns("Move").Visible)
            JanusFormTests.CloseDialogs(Of frmSimpleSelection)(Sub() DiaryCommsJobsTests.Answering("OK", Sub() ClickButton(f, "Move")), "", pick)
        End Using
        Assert.Equal({"Client ID", "Name", "Type", "Reg. No.", "UTR", "C002"}, shown)
        Assert.Empty(clsServiceManager.GetServicesForClient(m_Client))
        Assert.Equal("Bookkeeping", clsServiceManager.GetServicesForClient(m_Duplicate).Single().Name)
    End Sub

    ' With two duplicates, the list sorted by Client ID from the last down, the duplicate on its first row
    ' (C003) is the one the job moves to.
    <Fact>
    Public Sub JobsGridMoveTakesTheDuplicateChosenInTheSortedList()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], Forename, Surname, [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, REPID, VATNo) VALUES ('C003', 'John Smith', 'John', 'Smith', 'Individual', 'ADMINISTRATOR', 'Active', 0, 0, 'GUID-C003', '123456789')")
        Dim third As Long = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C003'"))
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) VALUES (" & third & ")")
        Dac.ExecNonQuery("INSERT INTO ServiceItems (ServiceName, Lanviria) VALUES ('Bookkeeping', 0)")
        clsServiceManager.AddNonLanviriaService(m_Client, "GUID-C001", "2026", clsServiceManager.GetServiceItem("Bookkeeping", False))
        Dim pick = Sub(d As frmSimpleSelection)
                       Dim id As Integer = d.grdRecord.Controls.OfType(Of DataGridView).First().Columns("CLIENTID").Index
                       GridClicks.ClickCell(d.grdRecord, -1, id, {&H201, &H202})
                       GridClicks.ClickCell(d.grdRecord, -1, id, {&H201, &H202})
                       GridClicks.ClickCell(d.grdRecord, 0, id, {&H201, &H202})
                       d.btn_Select.PerformClick()
                   End Sub
        Using f As FrmPersonMaintain = JobsTab()
            JanusFormTests.CloseDialogs(Of frmSimpleSelection)(Sub() DiaryCommsJobsTests.Answering("OK", Sub() ClickButton(f, "Move")), "", pick)
        End Using
        Assert.Empty(clsServiceManager.GetServicesForClient(m_Duplicate))
        Assert.Equal("Bookkeeping", clsServiceManager.GetServicesForClient(third).Single().Name)
    End Sub

    ' Launch (the Jobs grid): the SA100 job row's Launch button starts the Tax product, found where its registry
    ' value says, for the client's return (the user code and the client's Tax GUID).
    <Fact>
    Public Sub JobsGridLaunchButtonStartsTheJobsProduct()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tax-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim program As String = Path.Combine(folder, "Tax" & clsClientM.TAXVersion & ".exe")
        File.WriteAllText(program, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & folder & "/args""" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & program & """").WaitForExit()
        Dim oldExe As String = GetSetting("Tax " & clsClientM.TAXVersion, "Paths", "Exe", Nothing)
        SaveSetting("Tax " & clsClientM.TAXVersion, "Paths", "Exe", folder & "/")
        Try
            Dac.ExecNonQuery("UPDATE CLIENTSTORE SET GUIDTAX = 'TAX-1' WHERE Refno = " & m_Client)
            Dac.ExecNonQuery("INSERT INTO Services (ClientNo, ServiceName, ServiceRefno, [Year], GUIDTAX) SELECT " & m_Client & ", 'SA100', Refno, '2026', 'TAX-1' FROM ServiceItems WHERE ServiceName = 'SA100'")
            Using f As FrmPersonMaintain = JobsTab()
                ClickButton(f, "Launch")
            End Using
            Dim args As String = Path.Combine(folder, "args")
            For i As Integer = 1 To 50
                If File.Exists(args) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("-" & ClsUser.sUserCode & "!TAX-1", File.ReadAllText(args).Trim())
        Finally
            If oldExe Is Nothing Then DeleteSetting("Tax " & clsClientM.TAXVersion, "Paths", "Exe") Else SaveSetting("Tax " & clsClientM.TAXVersion, "Paths", "Exe", oldExe)
            Directory.Delete(folder, True)
        End Try
    End Sub

    ' Move with time: a job of a client with a timesheet entry, moved from the Jobs grid to the
    ' duplicate, takes the entry and its log with it.
    <Fact>
    Public Sub JobMovedWithItsTimeTakesTheTimesheetEntryAndItsLog()
        Dac.ExecNonQuery("INSERT INTO ServiceItems (ServiceName, Lanviria) VALUES ('Bookkeeping', 0)")
        clsServiceManager.AddNonLanviriaService(m_Client, "GUID-C001", "2026", clsServiceManager.GetServiceItem("Bookkeeping", False))
        Dac.ExecNonQuery("INSERT INTO timesheetbuildup (ClientNo, clientid, staff, jobcode, totaltime) VALUES (" & m_Client & ", 'C001', 'ADMINISTRATOR', 'Bookkeeping', '01:00')")
        Dac.ExecNonQuery("INSERT INTO timesheetbuilduplog (client_no, client_id, staff, job_code, total_time, timesheet_id) SELECT ClientNo, clientid, staff, jobcode, totaltime, refno FROM timesheetbuildup")
        Using f As FrmPersonMaintain = JobsTab()
            JanusFormTests.CloseDialogs(Of frmSimpleSelection)(Sub() DiaryCommsJobsTests.Answering("OK", Sub() ClickButton(f, "Move")), "", Sub(d) d.btn_Select.PerformClick())
        End Using
        Assert.Equal("Bookkeeping", clsServiceManager.GetServicesForClient(m_Duplicate).Single().Name)
        Assert.Equal({m_Duplicate, m_Duplicate}, {CLng(Dac.ExecScalar("SELECT ClientNo FROM timesheetbuildup")), CLng(Dac.ExecScalar("SELECT client_no FROM timesheetbuilduplog"))})
    End Sub

End Class
