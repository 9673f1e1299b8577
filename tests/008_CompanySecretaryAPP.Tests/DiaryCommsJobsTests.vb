Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' Communications, the diary, links and jobs as ADMINISTRATOR runs them from the program's forms, on the
''' database of StartAndDiaryTests (made from the shipped schema) with one company client, C001.
''' </summary>
Public Class DiaryCommsJobsTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Private ReadOnly m_Client As Long

    Public Sub New()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, REPID) VALUES ('C001', 'Alpha Ltd', 'Company limited by shares', 'ADMINISTRATOR', 'Active', 0, 0, 'GUID-1')")
        m_Client = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C001'"))
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo, [1Email], [1Salutation]) VALUES (" & m_Client & ", 'info@alpha.example', 'Dear Alpha')")
        ' As opening the client does.
        General_SelectedClient.RefNo = m_Client
        General_SelectedClient.RepID = "GUID-1"
        General_SelectedClient.ClientName = "Alpha Ltd"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Data.Dispose()
    End Sub

    ''' <summary>Runs the work while a timer answers each message box with the given button and gives their texts.</summary>
    Friend Shared Function Answering(reply As String, work As Action) As List(Of String)
        Dim asked As New List(Of String)
        Using timer As New Timer With {.Interval = 150}
            AddHandler timer.Tick, Sub() asked.AddRange(LoginJobTests.AnswerMessageBoxes(reply))
            timer.Start()
            work()
        End Using
        Return asked
    End Function

    ''' <summary>A new communication of the client's Communications tab, as FrmPersonMaintain's Add makes it.</summary>
    Private Function ClientCommunicator(type As String) As frmCommunicationsCommunicator
        Dim comm As absCommunication = clsCommunicationFactory.GetCommunication(type, False)
        comm.InitialiseCommunication(m_Client, "C001", Date.Today, "Open", "Low", "Out")
        comm.Staff = ClsUser.SystemUser.Code
        comm.Dirty = False
        Return New frmCommunicationsCommunicator With {.Communicator = New clsCommunicationCommunicator, .ClientID = "C001", .Client_No = m_Client, .Communication = comm}
    End Function

    ' Communications: a letter saved from the client's tab is listed on the Communications tab with its
    ' Open status; one added there with no client chosen shows the code's own error on Save and is not stored.
    <Fact>
    Public Sub LetterForTheClientIsListedAndOneWithNoClientIsRefused()
        Using f As frmCommunicationsCommunicator = ClientCommunicator("Letter")
            f.Show()
            f.cbo_Subject.Text = "Engagement letter"
            f.btn_Save.InvokeOnClick()
        End Using
        Dim refused As String = Nothing
        Using list As New frmCommunicationsUser
            list.Show()
            Dim row As Janus.Windows.GridEX.GridEXRow = list.grd_Comms.GetRows().Single()
            Assert.Equal({"Engagement letter", "Open"}, {row.Cells("Subject").Value, row.Cells("Status").Value})
            Answering("No", Sub() ClientJobTests.WithDialog(Of frmCommunicationsCommunicator)(Sub(d)
                                                                                                   d.cbo_Subject.Text = "No client"
                                                                                                   d.btn_Save.InvokeOnClick()
                                                                                                   refused = d.ep_Comms.GetError(d.cbo_ClientIDs)
                                                                                                   d.btn_Close.InvokeOnClick()
                                                                                               End Sub, Sub() list.DDLetter.InvokeOnClick()))
        End Using
        Assert.Equal("Please select at least one client.", refused)
        Assert.Equal(1L, CLng(Dac.ExecScalar("SELECT COUNT(*) FROM COMMUNICATIONS")))
    End Sub

    ' Communications: an email sent to the client (through the Outlook stand-in) keeps its subject type on
    ' the form and when saved again for its reminder, and the reminder's frmTask shows the email's subject.
    <Fact>
    Public Sub SentEmailKeepsItsSubjectTypeAndItsReminderShowsTheSubject()
        Dim drop As String = Path.Combine(Path.GetTempPath(), "drop-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("MAIL_DROP_FOLDER", drop)
        Dim reminder As String = Nothing
        Try
            Using f As frmCommunicationsCommunicator = ClientCommunicator("Email")
                f.Show()
                f.cbo_EmailAddress.Text = "info@alpha.example"
                f.cbo_Subject.Text = "Year end"
                f.cbo_SubjectType.SelectedIndex = 0
                f.rtb_Memo.Text = "Your accounts are ready."
                f.btn_Process.InvokeOnClick()
                Assert.Equal("General", f.cbo_SubjectType.Text)
                ClientJobTests.WithDialog(Of frmTask)(Sub(t)
                                                          reminder = t.tb_Subject.Text
                                                          t.btn_Save.PerformClick()
                                                      End Sub, Sub() f.btn_Reminder.InvokeOnClick())
            End Using
            Assert.Single(Directory.GetFiles(drop, "*.eml"))
        Finally
            Environment.SetEnvironmentVariable("MAIL_DROP_FOLDER", Nothing)
            If Directory.Exists(drop) Then Directory.Delete(drop, True)
        End Try
        Assert.Equal("Year end", reminder)
        Assert.Equal("General", Dac.ExecuteDataTable("SELECT SUBJECTYPE FROM COMMUNICATIONS", Nothing).Rows(0)(0))
        Assert.Equal("Year end", Dac.ExecuteDataTable("SELECT Deadline FROM Deadlines", Nothing).Rows(0)(0))
    End Sub

    ' Diary: a task deleted in the Diary tab, answered Yes, is gone when the diary reads its tasks again; the
    ' Today panel's job reminders can't be deleted there either.
    <Fact>
    Public Sub TaskDeletedInTheDiaryStaysDeleted()
        Dim saved As absTask = clsTaskManager.GetInstanceOf("Event")
        saved.Deadline = "Call the bank"
        saved.DeadlineDate = Date.Today.AddHours(9)
        saved.Staff = ClsUser.sUserName
        saved.Save(False)
        Using diary As New frmTasks
            diary.Show()
            Dim task As Janus.Windows.Schedule.ScheduleAppointment = diary.shd_Tasks.Appointments.Single()
            ' The delete asks the main form to synchronise: its worker reports back on this thread, as in the program,
            ' before the main form goes with the test.
            Dim context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
            Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            Try
                Assert.Single(Answering("Yes", Sub() diary.shd_Tasks.Appointments.Remove(task)))
                Dim until As Date = Now.AddSeconds(30)
                Do While CompanySecretary_APP.My.MyProject.Forms.MDIMain.SyncWorker.IsBusy AndAlso Now < until
                    Application.DoEvents()
                Loop
            Finally
                Threading.SynchronizationContext.SetSynchronizationContext(context)
            End Try
            diary.MergeData(clsTaskManager.GetTasksForUser())
            Assert.Empty(diary.shd_Tasks.Appointments)
        End Using
    End Sub

    ' Diary: an unscheduled job opened from the side panel (frmTaskUnassigned) and given a date is in the
    ' diary at that date.
    <Fact>
    Public Sub UnscheduledJobTakesTheDateGiven()
        Dim item As clsServiceItem = clsServiceManager.GetServiceItem("VAT", True)
        clsServiceManager.AddNonLanviriaService(m_Client, "GUID-1", "2026", item)
        Dim task As absTask = clsTaskManager.GetInstanceOf("Event")
        task.Load(CLng(Dac.ExecScalar("SELECT RefNo FROM Deadlines")))
        Dim given As Date = Date.Today.AddDays(3).AddHours(10)
        Using f As New frmTaskUnassigned With {.Task = task, .ClientID = "C001", .ClientRefNo = m_Client, .ClientName = "Alpha Ltd"}
            f.Show()
            f.dtp_Start.Value = given
            f.dtp_End.Value = given.AddMinutes(30)
            f.btn_Save.PerformClick()
        End Using
        Dim saved As DataRow = Dac.ExecuteDataTable("SELECT DeadlineDate, Status FROM Deadlines", Nothing).Rows(0)
        Assert.Equal(given, CDate(saved("DeadlineDate")))
        Assert.Equal("In Progress", saved("Status"))
    End Sub

    ' Links: with no relationships set, the register's Add on the Links tab shows the code's own "You have no
    ' relationships set"; with them, frmLink links the client with another (one whose reference number is past
    ' 32767), both ways round.
    <Fact>
    Public Sub LinkNeedsARelationshipAndIsStoredBothWays()
        SchemaDatabase.Make(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb"), "LOGS")
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, Surname) VALUES (40000, 'SMI01', 'John Smith', 'Individual', 'ADMINISTRATOR', 'Active', 0, 0, 'Smith')")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) VALUES (40000)")
        Dim relationships As DataTable = Dac.ExecuteDataTable("SELECT Relationship, CounterAssociation FROM Relationship", Nothing)
        Dac.ExecNonQuery("DELETE FROM Relationship")
        PMDebugNationality = Utility.DoesNationalityTableExist
        fClientManager = New CMCoordinator(PMDebugVersion, PMDebugNationality)
        Dim asked As List(Of String)
        Using list As New frm_Client
            list.Show()
            list.SetFormForLoggedInUser()
            list.dg_Clients.Row = list.dg_Clients.GetRows().ToList().FindIndex(Function(r) CStr(r.Cells("Name").Value) = "Alpha Ltd")
            asked = ClientOpenJobTests.WithRegister("OK", Sub(r)
                                                              r.TAB_CombinedRegister.SelectedTab = r.tp_Links
                                                              ' A link dialog opened without relationships is closed, and the test fails on the message.
                                                              ClientJobTests.WithDialog(Of frmLink)(Sub(l) l.Close(), Sub() r.rbtn_Add.InvokeOnClick())
                                                              r.bt_Close.InvokeOnClick()
                                                          End Sub, AddressOf list.OpenTheClient)
        End Using
        Assert.Single(asked)

        For Each r As DataRow In relationships.Rows
            Dac.ExecNonQuery("INSERT INTO Relationship (Relationship, CounterAssociation, [Type]) VALUES ('" & CStr(r(0)) & "', '" & CStr(r(1)) & "', 0)")
        Next
        Using f As New frmLink With {.ClientRefNo = m_Client, .ClientID = "C001", .ClientName = "Alpha Ltd"}
            f.Show()
            ClientJobTests.WithDialog(Of FrmSelection)(Sub(d)
                                                           GridClicks.ClickCell(d.GRDSelection, d.GRDSelection.GetRows().ToList().FindIndex(Function(x) CStr(x.Cells("Client ID").Value) = "SMI01"), 0, {&H201, &H202})
                                                           d.bt_Select.PerformClick()
                                                       End Sub, Sub() f.btn_SearchClients.PerformClick())
            f.cbo_Relationships.SelectedIndex = clsOptionsManager.GetSingleSidedRelationships().FindIndex(Function(x) x.Name = "Director")
            f.btn_Save.PerformClick()
        End Using
        Assert.Equal({m_Client & " Company", "40000 Director"}, Dac.ExecuteDataTable("SELECT ClientNo, DescriptionOfAss FROM LinkManagement ORDER BY DescriptionOfAss", Nothing).Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CStr(r(1))))
    End Sub

    ' Links from the person form: with no relationships set, Add on its Links tab shows the code's own "You
    ' have no relationships set" and opens no link form.
    <Fact>
    Public Sub PersonsLinkNeedsARelationship()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible, Forename, Surname) VALUES ('SMI01', 'John Smith', 'Individual', 'ADMINISTRATOR', 'Active', 0, 0, 'John', 'Smith')")
        Dac.ExecNonQuery("DELETE FROM Relationship")
        Dim person As Long = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'SMI01'"))
        General_SelectedClient.RefNo = person
        General_SelectedClient.Type = "Individual"
        General_SelectedClient.ClientName = "John Smith"
        Dim asked As List(Of String)
        ' As the client list opens an individual.
        Using f As New FrmPersonMaintain With {.RefNoIn = person, .OfficerKey = 0, .EntityType = "Individual", .IsHuman = True, .Is_LLP = False,
                                               .Is_Guarantee = False, .MyMode = FrmPersonMaintain.Modes.ALLROLES}
            f.Show()
            Application.DoEvents()
            f.UiLinks.SelectedTab = f.UiLink
            ' A link form opened without relationships is closed, and the test fails on the message.
            asked = Answering("OK", Sub() ClientJobTests.WithDialog(Of frmLink)(Sub(l) l.Close(), Sub() f.rbtn_Add.InvokeOnClick()))
        End Using
        Assert.Single(asked)
    End Sub

    ' Jobs: Options > Jobs and Workflow asks for the user's grade; a grade added in the grades list and chosen
    ' for the user in Options > Staff opens it once the user has logged in again, and the users are read with it.
    <Fact>
    Public Sub StaffMemberGivenAGradeOpensJobsAndWorkflow()
        Dim entries As New Queue(Of String)({"Administrator", "Partner"})
        Dim opened As Boolean
        Using options As New frmOptions, typist As New Timer With {.Interval = 100}
            AddHandler typist.Tick, Sub()
                                        For Each d As frmValueDialog In Application.OpenForms.OfType(Of frmValueDialog).Where(Function(x) x.Visible).ToList()
                                            d.tb_Value.Text = entries.Dequeue()
                                            d.btn_OK.PerformClick()
                                        Next
                                        ' The security groups list that Edit shows after the grades is closed: the user keeps his group.
                                        For Each g As frmListMaintenance In Application.OpenForms.OfType(Of frmListMaintenance).Where(Function(x) x.Visible AndAlso x.Text = "Security Groups").ToList()
                                            g.btn_Close.PerformClick()
                                        Next
                                    End Sub
            options.Show()
            options.pnlServices.Visible = True
            options.pnlUser.Visible = True
            Assert.Single(Answering("OK", Sub() options.btn_Services.PerformClick()))
            typist.Start()
            ClientJobTests.WithDialog(Of frmUserList)(Sub(staff)
                                                          ClientJobTests.WithDialog(Of frmGradesAndRates)(Sub(grades)
                                                                                                              grades.btn_Add.PerformClick()
                                                                                                              grades.btn_Select.PerformClick()
                                                                                                          End Sub, Sub() staff.btn_Edit.PerformClick())
                                                          staff.Close()
                                                      End Sub, Sub() options.btn_User_Maintain.PerformClick())
            ClsUser.SetDetails("ADMINISTRATOR")
            Assert.Empty(Answering("OK", Sub() ClientJobTests.WithDialog(Of frmServices)(Sub(jobs)
                                                                                             opened = True
                                                                                             jobs.Close()
                                                                                         End Sub, Sub() options.btn_Services.PerformClick())))
        End Using
        Assert.True(opened)
        Dim users As List(Of AssignedToItem) = Nothing
        Assert.Empty(Answering("OK", Sub() users = Utility.getAllusers()))
        Assert.Equal("Partner", users.Single(Function(u) u.Refno = ClsUser.SystemUser.RefNo).Grade.GradeName)
    End Sub

    ' Jobs: a job added in Options > Jobs and Workflow
    ' gets its default workflow in frmWorkflow, two stages named, typed, timed and staffed in its grid; given to the client
    ' from the register's menu and started now, the job has those stages.
    <Fact>
    Public Sub PracticeJobStartsWithTheStagesOfItsDefaultWorkflow()
        Dac.ExecNonQuery("INSERT INTO SYS_USER ([CODE], [Name]) VALUES ('JS', 'Jane Smith')")
        AssignedToItems.Refresh()
        Using jobs As New frmServices
            jobs.Show()
            ClientJobTests.WithDialog(Of frmNewService)(Sub(d)
                                                            d.tb_ServiceName.Text = "Bookkeeping"
                                                            d.OK_Button.PerformClick()
                                                        End Sub, Sub() jobs.btn_Add.PerformClick())
            ClientJobTests.WithDialog(Of frmWorkflow)(Sub(d)
                                                          d.btn_Add.PerformClick()
                                                          d.btn_Add.PerformClick()
                                                          ' The type and the staff are picked from their cells' lists.
                                                          For Each typed In {(0, "DeadLine", "Books received"), (0, "Days", "2"), (1, "DeadLine", "Accounts sent"),
                                                                             (1, "Type", "Meeting"), (1, "Days", "5"), (1, "Staff", "Jane Smith")}
                                                              JanusFormTests.TypeInCell(d.grd_Stages, typed.Item1, typed.Item2, typed.Item3)
                                                              Dim list As ComboBox = TryCast(d.grd_Stages.Controls.OfType(Of DataGridView).First().EditingControl, ComboBox)
                                                              If typed.Item2 = "Type" OrElse typed.Item2 = "Staff" Then list.SelectedItem = typed.Item3
                                                              JanusFormTests.PressKey(d.grd_Stages, Keys.Enter)
                                                          Next
                                                          d.btn_Save.PerformClick()
                                                      End Sub, Sub() jobs.btn_Edit.PerformClick())
        End Using
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmNonLanviria)(Sub(d) d.btn_Save.PerformClick(),
                                                         Sub() modServices.AddService(register, Nothing, clsServiceManager.GetServiceItem("Bookkeeping", False)))
        End Using
        Dim job As clsService = clsServiceManager.GetServicesForClient(m_Client).Single()
        Dim stages As List(Of clsJobStage) = clsServiceManager.GetServiceJobStagesForClient(job)
        Assert.Equal({"Books received|Job Stage", "Accounts sent|Meeting|Jane Smith"}, stages.Select(Function(x) x.Deadline & "|" & x.Type & If(x.Staff = "Jane Smith", "|Jane Smith", "")))
        Assert.Equal({2L, 5L}, clsServiceManager.GetDefaultJobStages(job.ServiceRefNo).Select(Function(x) x.Days))
    End Sub

    ' Jobs: a stage added to the client's VAT job in the job's workflow takes the name typed in the stage grid
    ' and is saved under it.
    <Fact>
    Public Sub StageAddedToAJobIsRenamedInItsWorkflow()
        Dac.ExecNonQuery("INSERT INTO RegDetails ([Active], [Number], [Product]) VALUES (-1, 5, 19)")
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmVAT)(Sub(d) d.btn_Save.PerformClick(),
                                                 Sub() modServices.AddService(register, Nothing, clsServiceManager.GetServiceItem("VAT", True)))
        End Using
        Dim job As clsService = clsServiceManager.GetServicesForClient(m_Client).Single()
        Using f As New frmServiceWorkflow With {.Service = job, .ClientID = "C001"}
            f.Show()
            f.btn_Add.PerformClick()
            JanusFormTests.TypeInCell(f.grd_Stages, 0, "Deadline", "Accounts received")
            JanusFormTests.PressKey(f.grd_Stages, Keys.Enter)
            Answering("OK", AddressOf f.btn_Save.PerformClick)
        End Using
        Assert.Equal("Accounts received", clsServiceManager.GetServiceJobStagesForClient(job).Single().Deadline)
    End Sub

    ''' <summary>The client's VAT job (a VAT licence in this test's database) with its default stage 'Quarter return' and
    ''' the stage's diary task, as the register's menu adds it; its workflow form shown.</summary>
    Private Function VatJobWorkflow() As frmServiceWorkflow
        Dim vat As clsServiceItem = clsServiceManager.GetServiceItem("VAT", True)
        Dac.ExecNonQuery("INSERT INTO RegDetails ([Active], [Number], [Product]) VALUES (-1, 5, 19)")
        Dac.ExecNonQuery("INSERT INTO DefaultDeadline (Deadline, Service, Days, [Type], Staff, DateKey) VALUES ('Quarter return', " & vat.RefNo & ", 0, 'Job Stage', 'Administrator', 0)")
        Using register As New frm_CombRegister
            ClientJobTests.WithDialog(Of frmVAT)(Sub(d) d.btn_Save.PerformClick(), Sub() modServices.AddService(register, Nothing, vat))
        End Using
        Dim f As New frmServiceWorkflow With {.Service = clsServiceManager.GetServicesForClient(m_Client).Single(), .ClientID = "C001"}
        f.Show()
        Return f
    End Function

    ''' <summary>A click on a stage's cell in the job's workflow.</summary>
    Private Shared Sub ClickStageCell(f As frmServiceWorkflow, column As String)
        Dim view As DataGridView = f.grd_Stages.Controls.OfType(Of DataGridView).First()
        GridClicks.ClickCell(f.grd_Stages, 0, view.Columns(column).Index, {&H201, &H202})
    End Sub

    ''' <summary>Jane Smith (JS), a user who may view ADMINISTRATOR's clients, so the stages' staff list offers her.</summary>
    Private Shared Sub JaneSmithSeesTheClient()
        Dac.ExecNonQuery("INSERT INTO SYS_USER ([CODE], [Name]) VALUES ('JS', 'Jane Smith')")
        Dac.ExecNonQuery("INSERT INTO AllowedUser (AllowedName, AllowedUsers, [CODE]) VALUES ('Jane Smith', 'JS', 'ADMINISTRATOR')")
    End Sub

    ''' <summary>An item picked from the list of the stage's cell in the column, and Return.</summary>
    Private Shared Sub PickInStageCell(f As frmServiceWorkflow, column As String, item As String)
        JanusFormTests.TypeInCell(f.grd_Stages, 0, column, item)
        DirectCast(f.grd_Stages.Controls.OfType(Of DataGridView).First().EditingControl, ComboBox).SelectedItem = item
        JanusFormTests.PressKey(f.grd_Stages, Keys.Enter)
    End Sub

    ' Jobs: a click on a stage's Staff cell (as on its Days or Date cell) makes it the current cell, and
    ' the staff member picked there is saved with the stage and its diary task.
    <Fact>
    Public Sub StagesStaffCellReachedByAClickIsSaved()
        JaneSmithSeesTheClient()
        Using f As frmServiceWorkflow = VatJobWorkflow()
            ClickStageCell(f, "Staff")
            Assert.Equal("Staff", f.grd_Stages.CurrentColumn.Key)
            PickInStageCell(f, "Staff", "Jane Smith")
            Answering("OK", AddressOf f.btn_Save.PerformClick)
            Dim stage As clsJobStage = clsServiceManager.GetServiceJobStagesForClient(f.Service).Single()
            Assert.Equal("Jane Smith", stage.Staff)
            Assert.Equal("Jane Smith", clsServiceManager.GetMatchingTaskForJobStage(stage).Staff)
        End Using
    End Sub

    ' Jobs: a stage's Staff is picked from the users who can view the client and its Status from In
    ' Progress and Complete; Complete saves the stage complete today, with the staff picked.
    <Fact>
    Public Sub StagesStaffAndStatusPickedFromTheirListsAreSaved()
        JaneSmithSeesTheClient()
        Using f As frmServiceWorkflow = VatJobWorkflow()
            PickInStageCell(f, "Staff", "Jane Smith")
            PickInStageCell(f, "Status", "Complete")
            ' The code asks whether the job is complete too: it stays open.
            Assert.Single(Answering("No", AddressOf f.btn_Save.PerformClick))
            Dim stage As clsJobStage = clsServiceManager.GetServiceJobStagesForClient(f.Service).Single()
            Assert.Equal({"Jane Smith", "Complete"}, {stage.Staff, stage.Status})
            Assert.True(stage.Complete)
            Assert.Equal(Date.Today, stage.DateComplete.Value)
        End Using
    End Sub

    ' Jobs: a stage ticked complete in the job's workflow is saved complete today, and its diary task with it.
    <Fact>
    Public Sub StageTickedCompleteIsSavedWithTodaysDate()
        Using f As frmServiceWorkflow = VatJobWorkflow()
            ClickStageCell(f, "Complete")
            ' The code asks whether the job is complete too: it stays open.
            Assert.Single(Answering("No", AddressOf f.btn_Save.PerformClick))
            Dim stage As clsJobStage = clsServiceManager.GetServiceJobStagesForClient(f.Service).Single()
            Assert.True(stage.Complete)
            Assert.Equal(Date.Today, stage.DateComplete.Value)
            Assert.True(clsServiceManager.GetMatchingTaskForJobStage(stage).Complete)
        End Using
    End Sub

    ' Jobs: a note typed in a stage's note dialog, closed with Close and Yes to saving it, is the stage's note.
    <Fact>
    Public Sub StagesNoteClosedWithYesToSavingIsKept()
        Using f As frmServiceWorkflow = VatJobWorkflow()
            Dim note As Integer = f.grd_Stages.Controls.OfType(Of DataGridView).First().Columns("NoteButton").Index
            GridClicks.ClickCell(f.grd_Stages, 0, note, {&H201, &H202})
            ClientJobTests.WithDialog(Of frmNoteDialog)(Sub(d)
                                                            d.tb_Note.Text = "Books promised for Friday"
                                                            Answering("Yes", AddressOf d.btn_Close.PerformClick)
                                                        End Sub,
                                                        Sub() GridClicks.ClickCell(f.grd_Stages, 0, note, {&H201, &H202}, 8))
            Assert.Equal("Books promised for Friday", CStr(f.grd_Stages.GetRow(0).Cells("Note").Value))
        End Using
    End Sub

    ' Jobs: Days typed into a stage of the job's workflow and left with Tab move on to the stage's next
    ' cell, the form still open; the code recalculates the later dates from the edited stage, so days typed into the last
    ' stage, then into the one before, put the last stage that many days after it, and it is saved so.
    <Fact>
    Public Sub StagesDaysLeftWithTabRecalculatesTheDates()
        Using f As frmServiceWorkflow = VatJobWorkflow()
            f.btn_Add.PerformClick()
            f.btn_Add.PerformClick()
            For Each typed In {(2, "3"), (1, "5")}
                JanusFormTests.TypeInCell(f.grd_Stages, typed.Item1, "Days", typed.Item2)
                JanusFormTests.PressKey(f.grd_Stages, Keys.Tab)
                Assert.Equal((typed.Item1, "Staff"), (f.grd_Stages.Row, f.grd_Stages.CurrentColumn.Key))
            Next
            Assert.True(f.Visible)
            Answering("OK", AddressOf f.btn_Save.PerformClick)
            Dim stages As List(Of clsJobStage) = clsServiceManager.GetServiceJobStagesForClient(f.Service)
            Assert.Equal(stages(1).DeadlineDate.AddDays(3), stages(2).DeadlineDate)
        End Using
    End Sub

    ' Jobs (a product job): VAT, which the trial does not cover, is refused with the code's own message; with a
    ' VAT licence in this test's database, the job added from the register's menu and started has the VAT stages.
    <Fact>
    Public Sub VatJobNeedsItsLicenceAndStartsWithItsStages()
        Dim vat As clsServiceItem = clsServiceManager.GetServiceItem("VAT", True)
        Using register As New frm_CombRegister
            Assert.Single(Answering("OK", Sub() modServices.AddService(register, Nothing, vat)))
            Assert.Empty(clsServiceManager.GetServicesForClient(m_Client))
            Dac.ExecNonQuery("INSERT INTO RegDetails ([Active], [Number], [Product]) VALUES (-1, 5, 19)")
            Dac.ExecNonQuery("INSERT INTO DefaultDeadline (Deadline, Service, Days, [Type], Staff, DateKey) VALUES ('Quarter return', " & vat.RefNo & ", 0, 'Job Stage', 'Administrator', 0)")
            ClientJobTests.WithDialog(Of frmVAT)(Sub(d) d.btn_Save.PerformClick(), Sub() modServices.AddService(register, Nothing, vat))
        End Using
        Dim job As clsService = clsServiceManager.GetServicesForClient(m_Client).Single()
        Assert.Equal("VAT", job.Name)
        Assert.Equal("Quarter return", clsServiceManager.GetServiceJobStagesForClient(job).Single().Deadline)
    End Sub

End Class
