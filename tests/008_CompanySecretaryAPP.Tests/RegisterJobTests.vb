Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The company register's jobs as ADMINISTRATOR runs them: a company added from frm_Client's list, its
''' register (frm_CombRegister) and the dialogs it opens (FrmSelection, FrmPersonMaintain ...), on the database of
''' StartAndDiaryTests with a Company Secretarial licence row.
''' </summary>
Public Class RegisterJobTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Friend ReadOnly m_List As New frm_Client
    Private ReadOnly m_Licence As stuLicense = COSEC_License

    Public Sub New()
        SchemaDatabase.Make(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb"), "LOGS")
        ' The test's own Company Secretarial licence.
        COSEC_License = TestLicence(23)
        clsConditionManager.Refresh()
        PMDebugNationality = Utility.DoesNationalityTableExist
        fClientManager = New CMCoordinator(PMDebugVersion, PMDebugNationality)
        m_List.Show()
        m_List.SetFormForLoggedInUser()
    End Sub

    ''' <summary>
    ''' The test's own licence row for the product, as ClsRegistration.GetRegistrationPeriod reads it; gives the licence
    ''' as MDIMain.checkregistrationdetails takes it at the start.
    ''' </summary>
    Private Shared Function TestLicence(product As Integer) As stuLicense
        Dac.ExecNonQuery("INSERT INTO RegDetails ([Active], ExpDate, [Number], [Product], regdate, [Serial]) VALUES (-1, '" & Date.Today.AddYears(1).ToString("yyyy-MM-dd") & " 00:00:00', 50, " & product & ", '" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00', 'TEST-" & product & "')")
        Dim reg As New ClsRegistration
        reg.GetRegistrationPeriod(product)
        Return New stuLicense With {.Active = reg.Active, .Trial = reg.bTrial, .Max = reg.MaxNumber}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_List.Dispose()
        COSEC_License = m_Licence
        m_Data.Dispose()
    End Sub

#Region "Driving the dialogs"
    ''' <summary>A step: what is done in the next form of its type that shows, once it has loaded.</summary>
    Friend Class DialogStep
        Public FormType As Type
        Public Act As Action(Of Form)
    End Class

    Friend Shared Function InForm(Of T As Form)(act As Action(Of T)) As DialogStep
        Return New DialogStep With {.FormType = GetType(T), .Act = Sub(f) act(DirectCast(f, T))}
    End Function

    ''' <summary>Whether the form has run its Load and Shown: Mono shows a form before them, and they may let ticks through.</summary>
    Friend Shared Function Settled(f As Form) As Boolean
        Return CBool(GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>
    ''' Runs the work while a timer hands each form, as it shows and has loaded, to the next step and answers each
    ''' message box with the reply given for a part of its text (else No), closing the reminder of the Company
    ''' Secretarial job's deadlines due today as the user does; gives the message boxes' texts. Mono's
    ''' timer does not tick again inside its own handler, so a step, which may open a dialog, starts another timer
    ''' first. A step that fails disposes of its form, then of the dialogs the work still holds open, and fails the test.
    ''' </summary>
    Friend Shared Function Driving(replies As Dictionary(Of String, String), work As Action, ParamArray steps As DialogStep()) As List(Of String)
        Dim asked As New List(Of String)
        Dim pending As New Queue(Of DialogStep)(steps)
        Dim done As New HashSet(Of Form)
        Dim seen As New Dictionary(Of Form, Integer)
        Dim timers As New List(Of Timer)
        Dim failed As Exception = Nothing
        Dim tick As EventHandler = Nothing
        Dim arm As Action = Sub()
                                Dim t As New Timer With {.Interval = 150}
                                AddHandler t.Tick, tick
                                timers.Add(t)
                                t.Start()
                            End Sub
        tick = Sub(sender, e)
                   If sender IsNot timers.Last() Then Return
                   ' After a failed step the work's dialogs go, the top one a tick.
                   If failed IsNot Nothing Then
                       Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)?.Dispose()
                       Return
                   End If
                   For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                       ' Mono's message box draws its text, which it keeps in a field.
                       Dim text As String = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                       asked.Add(text)
                       LoginJobTests.AnswerMessageBoxes(If(replies.Where(Function(r) text.Contains(r.Key)).Select(Function(r) r.Value).FirstOrDefault(), "No"))
                   Next
                   For Each reminder As ReminderForm In Application.OpenForms.OfType(Of ReminderForm).Where(Function(x) x.Visible).ToList()
                       reminder.btn_Close.PerformClick()
                   Next
                   If pending.Count = 0 Then Return
                   Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso pending.Peek().FormType.IsInstanceOfType(x) AndAlso Not done.Contains(x) AndAlso Settled(x))
                   If f Is Nothing Then Return
                   seen(f) = If(seen.ContainsKey(f), seen(f), 0) + 1
                   If seen(f) < 4 Then Return
                   done.Add(f)
                   Dim s As DialogStep = pending.Dequeue()
                   Dim mine As Timer = DirectCast(sender, Timer)
                   arm()
                   Try
                       s.Act(f)
                   Catch ex As Exception
                       If failed Is Nothing Then failed = ex
                       f.Dispose()
                   End Try
                   ' Back at this timer's level: the one started for the step's dialogs goes.
                   Dim inner As Timer = timers(timers.IndexOf(mine) + 1)
                   inner.Dispose()
                   timers.Remove(inner)
               End Sub
        arm()
        ' Background workers report back through the Windows Forms context, as in the program.
        Dim context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            work()
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(context)
            timers.ForEach(Sub(t) t.Dispose())
        End Try
        If failed IsNot Nothing Then Throw New Exception("In a dialog: " & failed.ToString())
        Assert.Empty(pending)
        Return asked
    End Function

    Friend Shared Function Replies(ParamArray pairs As String()) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            d(pairs(i)) = pairs(i + 1)
        Next
        Return d
    End Function

    ''' <summary>A register tab shown as the user picks it.</summary>
    Friend Shared Sub ShowTab(f As frm_CombRegister, page As Janus.Windows.UI.Tab.UITabPage)
        f.TAB_CombinedRegister.SelectedTab = page
        Application.DoEvents()
    End Sub
