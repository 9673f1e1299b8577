Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP

''' <summary>
''' The officer filings (a director's details changed, a director terminated) as ADMINISTRATOR files them
''' from the company's register, on the database, licence and gateway stand-in that CompaniesHouseFilingTests sets up.
''' </summary>
Public Class CompaniesHouseOfficerFilingTests
    Implements IDisposable

    Private ReadOnly m_Filing As New CompaniesHouseFilingTests
    Private ReadOnly m_Coordinator As CoSecCoordinator = ModGlobal.fCompanySecretary

    Public Sub New()
        ' As MDIMain makes it at the start: the register hands an edited officer on to it.
        ModGlobal.fCompanySecretary = New CoSecCoordinator
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ModGlobal.fCompanySecretary = m_Coordinator
        ' The SAIL screen and the filing screen it opens are default instances: none is left for a later test.
        CompanySecretary_APP.My.MyProject.Forms.frmSAIL = Nothing
        CompanySecretary_APP.My.MyProject.Forms.frm_CH_FormGenerator = Nothing
        m_Filing.Dispose()
    End Sub

    ''' <summary>Adds the company, and a director appointed from its Officers tab, whose AP01 the gateway accepts.</summary>
    Private Sub AddCompanyWithDirector()
        m_Filing.AddCompany()
        Dim seen As List(Of String) = m_Filing.FileFromTheRegister("bt_eFile",
            CompaniesHouseFilingTests.AddOnTheTab(Function(f) f.tp_Officers),
            CompaniesHouseFilingTests.Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
            CompaniesHouseFilingTests.AppointingDirector(New Date(2013, 1, 4)))
        Assert.Equal("AP01", seen(0))
        Assert.Contains("Black", m_Filing.HeldCompany().Element(CompaniesHouseFilingTests.Xmlgw + "Officers").Value)
    End Sub

    ''' <summary>Opens the director from the register's Officers tab, lets the step change her, and files what the register offers.</summary>
    Private Function FileDirectorChange(change As Action(Of FrmPersonMaintain)) As List(Of String)
        Return m_Filing.FileFromTheRegister("bt_eFile",
            CompaniesHouseFilingTests.Step_(Of frm_CombRegister)(Sub(f)
                                                                     f.TAB_CombinedRegister.SelectedTab = f.tp_Officers
                                                                     f.GrdOfficers.Row = 0
                                                                     f.rbtn_Edit.InvokeOnClick()
                                                                     f.bt_Close.InvokeOnClick()
                                                                 End Sub),
            CompaniesHouseFilingTests.Step_(Of FrmPersonMaintain)(Sub(f)
                                                                      change(f)
                                                                      f.rbtn_Save.InvokeOnClick()
                                                                      f.btn_Close.InvokeOnClick()
                                                                  End Sub))
    End Function

    ' The director's residential town changed in the register is offered as CH01; e-filed, the gateway accepts it
    ' and the officer it holds has the new address.
    <Fact>
    Public Sub DirectorsChangedDetailsAreFiledAndApplied()
        AddCompanyWithDirector()
        Dim seen As List(Of String) = FileDirectorChange(Sub(f)
                                                             f.ActiveControl = f.tb_Town
                                                             f.tb_Town.Text = "Beverley"
                                                             f.ActiveControl = f.tb_County
                                                         End Sub)
        Assert.Equal("CH01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.Contains("Beverley", m_Filing.HeldCompany().Element(CompaniesHouseFilingTests.Xmlgw + "Officers").Value)
    End Sub

    ' The director's leaving date entered in the register is offered as TM01; e-filed, the gateway accepts it and
    ' she is no longer among the officers it holds.
    <Fact>
    Public Sub DirectorTerminatedIsFiledAndRemoved()
        AddCompanyWithDirector()
        Dim seen As List(Of String) = FileDirectorChange(Sub(f)
                                                             f.UiLinks.SelectedTab = f.UiTabOfficer
                                                             f.ActiveControl = f.cdateLeft
                                                             f.cdateLeft.Value = New Date(2020, 6, 30)
                                                             f.ActiveControl = f.cb_ConsentToAct
                                                         End Sub)
        Assert.Equal("TM01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.DoesNotContain("Black", m_Filing.HeldCompany().Element(CompaniesHouseFilingTests.Xmlgw + "Officers").Value)
    End Sub

    ' An inspection address (SAIL) entered from the register's SAIL Address and saved with its AD02 ticked is
    ' offered as AD02; e-filed, the gateway accepts it and holds the company's new inspection address, and the SAIL
    ' screen closes the filing screen with no error.
    <Fact>
    Public Sub SailAddressIsFiledAndApplied()
        m_Filing.AddCompany()
        Dim seen As List(Of String) = m_Filing.FileFromTheRegister("bt_eFile",
            CompaniesHouseFilingTests.Step_(Of frm_CombRegister)(Sub(f)
                                                                     f.bt_Sail.InvokeOnClick()
                                                                     f.bt_Close.InvokeOnClick()
                                                                 End Sub),
            CompaniesHouseFilingTests.Step_(Of frmSAIL)(Sub(f)
                                                            CompaniesHouseFilingTests.Typing(New Dictionary(Of TextBoxBase, String) From {
                                                                {f.tb_Premisex, "5 Dock Street"}, {f.tb_PostTownx, "Hull"}, {f.tb_PostCodex, "HU1 3AA"}})
                                                            f.MCountryCombo.SelectedIndex = 0
                                                            f.cb_FileAD02.Checked = True
                                                            ' Save and Close lie inside the window, where the mouse reaches them.
                                                            Assert.True(f.ClientRectangle.Contains(f.Panel1.Bounds))
                                                            GridClicks.SendMouse(f.bt_Save, (&H201, New Drawing.Point(5, 5)), (&H202, New Drawing.Point(5, 5)))
                                                            f.bt_Close.PerformClick()
                                                        End Sub))
        Assert.Equal("AD02", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.DoesNotContain(seen, Function(x) x.StartsWith("Error"))
        Assert.Equal("Hull", m_Filing.HeldCompany().Element(CompaniesHouseFilingTests.Xmlgw + "SailAddress").Element(CompaniesHouseFilingTests.Xmlgw + "PostTown").Value)
    End Sub

    ' The SAIL screen of a company with no SAIL, opened from the register, closes with Close clicked from its empty address.
    <Fact>
    Public Sub SailScreenClosesFromAnEmptyAddress()
        m_Filing.AddCompany()
        Dim closed As Boolean = False
        CompaniesHouseFilingTests.Running("Yes", AddressOf m_Filing.m_List.OpenTheClient,
            CompaniesHouseFilingTests.Step_(Of frm_CombRegister)(Sub(f)
                                                                     f.bt_Sail.InvokeOnClick()
                                                                     f.bt_Close.InvokeOnClick()
                                                                 End Sub),
            CompaniesHouseFilingTests.Step_(Of frmSAIL)(Sub(f)
                                                            f.ActiveControl = f.tb_Premisex
                                                            GridClicks.SendMouse(f.bt_Close, (&H201, New Drawing.Point(5, 5)), (&H202, New Drawing.Point(5, 5)))
                                                            closed = Not f.Visible
                                                            ' Left open, it is ended as a dialog is, with no validation, so that the test goes on.
                                                            If Not closed Then f.DialogResult = DialogResult.Cancel
                                                        End Sub))
        Assert.True(closed)
    End Sub

End Class
