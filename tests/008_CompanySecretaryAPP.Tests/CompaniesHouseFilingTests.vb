Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The Companies House filing jobs as ADMINISTRATOR runs them from a company's register, against the
''' gateway stand-in (stubs/CHGateway) that the test starts with its own copy of the companies, on the database of
''' StartAndDiaryTests with a Company Secretarial licence row and the stand-in's presenter in the options.
''' </summary>
Public Class CompaniesHouseFilingTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Friend ReadOnly m_List As New frm_Client
    Private ReadOnly m_Gateway As Process
    Private ReadOnly m_Licensed As Boolean
    Private ReadOnly m_ExePath As Object
    Private ReadOnly m_ReportPath As Object
    Private ReadOnly m_Startup As Object
    Private ReadOnly m_Companies As String = Path.Combine(Path.GetTempPath(), "chgw-" & Guid.NewGuid().ToString("N") & ".xml")

    Public Sub New()
        Dim data As String = GetSetting("CM+", "Controls", "DataPath")
        SchemaDatabase.Make(Path.Combine(data, "LOGS.mdb"), "LOGS")
        For Each folder As String In {"CHFiler", "XML", "PDF"}
            Directory.CreateDirectory(Path.Combine(data, folder))
        Next
        SchemaDatabase.Make(Path.Combine(data, "CHFiler", "CHHistory.mdb"), "CHHistory")
        ' The history database's folder, also under the spelling ConnectionClass reads it by (Mono keeps each spelling apart).
        SaveSetting("CH FILER", "Paths", "DBPath", Path.Combine(data, "CHFiler"))
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CH FILER\\Paths", True).SetValue("DBPath", Path.Combine(data, "CHFiler"))
        ' As the start and the log-in do: the licence read at the start, the folders and presenter of the options.
        Dac.ExecNonQuery("INSERT INTO RegDetails (Active, ExpDate, [Number], Product, regdate, Serial) VALUES (-1, #31/12/2099#, 10, 23, #01/01/2020#, 'CS-TEST')")
        m_Licensed = COSEC_License.Active
        COSEC_License.Active = True
        Dac.ExecNonQuery("UPDATE SYSTEM_INFO SET Cosec_PresenterId = '00000000001', Cosec_AuthCode = 'ABC123', CH_Email = 'presenter@example.com'")
        UsePresenter(data)
        ' As the start puts the report files beside the program, where the report factory loads them (COSEC exepath).
        Dim reports As String = Path.Combine(data, "Reports 2015")
        Directory.CreateDirectory(reports)
        For Each report As String In Directory.GetFiles(Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Reports"), "*.rpt")
            File.Copy(report, Path.Combine(reports, Path.GetFileName(report)))
        Next
        Using cosec As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\VB and VBA Program Settings\\COSEC\\Controls")
            m_ExePath = cosec.GetValue("exepath")
            cosec.SetValue("exepath", data & "/")
        End Using
        ' The report path the start sets, where the confirmation statement's check and confirm report is loaded from.
        Using paths As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\VB and VBA Program Settings\\CM+\\Paths")
            m_ReportPath = paths.GetValue("ReportPath")
            paths.SetValue("ReportPath", reports & "/")
        End Using
        ' The Run key the start makes (Windows has it), where the poller's "run at start-up" keeps the filing checker.
        Using run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            m_Startup = run.GetValue("KTRAYPOLLAPP")
        End Using

        ' The stand-in on a free port of this machine, and the settings that point the program at it.
        Dim root As String = SchemaDatabase.RepositoryRoot()
        File.Copy(Path.Combine(root, "stubs", "CHGateway", "companies.xml"), m_Companies)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        m_Gateway = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(root, "stubs", "CHGateway", "bin", "Debug", "net48", "CHGateway.exe") & """ --port " & port &
                                                       " --data """ & m_Companies & """ --presenter 00000000001 ABC123 --hmrc AGENT0001 secret1 --api-key key") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        m_Gateway.StandardOutput.ReadLine()
        Dim url As String = "http://127.0.0.1:" & port
        ' As StartAndDiaryTests.UseDataFolder writes this key, under the spelling its readers use (Mono keeps each apart).
        Dim controls As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\CM+\Controls", True)
        controls.SetValue("CHGatewayUrl", url & "/v1-0/xmlgw/Gateway")
        controls.SetValue("HMRCTestGatewayUrl", url & "/submission")
        controls.SetValue("HMRCGatewayUrl", url & "/submission")
        ' The data check first asks whether the internet can be reached: through the stand-in, as http_proxy does.
        WebRequest.DefaultWebProxy = New WebProxy(url)

        PMDebugNationality = Utility.DoesNationalityTableExist
        fClientManager = New ClientManager_BLL.CMCoordinator(PMDebugVersion, PMDebugNationality)
        m_List.Show()
        m_List.SetFormForLoggedInUser()
    End Sub

    ''' <summary>
    ''' The folders and the presenter of the options, as the program holds them once read. A method of its own, because
    ''' Mono may run CustomerGlobal's initializer when it compiles a method that names it, before the database exists.
    ''' </summary>
    Private Shared Sub UsePresenter(data As String)
        General.CustomerGlobal.XML_Folder = Path.Combine(data, "XML") & "/"
        General.CustomerGlobal.PDF_Folder = Path.Combine(data, "PDF") & "/"
        General.CustomerGlobal.RefreshCredentialsDictionary()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_List.Dispose()
        m_Gateway.Kill()
        m_Gateway.WaitForExit()
        File.Delete(m_Companies)
        For Each name As String In {"CHGatewayUrl", "HMRCTestGatewayUrl", "HMRCGatewayUrl"}
            DeleteSetting("CM+", "Controls", name)
        Next
        WebRequest.DefaultWebProxy = Nothing
        Using cosec As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\VB and VBA Program Settings\\COSEC\\Controls")
            If m_ExePath Is Nothing Then cosec.DeleteValue("exepath", False) Else cosec.SetValue("exepath", m_ExePath)
        End Using
        Using paths As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\VB and VBA Program Settings\\CM+\\Paths")
            If m_ReportPath Is Nothing Then paths.DeleteValue("ReportPath", False) Else paths.SetValue("ReportPath", m_ReportPath)
        End Using
        Using run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            If m_Startup Is Nothing Then run.DeleteValue("KTRAYPOLLAPP", False) Else run.SetValue("KTRAYPOLLAPP", m_Startup)
        End Using
        COSEC_License.Active = m_Licensed
        m_Data.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the work while a timer hands each form that shows (once it has loaded) to the step given for its type,
    ''' answers message boxes with the reply, closes the reminder of the job's deadlines due today and starts the company
    ''' secretarial job the register offers; gives the message boxes' texts. A failed step closes its form and fails the test.
    ''' </summary>
    Friend Shared Function Running(reply As String, work As Action, ParamArray steps() As KeyValuePair(Of Type, Action(Of Form))) As List(Of String)
        Dim asked As New List(Of String)
        Dim failed As Exception = Nothing
        Dim timers As New List(Of Timer)
        Dim shown As New Dictionary(Of Form, Integer)
        ' A timer does not tick again while its handler waits in a dialog, so each step runs under a timer of its own.
        Dim watch As Action = Nothing
        watch = Sub()
                    Dim timer As New Timer With {.Interval = 150}
                    timers.Add(timer)
                    AddHandler timer.Tick, Sub()
                                               For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                                                   ' Mono's message box draws its text, which it keeps in a field.
                                                   asked.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                               Next
                                               LoginJobTests.AnswerMessageBoxes(reply)
                                               For Each job As frmCoSec In Application.OpenForms.OfType(Of frmCoSec).Where(Function(x) x.Visible).ToList()
                                                   job.btn_Save.PerformClick()
                                               Next
                                               For Each reminder As ReminderForm In Application.OpenForms.OfType(Of ReminderForm).Where(Function(x) x.Visible).ToList()
                                                   reminder.btn_Close.PerformClick()
                                               Next
                                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.Tag Is Nothing AndAlso steps.Any(Function(s) s.Key Is x.GetType()) AndAlso RegisterJobTests.Settled(x))
                                               If f Is Nothing Then Return
                                               ' Shown a few ticks after its Load and Shown handlers.
                                               shown(f) = If(shown.ContainsKey(f), shown(f), 0) + 1
                                               If shown(f) < 4 Then Return
                                               f.Tag = "done"
                                               watch()
                                               Try
                                                   steps.First(Function(s) s.Key Is f.GetType()).Value.Invoke(f)
                                               Catch ex As Exception
                                                   failed = ex
                                                   f.Close()
                                               End Try
                                           End Sub
                    timer.Start()
                End Sub
        watch()
        Try
            work()
        Finally
            timers.ForEach(Sub(t) t.Dispose())
        End Try
        If failed IsNot Nothing Then Throw New Exception("In a dialog: " & failed.ToString())
        Return asked
    End Function

    ''' <summary>A step for the forms of type T.</summary>
    Friend Shared Function Step_(Of T As Form)(act As Action(Of T)) As KeyValuePair(Of Type, Action(Of Form))
        Return New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(DirectCast(f, T)))
    End Function

    ''' <summary>Types each text into its box, as the user fills a form.</summary>
    Friend Shared Sub Typing(ByVal typed As Dictionary(Of TextBoxBase, String))
        For Each box As KeyValuePair(Of TextBoxBase, String) In typed
            box.Key.Text = box.Value
        Next
    End Sub

    ''' <summary>The register's step: each box given its text as the user types it and moves on, then Save and Close.</summary>
    Friend Shared Function Editing(boxes As Func(Of frm_CombRegister, Dictionary(Of TextBoxBase, String))) As KeyValuePair(Of Type, Action(Of Form))
        Return Step_(Of frm_CombRegister)(Sub(f)
                                              For Each box As KeyValuePair(Of TextBoxBase, String) In boxes(f)
                                                  f.ActiveControl = box.Key
                                                  box.Key.Text = box.Value
                                              Next
                                              f.ActiveControl = f.tb_ClientRef
                                              f.rbtn_Save.InvokeOnClick()
                                              f.bt_Close.InvokeOnClick()
                                          End Sub)
    End Function

    ''' <summary>The step of the officer's form: Ms Clare Black, a director (or what the office given makes her) appointed on the date given with her consent, saved and closed.</summary>
    Friend Shared Function AppointingDirector(appointed As Date, Optional office As Action(Of FrmPersonMaintain) = Nothing) As KeyValuePair(Of Type, Action(Of Form))
        Return Step_(Of FrmPersonMaintain)(Sub(f)
                                               f.MTitle.Value = "Ms"
                                               Typing(New Dictionary(Of TextBoxBase, String) From {{f.tb_Forenames, "Clare"}, {f.tb_Surname, "Black"}, {f.tb_DefaultOfficerForename, "Clare"},
                                                   {f.tb_DefaultOfficerSurname, "Black"}, {f.tb_Premise, "9 Mill Lane"}, {f.tb_Town, "Hull"}, {f.tb_DefaultOccupation, "Engineer"}, {f.tb_Dob, "03/04/1980"}})
                                               f.cboGender.Text = "Female"
                                               f.cbo_Nationality.Text = "British"
                                               f.MCountryCombo.SelectedIndex = 0
                                               f.rbtn_Save.InvokeOnClick()
                                               Call If(office, Sub(x) x.rb_Is_Director.Checked = True).Invoke(f)
                                               ' As the user enters the date and moves on.
                                               f.ActiveControl = f.cDateAppointed
                                               f.cDateAppointed.Value = appointed
                                               f.ActiveControl = f.cb_ConsentToAct
                                               f.cb_ConsentToAct.Checked = True
                                               f.rbtn_Save.InvokeOnClick()
                                               f.btn_Close.InvokeOnClick()
                                           End Sub)
    End Function

    ''' <summary>Adds a company of the stand-in's companies.xml (by default 01234567) as Clients > Add > Company limited by shares (or the command given) does, with its job.</summary>
    Friend Sub AddCompany(Optional name As String = "EXAMPLE TRADING LIMITED", Optional number As String = "01234567", Optional code As String = "A1B2C3", Optional add As Janus.Windows.Ribbon.DropDownCommand = Nothing)
        Running("Yes", Sub() Call If(add, m_List.dd_CreateCoShares).InvokeOnClick(),
                Step_(Of frm_CombRegister)(Sub(f)
                                               Typing(New Dictionary(Of TextBoxBase, String) From {{f.tb_CompanyName, name}, {f.tb_Premise, "1 High Street"},
                                                   {f.tb_PostTown, "York"}, {f.tb_PostCode, "YO1 7HH"}, {f.tb_RegisteredNo, number}, {f.tb_CAC, code}})
                                               f.MCountryCombo.SelectedIndex = 0
                                               f.rbtn_Save.InvokeOnClick()
                                               f.Close()
                                           End Sub))
        m_List.RefreshData(False, False)
        m_List.dg_Clients.Row = 0
    End Sub

    ''' <summary>
    ''' Opens the company's register from the client list, where the first step works, then, as the register offers
    ''' the filing, files each form the filing screen shows with the button named, keeps its PDF, and closes the screen
    ''' and the poller's offer; gives the forms offered and the filing screen's statuses and error messages.
    ''' </summary>
    Friend Function FileFromTheRegister(button As String, ParamArray work() As KeyValuePair(Of Type, Action(Of Form))) As List(Of String)
        Dim seen As New List(Of String)
        seen.AddRange(Running("Yes", AddressOf m_List.OpenTheClient, work.Concat({
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnYes.PerformClick()),
            Step_(Of frm_CH_FormGenerator)(Sub(f)
                                               seen.AddRange(f.FormActions.Select(Function(a) a.FormName))
                                               ' Close lies clear of the e-File panel, where the user can press it.
                                               Assert.False(f.bt_Close.Bounds.IntersectsWith(f.Panel2.Bounds))
                                               For i As Integer = 0 To f.dg_SelectFormsList.RowCount - 1
                                                   f.dg_SelectFormsList.CurrentCell = f.dg_SelectFormsList.Rows(i).Cells("FormName")
                                                   DirectCast(f.Controls.Find(button, True).Single(), Button).PerformClick()
                                                   seen.Add(f.Status.Text)
                                               Next
                                               f.bt_Close.PerformClick()
                                           End Sub),
            Step_(Of frmPDFExport)(Sub(f) f.OK_Button.PerformClick()),
            Step_(Of frm_Error)(Sub(f)
                                    seen.Add(f.tb_ErrorMessage.Text)
                                    f.bt_Cancel.PerformClick()
                                End Sub),
            Step_(Of FrmPoller)(Sub(f) f.BtnClose.PerformClick())}).ToArray()))
        Return seen
    End Function

    ''' <summary>The company as the stand-in holds it now.</summary>
    Friend Function HeldCompany(Optional number As String = "01234567") As XElement
        Return XDocument.Load(m_Companies).Root.Elements("Company").Single(Function(c) c.Descendants(Xmlgw + "CompanyNumber").First().Value = number).Element(Xmlgw + "CompanyData")
    End Function

    Friend Shared ReadOnly Xmlgw As XNamespace = "http://xmlgw.companieshouse.gov.uk"

    Friend Shared Function FirstValue(sql As String) As Object
        Return Dac.ExecuteDataTable(sql, Nothing).Rows(0)(0)
    End Function

    ' A new registered office saved in the register is offered as AD01; e-filed, the gateway accepts it and
    ' changes the company's registered office, the status poll records it as accepted, and its PDF is kept.
    <Fact>
    Public Sub RegisteredOfficeChangeIsFiledAcceptedAndApplied()
        AddCompany()
        Dim seen As List(Of String) = FileFromTheRegister("bt_eFile", Editing(Function(f)
                                                                                  ' The address block's Registered Office tab, as the user picks it by its header.
                                                                                  Assert.True(f.TABAddresses.GetTabRect(f.TABAddresses.TabPages.IndexOf(f.UiTabAddress3)).Height > 0)
                                                                                  f.TABAddresses.SelectedTab = f.UiTabAddress3
                                                                                  Return New Dictionary(Of TextBoxBase, String) From {
                                                                                      {f.tb_Premise, "2 Low Road"}, {f.tb_PostTown, "Leeds"}, {f.tb_PostCode, "LS1 1AA"}}
                                                                              End Function))
        Assert.Equal("AD01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.Equal("Leeds", HeldCompany().Element(Xmlgw + "RegisteredOfficeAddress").Element(Xmlgw + "PostTown").Value)
        Assert.Equal("ACCEPT", FirstValue("SELECT CurrentStatus FROM eLog_Header WHERE FormName = 'AD01'"))
        Assert.Single(Directory.GetFiles(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "PDF"), "AD01*.pdf"))
    End Sub

    ' A director appointed from the register's Officers tab is offered as AP01; the gateway rejects it, as she is
    ' appointed before the company was incorporated: the rejection is shown with its reason and kept in the e-log.
    <Fact>
    Public Sub OfficerAppointedBeforeIncorporationIsRejectedWithItsReason()
        AddCompany()
        Dim logged As String = ""
        Dim seen As List(Of String) = FileFromTheRegister("bt_eFile",
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.TAB_CombinedRegister.SelectedTab = f.tp_Officers
                                           f.rbtn_Add.InvokeOnClick()
                                           ' Then Logs > e-Log, as the user looks the filing up.
                                           f.bt_eLogs.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of FrmLogHistory)(Sub(f)
                                        logged = f.dg_LogHistory.Columns("Log").HeaderText & ": " & CStr(f.dg_LogHistory.Rows(0).Cells("Log").Value)
                                        f.Close()
                                    End Sub),
            Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
            AppointingDirector(New Date(2010, 1, 4)))
        Dim reason As String = "The appointment date is before the company was incorporated"
        Assert.Equal("AP01", seen(0))
        Assert.StartsWith("History: ", logged)
        Assert.Contains("REJECT", logged)
        Assert.Contains(reason, logged)
        Assert.Contains(seen, Function(x) x.Contains(reason))
        Assert.Equal("REJECT", FirstValue("SELECT CurrentStatus FROM eLog_Header WHERE FormName = 'AP01'"))
        Assert.StartsWith(reason, CStr(FirstValue("SELECT Description FROM eLog_Rejections")))
        Assert.DoesNotContain("Black", HeldCompany().Element(Xmlgw + "Officers").Value)
    End Sub

    ' The next accounts' date moved on the Dates tab is offered as AA01 through its options dialog, which comes
    ' with both dates; e-filed, the gateway accepts it and takes the company's new accounting reference date.
    <Fact>
    Public Sub AccountingReferenceDateChangeIsFiledAndApplied()
        AddCompany()
        Dac.ExecNonQuery("UPDATE CLIENTSTORE SET Next_ACS_MadeUpTo = #03/31/2027#")
        Dim dates As String = ""
        Dim seen As List(Of String) = FileFromTheRegister("bt_eFile",
            Editing(Function(f) New Dictionary(Of TextBoxBase, String) From {{f.tb_YearEndDate, "30/06"}, {f.tb_NextAccountsMadeUpTo, "30/06/2027"}}),
            Step_(Of frm_ACRefDateChangeOptions)(Sub(f)
                                                     dates = f.tb_OldDate.Text & " " & f.tb_NewDate.Text
                                                     f.bt_Continue.PerformClick()
                                                 End Sub))
        Assert.Equal("31/03/2027 30/06/2027", dates)
        Assert.Equal("AA01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.Equal("30-06", CStr(HeldCompany().Parent.Attribute("AccountRefDate")))
    End Sub

    ' The filing screen offers e-File for a form still to file, and not for one already sent (as the annual return
    ' comes when it may only be previewed), whichever row the user selects first.
    <Fact>
    Public Sub FilingScreenOffersNoEFileForASentForm()
        General_SelectedClient.Update_Client(9, "Acme Ltd", "GUID-9", "Private Company Limited by Shares")
        Dim actions As New List(Of General.FormAction) From {
            New General.FormAction With {.FormName = "AD01", .FormDescription = "Change of registered office address", .Form_CH_FilerFields = New Dictionary(Of String, Object) From {{"PostTown", "Leeds"}}},
            New General.FormAction With {.FormName = "AR01", .FormDescription = "Annual Return", .Form_CH_FilerFields = New Dictionary(Of String, Object) From {{"Client Name", "Acme Ltd"}}, .Form_CH_eFIle_Sent = True}}
        Dim offered As New List(Of Boolean)
        Using f As New frm_CH_FormGenerator With {.FormActions = actions}
            f.Show()
            For Each i As Integer In {1, 0, 1}
                f.dg_SelectFormsList.CurrentCell = f.dg_SelectFormsList.Rows(i).Cells("FormName")
                offered.Add(f.bt_eFile.Enabled)
            Next
            ' Closed as the user closes it, past the poller's offer.
            JanusFormTests.CloseDialogs(Of FrmPoller)(AddressOf f.Close)
        End Using
        Assert.Equal({False, True, False}, offered)
    End Sub

    ' Options > Reset Submission Number: with the prefix emptied, Close clicked closes the dialog.
    <Fact>
    Public Sub ResetSubmissionNumberClosesFromAnEmptiedPrefix()
        Dim f As New frm_ResetSubmissionNo
        f.Show()
        f.tb_Prefix.Focus()
        f.tb_Prefix.Text = ""
        GridClicks.SendMouse(f.bt_Close, (&H201, New Drawing.Point(5, 5)), (&H202, New Drawing.Point(5, 5)))
        Assert.True(f.IsDisposed)
    End Sub

    ' Options > Reset Submission Number: with the number emptied, Save pressed twice is refused and the number stays.
    <Fact>
    Public Sub ResetSubmissionNumberRefusesAnEmptiedNumber()
        Dim f As New frm_ResetSubmissionNo
        f.Show()
        f.tb_SubmissionNo.Focus()
        f.tb_SubmissionNo.Text = ""
        DiaryCommsJobsTests.Answering("OK", Sub()
                                                f.bt_Save.PerformClick()
                                                f.bt_Save.PerformClick()
                                            End Sub)
        f.bt_Close.PerformClick()
        Assert.Equal(1, New SubmissionNo_BLL().bo_GetCurrentSubNoRecord.SubmissionNo)
    End Sub

    ''' <summary>Saves the company under a new name, its resolution date given in the name change options, and files the NM01 offered with the button named.</summary>
    Private Function FileNewName(button As String) As List(Of String)
        AddCompany()
        Return FileFromTheRegister(button,
            Editing(Function(f) New Dictionary(Of TextBoxBase, String) From {{f.tb_CompanyName, "EXAMPLE TRADING UK LIMITED"}}),
            Step_(Of frm_NameChangeOptions)(Sub(f)
                                                f.tb_ResolutionDate.Text = Date.Today.ToString("dd/MM/yyyy")
                                                f.bt_Continue.PerformClick()
                                            End Sub))
    End Function

    ' A new company name saved in the register is offered as NM01 through the name change options (its resolution
    ' date); e-filed, the gateway accepts it and the company takes the name.
    <Fact>
    Public Sub ChangeOfNameIsFiledAndApplied()
        Dim seen As List(Of String) = FileNewName("bt_eFile")
        Assert.Equal("NM01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.Equal("EXAMPLE TRADING UK LIMITED", HeldCompany().Element(Xmlgw + "CompanyName").Value)
    End Sub

    ' By post: the new name's NM01 filed with File PDF by Post is kept as its paper form, with the new name, and
    ' nothing goes to the gateway; with no error box, it is marked filed, as the register keeps the name change filed.
    <Fact>
    Public Sub ChangeOfNameFiledByPostIsKeptAsItsPaperForm()
        Dim seen As List(Of String) = FileNewName("bt_ProduceForm")
        Assert.Equal("NM01", seen(0))
        Assert.DoesNotContain(seen, Function(x) x.Contains("SYSTEM ERROR"))
        Assert.True(CBool(FirstValue("SELECT coname_filed FROM ClientCompanyFields")))
        Dim paper As String = Directory.GetFiles(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "PDF"), "NM01*.pdf").Single()
        Assert.Contains("EXAMPLE TRADING UK LIMITED", File.ReadAllText(paper))
        ' The company's number on its form, with the presenter box off.
        Assert.Contains("01234567", File.ReadAllText(paper))
        Assert.Equal("EXAMPLE TRADING LIMITED", HeldCompany().Element(Xmlgw + "CompanyName").Value)
    End Sub

    ' A new name and a new registered office saved together are offered as NM01 and AD01, both e-filed to
    ' the one gateway in turn (each reply given back, so that the later requests find a connection), and both applied.
    <Fact>
    Public Sub NameAndRegisteredOfficeChangedTogetherAreBothFiledAndApplied()
        AddCompany()
        Dim seen As List(Of String) = FileFromTheRegister("bt_eFile",
            Editing(Function(f)
                        f.TABAddresses.SelectedTab = f.UiTabAddress3
                        Return New Dictionary(Of TextBoxBase, String) From {{f.tb_CompanyName, "EXAMPLE TRADING UK LIMITED"}, {f.tb_Premise, "2 Low Road"}, {f.tb_PostTown, "Leeds"}, {f.tb_PostCode, "LS1 1AA"}}
                    End Function),
            Step_(Of frm_NameChangeOptions)(Sub(f)
                                                f.tb_ResolutionDate.Text = Date.Today.ToString("dd/MM/yyyy")
                                                f.bt_Continue.PerformClick()
                                            End Sub))
        Assert.Equal({"NM01", "AD01"}, seen.Take(2).OrderByDescending(Function(x) x))
        Assert.Equal(2, seen.Where(Function(x) x.Contains("Filed new submission")).Count())
        Assert.Equal("EXAMPLE TRADING UK LIMITED", HeldCompany().Element(Xmlgw + "CompanyName").Value)
        Assert.Equal("Leeds", HeldCompany().Element(Xmlgw + "RegisteredOfficeAddress").Element(Xmlgw + "PostTown").Value)
    End Sub

End Class
