Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The register's Companies House data check: download, compare and apply, against the gateway stand-in
''' and on the database of CompaniesHouseFilingTests, whose set-up and dialog steps these tests share.
''' </summary>
Partial Public Class CompaniesHouseFilingTests

    ''' <summary>
    ''' Runs the work with the company secretarial coordinator and the 64-8 gateway switch that the program's start
    ''' sets (MDIMain), and gives back the ones before.
    ''' </summary>
    Private Shared Sub WithCoordinator(work As Action)
        Dim before As CoSecCoordinator = ModGlobal.fCompanySecretary
        Dim switch As Boolean = ModGlobal.PMR64_8Switch
        ModGlobal.fCompanySecretary = New CoSecCoordinator
        ModGlobal.PMR64_8Switch = True
        Try
            work()
        Finally
            ModGlobal.fCompanySecretary = before
            ModGlobal.PMR64_8Switch = switch
        End Try
    End Sub

    ''' <summary>
    ''' The register's step: Data Check, then on the page given a click on the link (the first or second link column) of
    ''' the row given (the first by default) of the differences grid, as the user does, whose text goes to clicked; then
    ''' Save and Close.
    ''' </summary>
    Friend Shared Function ClickingDifference(page As Func(Of frm_CombRegister, Janus.Windows.UI.Tab.UITabPage), grid As Func(Of frm_CombRegister, Janus.Windows.GridEX.GridEX),
                                              link As Integer, clicked As Action(Of String), Optional row As Integer = 0) As KeyValuePair(Of Type, Action(Of Form))
        Return Step_(Of frm_CombRegister)(Sub(f)
                                              f.bt_Check.InvokeOnClick()
                                              RegisterJobTests.ShowTab(f, page(f))
                                              Dim view As DataGridView = grid(f).Controls.OfType(Of DataGridView).First()
                                              Dim column As Integer = view.Columns.OfType(Of DataGridViewLinkColumn).ElementAt(link).Index
                                              clicked(CStr(view.Rows(row).Cells(column).FormattedValue))
                                              GridClicks.ClickCell(grid(f), row, column, {&H201, &H202})
                                              f.rbtn_Save.InvokeOnClick()
                                              f.bt_Close.InvokeOnClick()
                                          End Sub)
    End Function

    ' Data Check downloads the company from the gateway, lists what differs from the register (the company's
    ' fields, its officers and shareholders), and Update then Save write the company's differences into the register.
    <Fact>
    Public Sub DataCheckDownloadsComparesAndApplies()
        AddCompany()
        Dim differences As New List(Of String)
        Dim officers As New List(Of String)
        Dim holdings As Integer = -1
        WithCoordinator(Sub() Running("OK", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.bt_Check.InvokeOnClick()
                                           differences.AddRange(f.grdCompanyDownloadDiffs.GetRows().Select(Function(r) CType(r.DataRow, DownloadDifference).DownloadValue))
                                           officers.AddRange(f.grdOfficerDownloadDiffs.GetRows().Select(Function(r) CStr(r.Cells("OfficerName").Value)))
                                           holdings = f.grd_ShareHoldingsDiffs.RowCount
                                           f.btn_UpdateCompanyChanges.PerformClick()
                                           f.rbtn_Save.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Contains("02/04/2012", differences)
        Assert.Equal({"John Smith", "Mary Jones"}, officers)
        Assert.Equal(1, holdings)
        Assert.Equal(New Date(2012, 4, 2), CDate(FirstValue("SELECT IncorporationDate FROM ClientCompanyFields")))
    End Sub

    ' Data Check lists the next confirmation statement's made-up date, 14 days before Companies House's due date of
    ' 16/04/2026; a double-click on the register's date takes it off the list, and a second one lists the same date again.
    <Fact>
    Public Sub NextMadeUpDateDoubleClickedOffAndOnIsListedWithTheSameDate()
        AddCompany()
        Dim listed As New List(Of String)
        Dim field As String = Utility.CompanyFields.NEXT_AR_MADE_UP_TO.ToString()
        WithCoordinator(Sub() Running("No", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.bt_Check.InvokeOnClick()
                                           Dim at As New Drawing.Point(5, 5)
                                           For i As Integer = 0 To 2
                                               If i > 0 Then GridClicks.SendMouse(f.tb_Next_AR_MadeUpTo, (&H201, at), (&H202, at), (&H203, at), (&H202, at))
                                               listed.Add(String.Join(",", f.grdCompanyDownloadDiffs.GetRows().Select(Function(r) CType(r.DataRow, DownloadDifference)).Where(Function(d) d.FieldName = field).Select(Function(d) d.DownloadValue)))
                                           Next
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Equal({"02/04/2026", "", "02/04/2026"}, listed)
    End Sub

    ' A new company limited by shares, downloaded by Data Check and saved for the first time, is offered
    ' the Company Secretarial job.
    <Fact>
    Public Sub DownloadedCompanyIsOfferedTheJobOnItsFirstSave()
        Dim asked As List(Of String) = Nothing
        WithCoordinator(Sub() asked = Running("No", Sub() m_List.dd_CreateCoShares.InvokeOnClick(),
            Step_(Of frm_CombRegister)(Sub(f)
                                           Typing(New Dictionary(Of TextBoxBase, String) From {{f.tb_RegisteredNo, "07000001"}, {f.tb_CAC, "H4J5K6"}})
                                           f.bt_Check.InvokeOnClick()
                                           f.btn_UpdateCompanyChanges.PerformClick()
                                           f.rbtn_Save.InvokeOnClick()
                                           f.Close()
                                       End Sub)))
        Assert.Contains("Do you want to add a Company Secretarial service to this client record?", asked)
    End Sub

    ' A company whose number has a prefix Companies House does not use (XY): Data Check says the company details
    ' request could not be made, as the number's format is invalid, and downloads nothing.
    <Fact>
    Public Sub DataCheckOfANumberWithAnUnknownPrefixSaysItsFormatIsInvalid()
        AddCompany(number:="XY123456")
        Dim asked As List(Of String) = Nothing
        WithCoordinator(Sub() asked = Running("OK", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.bt_Check.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub)))
        Assert.Contains(asked, Function(x) x.StartsWith("ERROR:  Create XML for:  Company Details Request") AndAlso x.Contains("Company Number invalid registration number format"))
        Assert.Contains("No data has been downloaded the registration is invalid or can't be found at Companies House", asked)
    End Sub

    ' With no internet, a data check that can't reach the internet says so and leaves download mode, so a job added
    ' next on the Jobs tab (VAT, with its licence in this test's database) and started is listed.
    <Fact>
    Public Sub JobIsAddedAfterADataCheckWithNoInternet()
        AddCompany()
        Dim jobs As List(Of String) = Nothing
        Dim asked As List(Of String) = Nothing
        Dac.ExecNonQuery("INSERT INTO RegDetails ([Active], [Number], [Product]) VALUES (-1, 5, 19)")
        ' Nothing listens on this port, so the internet can't be reached.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        WithCoordinator(Sub() asked = Running("OK", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.bt_Check.InvokeOnClick()
                                           RegisterJobTests.ShowTab(f, f.tp_Jobs)
                                           f.rbtn_DD_Add.Commands.Cast(Of Janus.Windows.Ribbon.DropDownCommand).First(Function(c) c.Text = "VAT").InvokeOnClick()
                                           jobs = f.grd_JobsAndServices.GetRows().Select(Function(r) CStr(r.Cells("ServiceName").Value)).ToList()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frmVAT)(Sub(f) f.btn_Save.PerformClick())))
        Assert.Contains("Practice manager could not connect to the internet.", asked)
        Assert.Contains("VAT", jobs)
    End Sub

    ' Add Existing PSC: after the data check, the PSC differences grid's second link on the PSC Companies House holds
    ' and the register lacks lists the existing clients of his name; the one picked, saved as PSC, is the company's PSC.
    <Fact>
    Public Sub DataCheckAddsAnExistingClientAsThePsc()
        AddCompany()
        AddExistingSmith()
        Dim link As String = Nothing
        Dim listed As List(Of String) = Nothing
        WithCoordinator(Sub() RegisterJobTests.UnderPscRules(Function() Running("OK", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_PSCs, Function(f) f.grdPSCDownloadDiffs, 1, Sub(text) link = text),
            Step_(Of FrmSelection)(Sub(f)
                                       listed = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                       f.GRDSelection.Row = 0
                                       f.bt_Select.PerformClick()
                                   End Sub),
            Step_(Of FrmPersonMaintain)(AddressOf CompletePscPerson),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick()))))
        Assert.Equal("Add Existing PSC", link)
        Assert.Equal({"Smith"}, listed)
        Assert.Equal(1L, CLng(Dac.ExecScalar("SELECT COUNT(*) FROM CVOfficers c INNER JOIN CLIENTSTORE p ON c.OfficerRefno = p.Refno WHERE c.OfficerTypeID = 9 AND p.CLIENTID = 'SMI01'")))
    End Sub

    ' A company whose register holds a PSC statement (no PSCs, "PSC Exists But Not Identified" chosen
    ' and saved in the register): its first Data Check shows no system error and lists the company's differences.
    <Fact>
    Public Sub DataCheckOfACompanyWithAPscStatementShowsItsDifferences()
        AddCompany()
        Dim differences As New List(Of String)
        Dim asked As List(Of String) = Nothing
        WithCoordinator(Sub() RegisterJobTests.UnderPscRules(Function() Running("OK", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           RegisterJobTests.ShowTab(f, f.tp_PSCs)
                                           f.cbo_CompanyStatement.SelectedIndex = f.cbo_CompanyStatement.FindStringExact("PSC Exists But Not Identified")
                                           f.cc_DateFrom.Value = Today
                                           f.rbtn_Save.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick()))))
        ' Data Check, then Close, not saving the differences.
        WithCoordinator(Sub() asked = RegisterJobTests.UnderPscRules(Function() Running("No", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.bt_Check.InvokeOnClick()
                                           differences.AddRange(f.grdCompanyDownloadDiffs.GetRows().Select(Function(r) CType(r.DataRow, DownloadDifference).DownloadValue))
                                           f.bt_Close.InvokeOnClick()
                                       End Sub))))
        Assert.Equal(1L, CLng(Dac.ExecScalar("SELECT PSCRegisterState FROM CLIENTSTORE WHERE [Name] = 'EXAMPLE TRADING LIMITED'")))
        Assert.DoesNotContain(asked, Function(m) m.Contains("SYSTEM ERROR"))
        Assert.Contains("02/04/2012", differences)
    End Sub

    ' 64-8 > Print Form keeps the form's details for the client and shows the 64-8 report.
    <Fact>
    Public Sub PrintFormKeepsTheDetailsAndShowsTheReport()
        AddCompany()
        Dim shown As Boolean
        WithCoordinator(Sub() Running("OK", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.ddc_PrintForm.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frm_PrintR64_8)(Sub(f)
                                         f.tb_VATNo.Text = "GB123456789"
                                         f.OK_Button.PerformClick()
                                     End Sub),
            Step_(Of FrmViewer)(Sub(f)
                                    shown = True
                                    f.Close()
                                End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.True(shown)
        Assert.Equal("GB123456789", FirstValue("SELECT R64_8VATRegNumber FROM CLIENTSTORE"))
    End Sub

    ''' <summary>John Smith, an existing individual client (SMI01), whom Add Existing PSC offers.</summary>
    Private Shared Sub AddExistingSmith()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], Forename, Surname, [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES ('SMI01', 'John Smith', 'John', 'Smith', 'Individual', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dac.ExecNonQuery("INSERT INTO Contact (Clientno) SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'SMI01'")
    End Sub

    ''' <summary>Completes the picked PSC's person form as the user does, saves it and closes it.</summary>
    Private Shared Sub CompletePscPerson(f As FrmPersonMaintain)
        f.MTitle.Value = "Mr"
        Typing(New Dictionary(Of TextBoxBase, String) From {{f.tb_DefaultOfficerForename, "John"}, {f.tb_DefaultOfficerSurname, "Smith"},
            {f.tb_Premise, "5 Park Road"}, {f.tb_Town, "Leeds"}, {f.tb_DefaultOccupation, "Director"}, {f.tb_Dob, "01/05/1970"}})
        f.cboGender.Text = "Male"
        f.MCountryCombo.SelectedIndex = 0
        f.rbtn_Save.InvokeOnClick()
        ' The person complete, the PSC's details as Companies House holds them are saved.
        f.rbtn_Save.InvokeOnClick()
        f.btn_Close.InvokeOnClick()
    End Sub

    ' The PSC's own differences: after Add Existing PSC, the PSC's form lists what Companies House holds and the register
    ' lacks (field, register, Companies House), each ticked; with the date of birth unticked, Update applies the title
    ' alone, and the date of birth stays listed.
    <Fact>
    Public Sub PscFormUpdateAppliesTheTickedDifferences()
        AddCompany()
        AddExistingSmith()
        Dim listed, left As List(Of String)
        Dim title, dob As String
        Dim failed As Exception = Nothing
        WithCoordinator(Sub() RegisterJobTests.UnderPscRules(Function() Running("OK", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_PSCs, Function(f) f.grdPSCDownloadDiffs, 1, Sub(text)
                                                                                           End Sub),
            Step_(Of FrmSelection)(Sub(f)
                                       f.GRDSelection.Row = 0
                                       f.bt_Select.PerformClick()
                                   End Sub),
            Step_(Of FrmPersonMaintain)(Sub(f)
                                            ' A failure here is given once the form is saved and closed, so that the run goes on to it.
                                            Try
                                                listed = ListedDifferences(f)
                                                Dim view As DataGridView = f.grdOfficerDownloadDiffs.Controls.OfType(Of DataGridView).First()
                                                GridClicks.ClickCell(f.grdOfficerDownloadDiffs, listed.FindIndex(Function(r) r.StartsWith("DOB")), view.Columns("Select").Index, {&H201, &H202})
                                                f.btn_Update.PerformClick()
                                                left = ListedDifferences(f)
                                                title = CStr(f.MTitle.Value)
                                                dob = f.tb_Dob.Text
                                            Catch ex As Exception
                                                failed = ex
                                            End Try
                                            CompletePscPerson(f)
                                        End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick()))))
        Assert.Null(failed)
        Assert.Equal({"Title:  > Mr", "DOB: /  / > 01/05/1970"}, listed)
        Assert.Equal({"DOB: /  / > 01/05/1970"}, left)
        Assert.Equal("Mr", title)
        Assert.DoesNotContain("1970", dob)
    End Sub

    ''' <summary>
    ''' The person form's differences as the grid lists them: label: register's value > Companies House's.
    ''' </summary>
    Private Shared Function ListedDifferences(f As FrmPersonMaintain) As List(Of String)
        Return f.grdOfficerDownloadDiffs.GetRows().Select(Function(r) r.Cells("Description").Text & ": " & r.Cells("CurrentValue").Text.Trim() & " > " & r.Cells("DownloadValue").Text).ToList()
    End Function

    ''' <summary>
    ''' The first officer difference's Add Officer > Create a new Officer, on the person form: the step given before, Save,
    ''' the differences listed, Update, what is left listed, the step given after, Save; then Close and No to the filing
    ''' dialog. Gives the differences listed before and after Update.
    ''' </summary>
    Private Function UpdatingNewOfficer(Optional before As Action(Of FrmPersonMaintain) = Nothing, Optional after As Action(Of FrmPersonMaintain) = Nothing) As (listed As List(Of String), left As List(Of String))
        AddCompany()
        Dim listed, left As List(Of String)
        Dim failed As Exception = Nothing
        WithCoordinator(Sub() Running("OK", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_Officers, Function(f) f.grdOfficerDownloadDiffs, 0, Sub(text)
                                                                                                     End Sub),
            Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
            Step_(Of FrmPersonMaintain)(Sub(f)
                                            ' A failure here is given once the form is closed, so that the run goes on to it.
                                            Try
                                                before?.Invoke(f)
                                                f.rbtn_Save.InvokeOnClick()
                                                listed = ListedDifferences(f)
                                                f.btn_Update.PerformClick()
                                                left = ListedDifferences(f)
                                                after?.Invoke(f)
                                                f.rbtn_Save.InvokeOnClick()
                                            Catch ex As Exception
                                                failed = ex
                                            End Try
                                            f.btn_Close.InvokeOnClick()
                                        End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Null(failed)
        Return (listed, left)
    End Function

    ' The officer's own differences: a new officer from Add Officer, given a home address of his own (a double-click on
    ' Companies House's frees the boxes) and saved, lists Companies House's residential address, ticked; Update applies
    ' it to his residential address, and Save keeps it.
    <Fact>
    Public Sub OfficerFormUpdateAppliesTheTickedResidentialAddress()
        Dim diffs = UpdatingNewOfficer(before:=Sub(f)
                                                   Dim at As New Drawing.Point(5, 5)
                                                   GridClicks.SendMouse(f.tb_Premise, (&H201, at), (&H202, at), (&H203, at), (&H202, at))
                                                   Typing(New Dictionary(Of TextBoxBase, String) From {{f.tb_Premise, "3 Other Road"}, {f.tb_Town, "Leeds"}, {f.tb_Postcode, "LS1 1AA"}})
                                                   f.MCountryCombo.SelectedIndex = 0
                                               End Sub)
        Assert.Contains("Residential Address: 3 Other Road Leeds LS1 1AA England > 12 Park Lane York YO10 3AB England", diffs.listed)
        Assert.DoesNotContain(diffs.left, Function(r) r.StartsWith("Residential Address"))
        Assert.Equal("12 Park Lane", FirstValue("SELECT n.[1Address1] FROM Contact n INNER JOIN CLIENTSTORE p ON n.Clientno = p.Refno WHERE p.Surname = 'Smith'"))
    End Sub

    ' Mary Jones, the register's secretary appointed 01/01/2013 where Companies House holds 02/04/2012:
    ' View Officer lists the appointment date once, under its label, ticked with the rest; Update straight away applies it to
    ' the Officer tab's date, and Save keeps it.
    <Fact>
    Public Sub ViewOfficerListsAChangedAppointmentDateOnceAndUpdateAppliesIt()
        AddCompany()
        AddSecretaryJones()
        Dac.ExecNonQuery("UPDATE CVOfficers SET DateAppointed = #01/01/2013# WHERE PersonName = 'Mary Jones'")
        Dim listed, left As List(Of String)
        Dim appointed As String = Nothing
        Dim failed As Exception = Nothing
        WithCoordinator(Sub() Running("No", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_Officers, Function(f) f.grdOfficerDownloadDiffs, 0, Sub(text)
                                                                                                     End Sub, 1),
            Step_(Of FrmPersonMaintain)(Sub(f)
                                            ' A failure here is given once the form is closed, so that the run goes on to it.
                                            Try
                                                listed = ListedDifferences(f)
                                                f.btn_Update.PerformClick()
                                                left = ListedDifferences(f)
                                                f.UiLinks.SelectedTab = f.UiTabOfficer
                                                appointed = f.cDateAppointed.Text
                                                f.rbtn_Save.InvokeOnClick()
                                            Catch ex As Exception
                                                failed = ex
                                            End Try
                                            f.btn_Close.InvokeOnClick()
                                        End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Null(failed)
        Assert.Equal({"Appointed Date: 01/01/2013 > 02/04/2012"}, listed.Where(Function(r) r.EndsWith("02/04/2012")))
        Assert.DoesNotContain(left, Function(r) r.EndsWith("02/04/2012"))
        Assert.Equal("02/04/2012", appointed)
        Assert.Equal(New Date(2012, 4, 2), CDate(FirstValue("SELECT c.DateAppointed FROM CVOfficers c INNER JOIN CLIENTSTORE p ON c.OfficerRefno = p.Refno WHERE p.Surname = 'Jones'")))
    End Sub

    ''' <summary>
    ''' Mary Jones (JON01), the register's secretary of the company, with no stored date of birth or appointment date.
    ''' </summary>
    Private Shared Sub AddSecretaryJones()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], Title, Forename, Surname, Gender, [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES ('JON01', 'Mary Jones', 'Mrs', 'Mary', 'Jones', 'Female', 'Individual', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dac.ExecNonQuery("INSERT INTO Contact (Clientno) SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'JON01'")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, OfficerTypeID, PersonName, IsCorporation, OfficerAddressType) SELECT c.Refno, p.Refno, 1, 'Mary Jones', 0, 'REG' FROM CLIENTSTORE c, CLIENTSTORE p WHERE c.[Name] = 'EXAMPLE TRADING LIMITED' AND p.CLIENTID = 'JON01'")
    End Sub

    ' The new officer from Add Officer, saved, given a resignation date on his Officer tab and saved again, lists
    ' it against Companies House's (none) under its label, ticked; Update applies Companies House's to the Date resigned
    ' box and removes the row.
    <Fact>
    Public Sub OfficerFormUpdateAppliesTheTickedResignationDate()
        Dim listed, left As List(Of String)
        Dim resigned As String = Nothing
        UpdatingNewOfficer(after:=Sub(f)
                                      f.UiLinks.SelectedTab = f.UiTabOfficer
                                      f.ActiveControl = f.cdateLeft
                                      f.cdateLeft.Value = New Date(2026, 12, 16)
                                      f.ActiveControl = f.cb_ConsentToAct
                                      f.rbtn_Save.InvokeOnClick()
                                      listed = ListedDifferences(f)
                                      f.btn_Update.PerformClick()
                                      left = ListedDifferences(f)
                                      resigned = f.cdateLeft.Text
                                  End Sub)
        Assert.Contains("Resigned Date: 16/12/2026 > ", listed)
        Assert.DoesNotContain(left, Function(r) r.Contains("16/12/2026"))
        Assert.DoesNotContain("2026", resigned)
    End Sub

    ' Clare Black, appointed the LLP's member not designated (its LLAP01 accepted), then designated in the
    ' register and not filed; View Member lists her designated indicator against Companies House's (false), ticked;
    ' Update unticks the box, and Save stores her as not designated.
    <Fact>
    Public Sub OfficerFormDesignatedFalseAppliedUnticksTheBox()
        AddCompany("EXAMPLE PARTNERS LLP", "OC300001", "L9M8N7", m_List.dd_CreateLLP)
        ' The register's Members tab: Add while it has no member, then Edit of its first.
        Dim members = Step_(Of frm_CombRegister)(Sub(f)
                                                     f.TAB_CombinedRegister.SelectedTab = f.tp_Officers
                                                     f.GrdOfficers.Row = 0
                                                     If f.GrdOfficers.RowCount = 0 Then f.rbtn_Add.InvokeOnClick() Else f.rbtn_Edit.InvokeOnClick()
                                                     f.bt_Close.InvokeOnClick()
                                                 End Sub)
        FileFromTheRegister("bt_eFile", members, Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
                            AppointingDirector(New Date(2013, 1, 4), Sub(f) f.cb_DesignatedMember.Checked = False))
        Running("No", AddressOf m_List.OpenTheClient, members, Step_(Of FrmPersonMaintain)(Sub(f)
                                                                                              f.cb_DesignatedMember.Checked = True
                                                                                              f.rbtn_Save.InvokeOnClick()
                                                                                              f.btn_Close.InvokeOnClick()
                                                                                          End Sub),
                Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick()))
        Dim listed As List(Of String) = Nothing
        Dim ticked As Boolean = True
        WithCoordinator(Sub() Running("No", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_Officers, Function(f) f.grdOfficerDownloadDiffs, 0, Sub(text)
                                                                                                     End Sub, 2),
            Step_(Of FrmPersonMaintain)(Sub(f)
                                            listed = ListedDifferences(f)
                                            f.btn_Update.PerformClick()
                                            ticked = f.cb_DesignatedMember.Checked
                                            f.rbtn_Save.InvokeOnClick()
                                            f.btn_Close.InvokeOnClick()
                                        End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Contains("Designated Indicator: True > False", listed)
        Assert.False(ticked)
        Assert.False(CBool(FirstValue("SELECT LLP_DesignatedMember FROM CVOfficers")))
    End Sub

    ' Mary Jones, the register's secretary with no appointment date, has no stored date of birth (Companies
    ' House gives none for a secretary); the data check lists her after John Smith, whom the register lacks, and View
    ' Officer opens her person form with her differences (closed unsaved).
    <Fact>
    Public Sub ViewOfficerOpensAnOfficerWithNoDateOfBirth()
        AddCompany()
        AddSecretaryJones()
        Dim link As String = Nothing
        Dim listed As List(Of String) = Nothing
        WithCoordinator(Sub() Running("No", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_Officers, Function(f) f.grdOfficerDownloadDiffs, 0, Sub(text) link = text, 1),
            Step_(Of FrmPersonMaintain)(Sub(f)
                                            listed = ListedDifferences(f)
                                            f.btn_Close.InvokeOnClick()
                                        End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Equal("View Officer", link)
        Assert.Contains("Appointed Date:  > 02/04/2012", listed)
    End Sub

    ' Northern Nominees Limited, a corporate director registered in France, appointed with its registered office at
    ' 7 Quay Street and filed (AP02), then moved in the register to 9 Dock Road: on View Officer, a double-click on its
    ' registered office lists the registered address with Companies House's, 7 Quay Street.
    <Fact>
    Public Sub ViewCorporateOfficerDoubleClickListsCompaniesHousesRegisteredOffice()
        AddCompany()
        Dim listed As List(Of String) = Nothing
        Dim failed As Exception = Nothing
        WithCoordinator(Sub()
                            FileFromTheRegister("bt_eFile",
                                AddOnTheTab(Function(f) f.tp_Officers),
                                Step_(Of FrmSelection)(Sub(f) f.bt_AddCorporatePerson.PerformClick()),
                                Step_(Of FrmPersonMaintain)(Sub(f)
                                                                Typing(New Dictionary(Of TextBoxBase, String) From {{f.tb_Surname, "NORTHERN NOMINEES LIMITED"},
                                                                    {f.tb_Premise3, "7 Quay Street"}, {f.tb_Town3, "Hull"}, {f.tb_Postcode3, "HU1 1AA"}, {f.tb_RegistrationNo, "07654321"},
                                                                    {f.tb_DefaultOfficerForename, "Northern"}, {f.tb_DefaultOfficerSurname, "Nominees"}})
                                                                f.MCountryCombo3.SelectedIndex = 0
                                                                f.tb_PlaceOfRegistration.Focus()
                                                                f.tb_PlaceOfRegistration.Text = "France"
                                                                f.rbtn_Save.InvokeOnClick()
                                                                f.rb_Is_Director.Checked = True
                                                                f.ActiveControl = f.cDateAppointed
                                                                f.cDateAppointed.Value = New Date(2013, 1, 4)
                                                                f.ActiveControl = f.cb_ConsentToAct
                                                                f.cb_ConsentToAct.Checked = True
                                                                f.rbtn_Save.InvokeOnClick()
                                                                f.btn_Close.InvokeOnClick()
                                                            End Sub))
                            Dac.ExecNonQuery("UPDATE Contact SET [3Address1] = '9 Dock Road' WHERE Clientno IN (SELECT Refno FROM CLIENTSTORE WHERE [Name] = 'NORTHERN NOMINEES LIMITED')")
                            Running("No", AddressOf m_List.OpenTheClient,
                                ClickingDifference(Function(f) f.tp_Officers, Function(f) f.grdOfficerDownloadDiffs, 0, Sub(text)
                                                                                                                         End Sub, 2),
                                Step_(Of FrmPersonMaintain)(Sub(f)
                                                                ' A failure here is given once the form is closed, so that the run goes on to it.
                                                                Try
                                                                    f.UiTab1.SelectedTab = f.tp_Address3
                                                                    Dim at As New Drawing.Point(5, 5)
                                                                    GridClicks.SendMouse(f.tb_Premise3, (&H201, at), (&H202, at), (&H203, at), (&H202, at))
                                                                    listed = ListedDifferences(f)
                                                                Catch ex As Exception
                                                                    failed = ex
                                                                End Try
                                                                f.btn_Close.InvokeOnClick()
                                                            End Sub),
                                Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick()))
                        End Sub)
        Assert.Null(failed)
        Assert.Equal("Registered Address: 7 Quay Street, Hull, HU1 1AA, GB-ENG > 7 Quay Street, Hull, HU1 1AA, GB-ENG", listed.Last())
    End Sub

    ' Mary Jones, the register's secretary, holds the appointment date Companies House holds (02/04/2012) and
    ' another title (Ms; Companies House's Mrs); View Officer opens her person form, whose Officer tab has not been shown,
    ' and lists the title but no appointment date row (closed unsaved).
    <Fact>
    Public Sub ViewOfficerListsNoAppointedDateWhereTheStoredDateIsCompaniesHouses()
        AddCompany()
        AddSecretaryJones()
        Dac.ExecNonQuery("UPDATE CLIENTSTORE SET Title = 'Ms' WHERE CLIENTID = 'JON01'")
        Dac.ExecNonQuery("UPDATE CVOfficers SET DateAppointed = #2012-04-02# WHERE PersonName = 'Mary Jones'")
        Dim link As String = Nothing
        Dim listed As List(Of String) = Nothing
        WithCoordinator(Sub() Running("No", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_Officers, Function(f) f.grdOfficerDownloadDiffs, 0, Sub(text) link = text, 1),
            Step_(Of FrmPersonMaintain)(Sub(f)
                                            listed = ListedDifferences(f)
                                            f.btn_Close.InvokeOnClick()
                                        End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Equal("View Officer", link)
        Assert.Contains("Title: Ms > Mrs", listed)
        Assert.DoesNotContain(listed, Function(r) r.StartsWith("Appointed Date"))
    End Sub

End Class
