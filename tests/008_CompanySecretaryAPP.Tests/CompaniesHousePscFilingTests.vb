Imports System.IO
Imports System.Windows.Forms
Imports CompanySecretary_APP
Imports DAC_DAL

' The PSC notification and the confirmation statement, filed from the register as the other
' Companies House filing jobs are, against the gateway stand-in.
Partial Public Class CompaniesHouseFilingTests

    ''' <summary>Files from the register as FileFromTheRegister does, with PSC changes notified to Companies House, as MDIMain's start sets it.</summary>
    Private Function FileUnderPscRules(ParamArray work() As KeyValuePair(Of Type, Action(Of Form))) As List(Of String)
        Return RegisterJobTests.UnderPscRules(Function() FileFromTheRegister("bt_eFile", work))
    End Function

    ''' <summary>The register's step: the tab shown and its Add, then Close.</summary>
    Friend Shared Function AddOnTheTab(page As Func(Of frm_CombRegister, Janus.Windows.UI.Tab.UITabPage)) As KeyValuePair(Of Type, Action(Of Form))
        Return Step_(Of frm_CombRegister)(Sub(f)
                                              RegisterJobTests.ShowTab(f, page(f))
                                              f.rbtn_Add.InvokeOnClick()
                                              f.bt_Close.InvokeOnClick()
                                          End Sub)
    End Function

    ''' <summary>Peter Grey typed into the person form, saved, then made a PSC from today, with the fourth condition, and saved.</summary>
    Private Shared Function PeterGreyAsPsc(withOccupation As Boolean) As KeyValuePair(Of Type, Action(Of Form))
        Return Step_(Of FrmPersonMaintain)(Sub(f)
                                               f.MTitle.Value = "Mr"
                                               Dim typed As New Dictionary(Of TextBoxBase, String) From {{f.tb_Forenames, "Peter"}, {f.tb_Surname, "Grey"}, {f.tb_DefaultOfficerForename, "Peter"},
                                                   {f.tb_DefaultOfficerSurname, "Grey"}, {f.tb_Premise, "9 Mill Lane"}, {f.tb_Town, "Hull"}, {f.tb_Dob, "01/02/1970"}}
                                               If withOccupation Then typed.Add(f.tb_DefaultOccupation, "Builder")
                                               Typing(typed)
                                               f.cboGender.Text = "Male"
                                               f.cbo_Nationality.Text = "British"
                                               f.MCountryCombo.SelectedIndex = 0
                                               f.rbtn_Save.InvokeOnClick()
                                               f.cc_PSCFrom.Value = Date.Today
                                               f.cbo_PSCStatus.SelectedIndex = 0
                                               f.cbo_Condition1.SelectedIndex = 3
                                               f.cc_ConditionsFrom.Value = Date.Today
                                               f.rbtn_Save.InvokeOnClick()
                                               f.btn_Close.InvokeOnClick()
                                           End Sub)
    End Function

    ' An individual whose details are confirmed, added on the register's PSCs tab, is offered as PSC01 for the date
    ' of change given; e-filed in the version 2.0 envelope, the gateway accepts it and holds him among the company's
    ' PSCs, and the form's PDF is kept.
    <Fact>
    Public Sub PscNotificationIsFiledAndApplied()
        AddCompany()
        Dim seen As List(Of String) = FileUnderPscRules(
            AddOnTheTab(Function(f) f.tp_PSCs),
            Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
            Step_(Of frmDialogWithDateAndLegend)(Sub(f) f.btnOK.PerformClick()),
            PeterGreyAsPsc(True))
        Assert.Equal("PSC01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.DoesNotContain(seen, Function(x) x.Contains("ERROR"))
        Assert.Contains("Grey", HeldCompany().Element(Xmlgw + "PSCs").Value)
        Assert.Single(Directory.GetFiles(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "PDF"), "PSC01*.pdf"))
    End Sub

    ' An LLP's new PSC, added on the register's PSCs tab, is offered as LLPSC01; committed to the register as the
    ' auto-commit of the filing screen's PSC forms does it, it leaves the screen and is logged as a change of the register.
    <Fact>
    Public Sub LlpPscNotificationIsCommittedToTheRegister()
        AddCompany("EXAMPLE PARTNERS LLP", "OC300001", "L9M8N7", m_List.dd_CreateLLP)
        Dim offered, left As List(Of String)
        RegisterJobTests.UnderPscRules(Function() Running("Yes", AddressOf m_List.OpenTheClient,
            AddOnTheTab(Function(f) f.tp_PSCs),
            Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
            PeterGreyAsPsc(False),
            Step_(Of frm_CH_FormGenerator)(Sub(f)
                                               offered = f.FormActions.Select(Function(a) a.FormName).ToList()
                                               f.AutoCommitToPSCRegister(Date.Today)
                                               left = f.FormActions.Select(Function(a) a.FormName).ToList()
                                               f.bt_Close.PerformClick()
                                           End Sub),
            Step_(Of FrmPoller)(Sub(f) f.BtnClose.PerformClick())))
        Assert.Equal({"LLPSC01"}, offered)
        Assert.Empty(left)
        Assert.Equal(1L, CLng(Dac.ExecScalar("SELECT COUNT(*) FROM PSC_ChangeLog")))
    End Sub

    ' The register's Confirmation Statement, after its check against Companies House and the set-up's check and
    ' confirm report as PDF, as the user makes it, is offered as CS01 for the date of its set-up; e-filed, the gateway
    ' accepts it and takes the made-up date, and the register the next one.
    <Fact>
    Public Sub ConfirmationStatementIsFiledAndApplied()
        AddCompany()
        ' As Companies House holds it, so that the check before the statement finds the accounts date the same.
        Dac.ExecNonQuery("UPDATE CLIENTSTORE SET Next_ACS_MadeUpTo = #04/30/2025#")
        Dac.ExecNonQuery("UPDATE ClientCompanyFields SET YearEnd = #04/30/2025#")
        Dim seen As List(Of String) = FileConfirmationStatement()
        Assert.Equal("CS01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), HeldCompany().Element(Xmlgw + "MadeUpDate").Value)
        Assert.Equal(Date.Today.AddYears(1), CDate(FirstValue("SELECT Next_AR_MadeUpTo FROM CLIENTSTORE")))
    End Sub

    ' The Confirmation Statement's set-up, its date moved past today, stays open on OK.
    <Fact>
    Public Sub ConfirmationStatementSetUpRefusesAFutureDate()
        Using f As New frmConfirmationStatementSetup
            f.Show()
            f.cc_DateOfCS.Focus()
            f.cc_DateOfCS.Value = Date.Today.AddDays(1)
            f.btn_OK.Focus()
            f.btn_OK.PerformClick()
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
        End Using
    End Sub

    ''' <summary>Files the register's Confirmation Statement as the user sets it up, with its check and confirm report as PDF.</summary>
    Private Function FileConfirmationStatement() As List(Of String)
        Return FileUnderPscRules(
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.UiAnnualReturn.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frmConfirmationStatementSetup)(Sub(f)
                                                        f.btn_PDFCNC.PerformClick()
                                                        f.btn_OK.PerformClick()
                                                    End Sub))
    End Function

    ' An LLP's confirmation statement, its number sent as its digits with the prefix as the company's type,
    ' is accepted by the gateway, which takes the made-up date.
    <Fact>
    Public Sub LlpConfirmationStatementIsFiledAndApplied()
        AddCompany("EXAMPLE PARTNERS LLP", "OC300001", "L9M8N7", m_List.dd_CreateLLP)
        Dac.ExecNonQuery("UPDATE CLIENTSTORE SET Next_ACS_MadeUpTo = #03/31/2025#")
        Dac.ExecNonQuery("UPDATE ClientCompanyFields SET YearEnd = #03/31/2025#")
        Dim seen As List(Of String) = FileConfirmationStatement()
        Assert.Equal("CS01", seen(0))
        Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), HeldCompany("OC300001").Element(Xmlgw + "MadeUpDate").Value)
    End Sub

End Class
