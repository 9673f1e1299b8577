' Tests that drive the client list and the register forms through one shared RegisterJobTests
' instance, using its AddClient and AddCompany helpers, its dialog steps and its client list
' m_List. Each test queues steps (InForm, Step_) that act on each form as it opens, in the order
' given. Values are captured from the forms into locals, and the database is read back through
' Dac. The test's assertions run on both only after the driven actions return. Disposal is handed
' on to the shared instance, and a partial CompaniesHouseFilingTests adds a data-check test built
' on its own helpers.
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' A client of the practice taken on as a company's shareholder, driven as RegisterJobTests drives the
''' register, on its database and licence row.
''' </summary>
Public Class RegisterShareholderAndOfficerTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test, so each test gets its own
    ''' RegisterJobTests and the setup that comes with it.
    ''' </summary>
    Private ReadOnly m_Register As New RegisterJobTests

    ''' <summary>
    ''' Disposing this class disposes the register tests' instance, so its cleanup runs after every
    ''' test here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Register.Dispose()
    End Sub

    ' Corporate shareholder: an LLP of the client list, picked on a company's Shareholders tab, opens as an LLP and
    ' is saved as the company's shareholder, listed on the tab, and stays an LLP.
    <Fact>
    Public Sub LlpClientIsTakenOnAsAShareholder()
        ' The LLP is made as a client first, with an empty form action, so that it is already in
        ' the client list when the company's selection dialog opens.
        m_Register.AddClient(m_Register.m_List.dd_CreateLLP, "EXAMPLE PARTNERS LLP", {}, Sub(f)
                                                                                        End Sub)
        Dim shown As String = Nothing
        Dim listed As List(Of String) = Nothing
        ' The listed names are read after Add returns, and the assertion below expects the LLP
        ' among them, so the selection and person dialogs must already have run and saved by then.
        Dim asked As List(Of String) = m_Register.AddClient(m_Register.m_List.dd_CreateCoShares, "EXAMPLE TRADING LIMITED", {}, Sub(f)
                                                                                                   RegisterJobTests.ShowTab(f, f.tp_ShareHolders)
                                                                                                   f.rbtn_Add.InvokeOnClick()
                                                                                                   listed = f.GrdShareHolders.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                                                                               End Sub,
            RegisterJobTests.InForm(Of FrmSelection)(Sub(f)
                                                         ' The names are gathered first so that the LLP's row
                                                         ' can be found by name rather than by its place in
                                                         ' the grid.
                                                         Dim names As List(Of String) = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                                         ' &H201 and &H202 are the Windows left-button down
                                                         ' and up messages, so this clicks the cell in the
                                                         ' row where the LLP's name was found.
                                                         GridClicks.ClickCell(f.GRDSelection, names.IndexOf("EXAMPLE PARTNERS LLP"), 0, {&H201, &H202})
                                                         f.bt_Select.PerformClick()
                                                     End Sub),
            RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                              ' The entity type is read before saving, so it
                                                              ' records how the form opened for the picked client.
                                                              shown = f.cboEntityType.Text
                                                              f.rbtn_Save.InvokeOnClick()
                                                              f.btn_Close.InvokeOnClick()
                                                          End Sub))
        ' Every question asked is joined into the failure message, so a failing run shows all of
        ' them.
        Assert.True(Not asked.Any(Function(a) a.Contains("ERROR") OrElse a.Contains("Error")), String.Join(vbLf, asked))
        Assert.Equal("LLP", shown)
        Assert.Equal({"EXAMPLE PARTNERS LLP"}, listed)
        ' The stored CosecType is checked as well, to show that saving the client as a shareholder
        ' left it an LLP.
        Assert.Equal("LLP", Dac.ExecuteDataTable("SELECT CosecType FROM ClientStore WHERE NAME = 'EXAMPLE PARTNERS LLP'", Nothing).Rows(0)(0))
    End Sub

    ' A person's roles: a director of one company, taken on as the shareholder of another, opened
    ' from the client list shows each role by its name with its company.
    <Fact>
    Public Sub PersonsRolesShowByNameWithTheirCompanies()
        Dim roles As List(Of String) = Nothing
        m_Register.AddCompany("ALPHA TRADING LIMITED", Sub(f)
                                                           RegisterJobTests.ShowTab(f, f.tp_Officers)
                                                           f.rbtn_Add.InvokeOnClick()
                                                       End Sub, RegisterJobTests.NewPerson("John", "Smith", AddressOf RegisterJobTests.Director))
        ' The standard shareholder steps are reused, and the step at index 1 is replaced so that
        ' the selection dialog picks the person made as a director above.
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Nothing)
        steps(1) = RegisterJobTests.InForm(Of FrmSelection)(Sub(f)
                                                                 ' Names are upper-cased and matched on "SMITH", so
                                                                 ' the row is found whatever prefix or case the grid
                                                                 ' shows.
                                                                 Dim holder As Integer = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value).ToUpper()).ToList().FindIndex(Function(n) n.Contains("SMITH"))
                                                                 GridClicks.ClickCell(f.GRDSelection, holder, 0, {&H201, &H202})
                                                                 f.bt_Select.PerformClick()
                                                             End Sub)
        m_Register.AddCompany("BETA HOLDINGS LIMITED", AddressOf RegisterJobTests.AddShareholder, steps.ToArray())
        ' The client list is refreshed before it is searched, so the person's row reflects both
        ' companies.
        m_Register.m_List.RefreshData(False, False)
        Dim person As Integer = m_Register.m_List.dg_Clients.GetRows().ToList().FindIndex(Function(r) CStr(r.Cells("Name").Value).ToUpper().Contains("SMITH"))
        ' The messages are down, up, double-click (&H203), up: a double click on the person's row,
        ' which opens FrmPersonMaintain.
        RegisterJobTests.Driving(RegisterJobTests.Replies(), Sub() GridClicks.ClickCell(m_Register.m_List.dg_Clients, person, 0, {&H201, &H202, &H203, &H202}),
            RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                              roles = f.GrdAllRoles.GetRows().Select(Function(r) r.Cells("Client").Text & ": " & r.Cells("OfficerType").Text).ToList()
                                                              f.btn_Close.InvokeOnClick()
                                                          End Sub))
        ' The roles are sorted before comparing, so the grid's row order does not matter.
        Assert.Equal({"ALPHA TRADING LIMITED: Director", "BETA HOLDINGS LIMITED: Shareholder"}, roles.OrderBy(Function(r) r))
    End Sub

    ' Corporate PSC registered in England and Wales: with its eight-figure number, the PSC added on the register's
    ' PSCs tab is saved and its form closes with Close (the place was taken for the number).
    <Fact>
    Public Sub CorporatePSCRegisteredInEnglandAndWalesCloses()
        ' closed is set by the FormClosed handler added below, and shut keeps its value once
        ' pending messages have been processed.
        Dim closed, shut As Boolean
        RegisterJobTests.UnderPscRules(Function() m_Register.AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                                                                     RegisterJobTests.ShowTab(f, f.tp_PSCs)
                                                                                                     f.rbtn_Add.InvokeOnClick()
                                                                                                 End Sub,
            RegisterJobTests.InForm(Of FrmSelection)(Sub(f) f.bt_AddCorporatePerson.PerformClick()),
            RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                              f.tb_Surname.Text = "HOLDING CO LIMITED"
                                                              f.tb_Premise.Text = "3 Mill Lane"
                                                              f.tb_Town.Text = "Hull"
                                                              f.MCountryCombo.SelectedIndex = 0
                                                              f.tb_RegistrationNo.Text = "07654321"
                                                              ' The place field gets focus before its text is set,
                                                              ' as it would when a user types into it.
                                                              f.tb_PlaceOfRegistration.Focus()
                                                              f.tb_PlaceOfRegistration.Text = "England and Wales"
                                                              f.tb_DefaultOfficerForename.Text = "Holding"
                                                              f.tb_DefaultOfficerSurname.Text = "Co"
                                                              AddHandler f.FormClosed, Sub() closed = True
                                                              f.rbtn_Save.InvokeOnClick()
                                                              f.btn_Close.InvokeOnClick()
                                                              ' DoEvents lets any queued close be processed before
                                                              ' closed is read.
                                                              Application.DoEvents()
                                                              shut = closed
                                                              ' A form left open goes with no place, so that the run goes on to its failure.
                                                              If Not shut Then
                                                                  f.tb_PlaceOfRegistration.Text = ""
                                                                  f.btn_Close.InvokeOnClick()
                                                              End If
                                                          End Sub)))
        ' shut is true only if Close actually closed the form while the place of registration was
        ' still filled in.
        Assert.True(shut)
        ' The stored place of registration confirms the save kept the value typed in.
        Assert.Equal("England and Wales", Dac.ExecuteDataTable("SELECT PlaceOfReg FROM CLIENTSTORE WHERE [Name] = 'HOLDING CO LIMITED'", Nothing).Rows(0)(0))
    End Sub

End Class

Partial Public Class CompaniesHouseFilingTests

    ' Add Officer: after the data check, the differences grid's Add Officer link on the director Companies House holds
    ' and the register lacks opens a new officer with his details; saved, he is the company's officer, and Close closes
    ' his form.
    <Fact>
    Public Sub DataCheckAddsTheOfficerCompaniesHouseHolds()
        ' A company is set up first, so the data check has a register to compare with Companies
        ' House.
        AddCompany()
        Dim link As String = Nothing
        Dim asked As List(Of String) = Nothing
        ' With the company opened, the steps run in order. Row 0 of the officers differences grid
        ' is clicked and its link text kept, a human person is chosen, the officer is saved and
        ' closed, and the filing dialog is answered No.
        WithCoordinator(Sub() asked = Running("OK", AddressOf m_List.OpenTheClient,
            ClickingDifference(Function(f) f.tp_Officers, Function(f) f.grdOfficerDownloadDiffs, 0, Sub(text) link = text),
            Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
            Step_(Of FrmPersonMaintain)(Sub(f)
                                            f.rbtn_Save.InvokeOnClick()
                                            f.btn_Close.InvokeOnClick()
                                        End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        ' The save question is expected exactly once, from closing the officer's form.
        Assert.Equal({"Do you want to save your changes?"}, asked)
        Assert.Equal("Add Officer", link)
        Dim officer As DataRow = Dac.ExecuteDataTable("SELECT PersonName, DateAppointed, Nationality FROM CVOfficers", Nothing).Rows(0)
        ' The appointment date is formatted with the current culture's short date pattern ("d"),
        ' so the expected text depends on that culture.
        Assert.Equal({"Mr John Smith", "02/04/2012", "British"}, {CStr(officer(0)), CDate(officer(1)).ToString("d"), CStr(officer(2))})
    End Sub

End Class