#End Region

    ''' <summary>Steps that add a company limited by shares from the list, with its Company Secretarial job started, and leave its register open for the next steps.</summary>
    Friend Function AddCompany(name As String, register As Action(Of frm_CombRegister), ParamArray more As DialogStep()) As List(Of String)
        Return AddClient(m_List.dd_CreateCoShares, name, {}, register, more)
    End Function

    ''' <summary>
    ''' Adds a client through the list's Add command (an LLP, a company limited by shares) with its Company
    ''' Secretarial service and hands its register to the step; message boxes get the replies given, else No.
    ''' </summary>
    Friend Function AddClient(command As Janus.Windows.Ribbon.DropDownCommand, name As String, replies As String(), register As Action(Of frm_CombRegister), ParamArray more As DialogStep()) As List(Of String)
        Dim steps As New List(Of DialogStep) From {
            InForm(Of frm_CombRegister)(Sub(f)
                                            f.tb_CompanyName.Text = name
                                            f.tb_Premise.Text = "2 Low Road"
                                            f.tb_PostTown.Text = "York"
                                            f.rbtn_Save.InvokeOnClick()
                                            register(f)
                                            f.Close()
                                        End Sub),
            InForm(Of frmCoSec)(Sub(f) f.btn_Save.PerformClick())}
        steps.AddRange(more)
        Return Driving(RegisterJobTests.Replies({"Company Secretarial service", "Yes"}.Concat(replies).ToArray()), Sub() command.InvokeOnClick(), steps.ToArray())
    End Function

    ''' <summary>Runs the work under the PSC rules that MDIMain's start sets (PMDebugPSC062017), and gives the setting back.</summary>
    Friend Shared Function UnderPscRules(Of T)(work As Func(Of T)) As T
        Dim rules As Boolean = PMDebugPSC062017
        PMDebugPSC062017 = True
        Try
            Return work()
        Finally
            PMDebugPSC062017 = rules
        End Try
    End Function

    ''' <summary>Steps that add a new person through FrmSelection's button and FrmPersonMaintain: the person, then the role's details, each saved.</summary>
    Friend Shared Function NewPerson(forename As String, surname As String, role As Action(Of FrmPersonMaintain)) As DialogStep()
        Return {InForm(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
                InForm(Of FrmPersonMaintain)(Sub(f)
                                                 f.MTitle.Value = "Mr"
                                                 f.cboGender.Text = "Male"
                                                 f.tb_Forenames.Text = forename
                                                 f.tb_Surname.Text = surname
                                                 f.tb_Premise.Text = "1 High Street"
                                                 f.tb_Town.Text = "Leeds"
                                                 f.MCountryCombo.SelectedIndex = 0
                                                 f.tb_DefaultOccupation.Text = "Builder"
                                                 f.tb_DefaultOfficerForename.Text = forename
                                                 f.tb_DefaultOfficerSurname.Text = surname
                                                 f.rbtn_Save.InvokeOnClick()
                                                 role(f)
                                                 f.rbtn_Save.InvokeOnClick()
                                                 f.btn_Close.InvokeOnClick()
                                             End Sub)}
    End Function

    Friend Shared Sub Director(f As FrmPersonMaintain)
        f.rb_Is_Director.Checked = True
        f.cDateAppointed.Value = Date.Today
        f.cb_ConsentToAct.Checked = True
    End Sub

    ' Officers: two directors appointed today through the register's Add are listed with that date, not resigned,
    ' also after one is opened again with Edit and saved.
    <Fact>
    Public Sub TwoDirectorsAppointedTodayAreListedNotResigned()
        Dim listed As List(Of Janus.Windows.GridEX.GridEXRow) = Nothing
        Dim steps As New List(Of DialogStep)
        steps.AddRange(NewPerson("John", "Smith", AddressOf Director))
        steps.AddRange(NewPerson("Anne", "Jones", AddressOf Director))
        steps.Add(InForm(Of FrmPersonMaintain)(Sub(f)
                                                   f.tb_OfficerOccupation.Text = "Director"
                                                   f.rbtn_Save.InvokeOnClick()
                                                   f.btn_Close.InvokeOnClick()
                                               End Sub))
        AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                  ShowTab(f, f.tp_Officers)
                                                  f.rbtn_Add.InvokeOnClick()
                                                  f.rbtn_Add.InvokeOnClick()
                                                  f.GrdOfficers.Row = 0
                                                  f.rbtn_Edit.InvokeOnClick()
                                                  listed = f.GrdOfficers.GetRows().ToList()
                                              End Sub, steps.ToArray())
        Assert.Equal({"Mr John Smith", "Mr Anne Jones"}, listed.Select(Function(r) CStr(r.Cells("PersonName").Value)))
        Dim officers As DataTable = Dac.ExecuteDataTable("SELECT DateAppointed, DateResigned, Occupation FROM CVOfficers ORDER BY CVOfficerID", Nothing)
        Assert.Equal("Director", officers.Rows(0)("Occupation"))
        Assert.All(officers.Rows.Cast(Of DataRow), Sub(r)
                                                        Assert.Equal(Date.Today, CDate(r("DateAppointed")).Date)
                                                        Assert.True(IsDBNull(r("DateResigned")))
                                                    End Sub)
    End Sub

    ' PSCs: a corporate PSC added through the register's PSCs tab is saved with its status and conditions from
    ' today (the change left to commit later), and shows them when it is opened again with Edit.
    <Fact>
    Public Sub CorporatePSCIsSavedWithItsConditions()
        Dim shown As String = Nothing
        ' The notification form is not generated now (the question answered No).
        UnderPscRules(Function() AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                  ShowTab(f, f.tp_PSCs)
                                                  f.rbtn_Add.InvokeOnClick()
                                                  f.grd_PSCs.Row = 0
                                                  f.rbtn_Edit.InvokeOnClick()
                                              End Sub,
                   InForm(Of FrmSelection)(Sub(f) f.bt_AddCorporatePerson.PerformClick()),
                   InForm(Of FrmPersonMaintain)(Sub(f)
                                                    f.tb_Surname.Text = "HOLDING CO LIMITED"
                                                    f.tb_Premise.Text = "3 Mill Lane"
                                                    f.tb_Town.Text = "Hull"
                                                    f.MCountryCombo.SelectedIndex = 0
                                                    f.tb_RegistrationNo.Text = "07654321"
                                                    f.tb_DefaultOfficerForename.Text = "Holding"
                                                    f.tb_DefaultOfficerSurname.Text = "Co"
                                                    f.rbtn_Save.InvokeOnClick()
                                                    f.cc_PSCFrom.Value = Date.Today
                                                    f.cbo_PSCStatus.SelectedIndex = 0
                                                    f.cbo_Condition1.SelectedIndex = 2
                                                    f.cb_Condition3.Checked = True
                                                    f.cc_ConditionsFrom.Value = Date.Today
                                                    f.rbtn_Save.InvokeOnClick()
                                                    f.btn_Close.InvokeOnClick()
                                                End Sub),
                   InForm(Of FrmPersonMaintain)(Sub(f)
                                                    shown = f.cbo_PSCStatus.Text & "|" & f.cbo_Condition1.Text & "|" & f.cb_Condition3.Checked.ToString()
                                                    f.btn_Close.InvokeOnClick()
                                                End Sub)))
        Assert.Equal("PSC Details Confirmed|50 to 75 Percent|True", shown)
        Assert.Equal(Date.Today, CDate(Dac.ExecuteDataTable("SELECT DateAppointed FROM CVOfficers WHERE OfficerTypeID = 9", Nothing).Rows(0)(0)).Date)
    End Sub

    ''' <summary>
    ''' Steps that add the Ordinary share class on the register's Share Types tab and a shareholder on its Shareholders
    ''' tab, allotted 60 shares today on his Shares tab; the holder's form is handed to the step before it closes.
    ''' </summary>
    Friend Shared Function Shareholder(onShares As Action(Of FrmPersonMaintain)) As List(Of DialogStep)
        Dim steps As New List(Of DialogStep) From {
            InForm(Of Frm_ShareClassNew)(Sub(f)
                                             f.txtClass.Text = "Ordinary"
                                             f.txtNominalVal.Value = 1
                                             f.txtAuthShare.Value = 100
                                             f.edVotingRights.Text = "One vote per share"
                                             f.bt_Save.PerformClick()
                                             f.bt_Close.PerformClick()
                                         End Sub)}
        steps.AddRange(NewPerson("John", "Smith", Sub(f)
                                                      f.UiLinks.SelectedTab = f.UiTabShare
                                                      f.rbtn_Add.InvokeOnClick()
                                                      If onShares IsNot Nothing Then onShares(f)
                                                  End Sub))
        steps.Add(InForm(Of FrmShareAllocation)(Sub(f)
                                                    f.cbDate.Value = Date.Today
                                                    f.txtNoofShares.Value = 60
                                                    f.txtAmountPayable.Value = 1
                                                    f.cbDatePaid.Value = Date.Today
                                                    f.TxtTotalPaid.Value = 60
                                                    f.bt_Save.PerformClick()
                                                End Sub))
        Return steps
    End Function

    ''' <summary>On the register: the share class, then the shareholder (the steps of Shareholder).</summary>
    Friend Shared Sub AddShareholder(f As frm_CombRegister)
        ShowTab(f, f.tp_Share_Types)
        f.rbtn_Add.InvokeOnClick()
        ShowTab(f, f.tp_ShareHolders)
        f.rbtn_Add.InvokeOnClick()
    End Sub

    ' Distribution groups: on the register's Distribution Groups tab a group and a sub-group of
    ' another group, opened under it, are ticked by name; saved, the client is in both, and ticked there again.
    <Fact>
    Public Sub GroupAndSubGroupTickedOnTheRegisterAreSaved()
        Dac.ExecNonQuery("INSERT INTO TemplateLetter (GroupName) VALUES ('Christmas Card List')")
        Dac.ExecNonQuery("INSERT INTO TemplateLetter (GroupName) VALUES ('Newsletter')")
        Dac.ExecNonQuery("INSERT INTO TemplateLetter (GroupName, sub_group_refno) SELECT 'Quarterly Newsletter', Refno FROM TemplateLetter WHERE GroupName = 'Newsletter'")
        Dim shown As List(Of String) = Nothing
        Dim ticked As Func(Of Janus.Windows.GridEX.GridEX, List(Of String)) = Function(g) g.GetRows().Concat(g.GetRows().SelectMany(Function(r) r.GetChildRows())).Where(Function(r) CBool(r.Cells("checkedsubgroup").Value)).Select(Function(r) CStr(r.Cells("GroupName").Value)).ToList()
        AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                  f.UITabDetails.SelectedTab = f.UiTabPage3
                                                  Application.DoEvents()
                                                  Dim grid As Janus.Windows.GridEX.GridEX = f.grdGroupsAndSubGroups
                                                  Dim view As DataGridView = grid.Controls.OfType(Of DataGridView).First()
                                                  Dim tick As Integer = view.Columns("checkedsubgroup").Index
                                                  GridClicks.ClickCell(grid, 0, tick, {&H201, &H202})
                                                  GridClicks.ClickCell(grid, 1, -1, {&H201, &H202})
                                                  GridClicks.ClickCell(grid, 2, tick, {&H201, &H202})
                                                  f.rbtn_Save.InvokeOnClick()
                                                  f.Close()
                                              End Sub)
        Dim steps As New List(Of DialogStep) From {InForm(Of frm_CombRegister)(Sub(f)
                                                                                   shown = ticked(f.grdGroupsAndSubGroups)
                                                                                   f.Close()
                                                                               End Sub)}
        m_List.RefreshData(False, False)
        Driving(Replies(), Sub() GridClicks.ClickCell(m_List.dg_Clients, 0, 0, {&H201, &H202, &H203, &H202}), steps.ToArray())
        Assert.Equal({"Christmas Card List", "Quarterly Newsletter"}, Dac.ExecuteDataTable("SELECT t.GroupName FROM Groups g INNER JOIN TemplateLetter t ON g.GroupRefno = t.Refno ORDER BY t.GroupName", Nothing).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        Assert.Equal({"Christmas Card List", "Newsletter", "Quarterly Newsletter"}, shown)
    End Sub

    ' Dates: a new company saved with a year end that the next accounts' made-up-to date does not agree with is
    ' queried, and the user goes back to the dates.
    <Fact>
    Public Sub YearEndNotAgreeingWithNextAccountsIsQueriedOnSave()
        Dim asked As List(Of String) = Driving(Replies("re-edit", "Yes"), Sub() m_List.dd_CreateCoShares.InvokeOnClick(),
                                               InForm(Of frm_CombRegister)(Sub(f)
                                                                               f.tb_CompanyName.Text = "EXAMPLE TRADING LIMITED"
                                                                               f.tb_Premise.Text = "2 Low Road"
                                                                               f.tb_PostTown.Text = "York"
                                                                               f.tb_YearEndDate.Text = "31/03"
                                                                               f.tb_NextAccountsMadeUpTo.Text = "31/12/2027"
                                                                               f.rbtn_Save.InvokeOnClick()
                                                                               f.Close()
                                                                           End Sub))
        Assert.Contains(asked, Function(x) x.StartsWith("The Accounting Reference Date of 31/03 is inconsistent"))
    End Sub

    ' Shares: ordinary shares allotted to a shareholder added through the register show on the holder's Shares tab.
    <Fact>
    Public Sub AllotmentShowsOnTheHolder()
        Dim holding As List(Of String) = Nothing
        AddCompany("EXAMPLE TRADING LIMITED", AddressOf AddShareholder,
                   Shareholder(Sub(f) holding = f.GrdAllocated.GetRows().Select(Function(r) r.Cells("NumberofShares").Text & " " & r.Cells("Ltype").Text).ToList()).ToArray())
        Assert.Equal({"60 Ordinary"}, holding)
    End Sub

    ''' <summary>Opens the company EXAMPLE TRADING LIMITED from the client list, as the user does, with the steps given.</summary>
    Private Function OpeningCompany(ParamArray steps As DialogStep()) As List(Of String)
        m_List.RefreshData(False, False)
        m_List.dg_Clients.Row = m_List.dg_Clients.GetRows().ToList().FindIndex(Function(r) CStr(r.Cells("Name").Value) = "EXAMPLE TRADING LIMITED")
        Return Driving(Replies(), AddressOf m_List.OpenTheClient, steps)
    End Function

    ' Documents: a password zip linked to the company with its password stored opens from the Documents tab's Path
    ' link: the PDF it holds is extracted with that password where the program opens documents.
    <Fact>
    Public Sub LinkedZipOpensFromTheDocumentsTab()
        Dim key As String = Nothing
        clsEncryptor.EncryptRijndael("Secret1", key)
        Assert.Equal("%PDF-1.4 board minutes", OpeningLinkedZip("'" & key & "'"))
    End Sub

    ' Documents: a password zip linked with Documents > Add, so with no password stored, asks for its password when its
    ' Path link is clicked and opens with the one typed.
    <Fact>
    Public Sub LinkedZipWithNoStoredPasswordAsksForIt()
        Assert.Equal("%PDF-1.4 board minutes", OpeningLinkedZip("NULL", InForm(Of frmFilePassword)(Sub(f)
                                                                                                         f.ActiveControl = f.tb_Password
                                                                                                         f.tb_Password.Text = "Secret1"
                                                                                                         f.OK_Button.PerformClick()
                                                                                                     End Sub)))
    End Sub

    ''' <summary>
    ''' A zip of one PDF, zipped as the program zips a secured document (with the key it makes of the password Secret1)
    ''' and linked to the company with the stored password given (as SQL), opened from the Documents tab's Path link,
    ''' with the steps given for the dialogs the click opens; gives the text of the PDF extracted where the program
    ''' opens documents, or Nothing.
    ''' </summary>
    Private Function OpeningLinkedZip(stored As String, ParamArray asked As DialogStep()) As String
        AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                              End Sub)
        Dim folder As String = Path.Combine(Path.GetTempPath(), "docs-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim zip As String = Path.Combine(folder, "Minutes.zip")
        Dim key As String = Nothing
        clsEncryptor.EncryptRijndael("Secret1", key)
        Using z As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(zip)) With {.Password = key}
            z.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("Minutes.pdf"))
            Dim pdf As Byte() = Text.Encoding.ASCII.GetBytes("%PDF-1.4 board minutes")
            z.Write(pdf, 0, pdf.Length)
        End Using
        Dac.ExecNonQuery("INSERT INTO PDFLINK (ClientNo, Description, [Path], docfile_password, Misc) SELECT Refno, 'Board minutes', '" & zip & "', " & stored & ", 0 FROM CLIENTSTORE")
        Environment.SetEnvironmentVariable("LOCALAPPDATA", folder)
        Try
            TimesheetBillingReportTests.WithZipProgram(Sub() OpeningCompany({InForm(Of frm_CombRegister)(Sub(f)
                                                                                                               ShowTab(f, f.tp_Documents)
                                                                                                               Dim view As DataGridView = f.GrdDocuments.Controls.OfType(Of DataGridView).First()
                                                                                                               GridClicks.ClickCell(f.GrdDocuments, 0, view.Columns("Path").Index, {&H201, &H202})
                                                                                                               f.bt_Close.InvokeOnClick()
                                                                                                           End Sub)}.Concat(asked).ToArray()))
            Dim extracted As String = Path.Combine(folder, "KTTmp", "Minutes.pdf")
            Return If(File.Exists(extracted), File.ReadAllText(extracted), Nothing)
        Finally
            Environment.SetEnvironmentVariable("LOCALAPPDATA", Nothing)
            Directory.Delete(folder, True)
        End Try
    End Function

    ' Jobs: a deferred job's year row on the Jobs tab shows Not Started with a button, which opens the
    ' job's workflow; the job started and saved there shows its start date on the tab.
    <Fact>
    Public Sub DeferredJobsNotStartedButtonOpensItsWorkflowToStartIt()
        AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                              End Sub)
        Dac.ExecNonQuery("INSERT INTO ServiceItems (ServiceName, Lanviria) VALUES ('Bookkeeping', 0)")
        Dim item As clsServiceItem = clsServiceManager.GetServiceItem("Bookkeeping", False)
        Dac.ExecNonQuery("INSERT INTO DefaultDeadline (Deadline, Service, Days, [Type], Staff, DateKey) VALUES ('Books received', " & item.RefNo & ", 0, 'Job Stage', 'Administrator', 0)")
        Dim company As DataRow = Dac.ExecuteFirstDataRow("SELECT Refno, REPID FROM CLIENTSTORE WHERE [Name] = 'EXAMPLE TRADING LIMITED'", Nothing)
        clsServiceManager.AddNonLanviriaService(CLng(company("Refno")), CStr(company("REPID")), "2026", item)
        ' The jobs' start and completion show under a Practice Manager licence (product 7), as the start takes it.
        Dim licence As stuLicense = CM_License
        CM_License = TestLicence(7)
        Dim shown As String = Nothing, started As Object = Nothing
        Try
            OpeningCompany(InForm(Of frm_CombRegister)(Sub(f)
                                                           ShowTab(f, f.tp_Jobs)
                                                           Dim view As DataGridView = f.grd_JobsAndServices.Controls.OfType(Of DataGridView).First()
                                                           Dim job As Integer = Array.FindIndex(f.grd_JobsAndServices.GetRows(), Function(r) CStr(r.Cells("ServiceName").Value) = "Bookkeeping")
                                                           ' The job's row header opens its year row.
                                                           GridClicks.ClickCell(f.grd_JobsAndServices, job, -1, {&H201, &H202})
                                                           Dim column As Integer = view.Columns("sStartDate").Index
                                                           shown = CStr(view.Rows(job + 1).Cells(column).FormattedValue)
                                                           GridClicks.ClickCell(f.grd_JobsAndServices, job + 1, column, {&H201, &H202})
                                                           GridClicks.ClickCell(f.grd_JobsAndServices, job + 1, column, {&H201, &H202}, 8)
                                                           started = DirectCast(f.grd_JobsAndServices.DataSource, DataSet).Tables("Subs").Select("ServiceName = 'Bookkeeping'").Single()("sStartDate")
                                                           f.bt_Close.InvokeOnClick()
                                                       End Sub),
                           InForm(Of frmServiceWorkflow)(Sub(d)
                                                             d.btn_StartService.PerformClick()
                                                             d.btn_Save.PerformClick()
                                                             d.Close()
                                                         End Sub))
        Finally
            CM_License = licence
        End Try
        Assert.Equal("Not Started", shown)
        Assert.Equal(Date.Today, CDate(started))
    End Sub

    ' Jobs: a job with no open stage, ticked complete on the register's Jobs tab (no period end taken), is saved as
    ' complete today.
    <Fact>
    Public Sub JobWithNoOpenStageTickedCompleteIsSaved()
        AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                              End Sub)
        Dac.ExecNonQuery("INSERT INTO ServiceItems (ServiceName, Lanviria) VALUES ('Bookkeeping', 0)")
        Dim item As clsServiceItem = clsServiceManager.GetServiceItem("Bookkeeping", False)
        Dim company As DataRow = Dac.ExecuteFirstDataRow("SELECT Refno, REPID FROM CLIENTSTORE WHERE [Name] = 'EXAMPLE TRADING LIMITED'", Nothing)
        clsServiceManager.AddNonLanviriaService(CLng(company("Refno")), CStr(company("REPID")), "2026", item)
        Dim licence As stuLicense = CM_License
        CM_License = TestLicence(7)
        Try
            OpeningCompany(InForm(Of frm_CombRegister)(Sub(f)
                                                           ShowTab(f, f.tp_Jobs)
                                                           Dim view As DataGridView = f.grd_JobsAndServices.Controls.OfType(Of DataGridView).First()
                                                           Dim job As Integer = Array.FindIndex(f.grd_JobsAndServices.GetRows(), Function(r) CStr(r.Cells("ServiceName").Value) = "Bookkeeping")
                                                           GridClicks.ClickCell(f.grd_JobsAndServices, job, -1, {&H201, &H202})
                                                           GridClicks.ClickCell(f.grd_JobsAndServices, job + 1, view.Columns("sComplete").Index, {&H201, &H202})
                                                           f.bt_Close.InvokeOnClick()
                                                       End Sub))
        Finally
            CM_License = licence
        End Try
        Dim saved As DataRow = Dac.ExecuteFirstDataRow("SELECT sComplete, sDateComplete FROM Services WHERE ServiceName = 'Bookkeeping'", Nothing)
        Assert.True(CBool(saved("sComplete")))
        Assert.Equal(Date.Today, CDate(saved("sDateComplete")))
    End Sub

    ' Links: the button of a link on the company's Links tab closes the register and opens the linked client.
    <Fact>
    Public Sub LinkButtonOpensTheLinkedClient()
        AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                              End Sub)
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], Forename, Surname, [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES ('JON01', 'Anne Jones', 'Anne', 'Jones', 'Individual', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dac.ExecNonQuery("INSERT INTO Contact (Clientno) SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'JON01'")
        Dac.ExecNonQuery("INSERT INTO LinkManagement (ClientNo, ClientID, AssosiateClientID, DescriptionOfAss) SELECT c.Refno, c.CLIENTID, p.Refno, 'Accountant' FROM CLIENTSTORE c, CLIENTSTORE p WHERE c.CLIENTID <> 'JON01' AND p.CLIENTID = 'JON01'")
        Dim opened As String = Nothing
        OpeningCompany(InForm(Of frm_CombRegister)(Sub(f)
                                                       ShowTab(f, f.tp_Links)
                                                       Dim column As Integer = f.grd_Links.Controls.OfType(Of DataGridView).First().Columns("Open").Index
                                                       GridClicks.ClickCell(f.grd_Links, 0, column, {&H201, &H202})
                                                       GridClicks.ClickCell(f.grd_Links, 0, column, {&H201, &H202}, 8)
                                                   End Sub),
                       InForm(Of FrmPersonMaintain)(Sub(f)
                                                        opened = f.tb_Forenames.Text & " " & f.tb_Surname.Text
                                                        f.btn_Close.InvokeOnClick()
                                                    End Sub))
        Assert.Equal("Anne Jones", opened)
    End Sub

    ' All Addresses: a new unincorporated charity's register hides its third address tab (the first address, typed
    ' before); OK in the all-addresses dialog, whose section for that tab is hidden too, keeps the first address.
    <Fact>
    Public Sub AllAddressesOkKeepsTheHiddenFirstAddress()
        Dim kept As String = Nothing
        Driving(Replies(), Sub() m_List.dd_CreateCharityUnincorporated.InvokeOnClick(),
                InForm(Of frm_CombRegister)(Sub(f)
                                                f.tb_Premise.Text = "2 Low Road"
                                                Assert.False(f.UiTabAddress3.TabVisible)
                                                ClientJobTests.WithDialog(Of frmAllAddresses)(Sub(d) d.OK_Button.PerformClick(), AddressOf f.rbtn_AllAddress.InvokeOnClick)
                                                kept = f.tb_Premise.Text
                                                f.Close()
                                            End Sub))
        Assert.Equal("2 Low Road", kept)
    End Sub

End Class
