Imports System.Windows.Forms
Imports CompanySecretary_APP

' The annual return, offered by the register for a made-up date before 30 June 2016, filed as the
' other Companies House filing jobs are, against the gateway stand-in.
Partial Public Class CompaniesHouseFilingTests

    ' A company whose next return is made up to 01/06/2016, given a SIC code and a director in its register, is
    ' offered the Annual Return; set up with no shareholder changes and e-filed as AR01, the gateway accepts it and
    ' takes the made-up date, and the register the next one.
    <Fact>
    Public Sub AnnualReturnIsFiledAndApplied()
        AddCompany("EXAMPLE HOLDINGS LIMITED", "07000001", "H4J5K6")
        Dim seen As List(Of String) = FileFromTheRegister("bt_eFile",
            Step_(Of frm_CombRegister)(Sub(f)
                                           ' The SIC code and the return's dates, each typed as the user moves on.
                                           For Each box As KeyValuePair(Of TextBoxBase, String) In New Dictionary(Of TextBoxBase, String) From {
                                               {f.tb_SIC1, "64209"}, {f.tb_Last_AR_MadeUpTo, "01/06/2015"}, {f.tb_Next_AR_MadeUpTo, "01/06/2016"}, {f.tb_Next_AR_Due, "29/06/2016"}}
                                               f.ActiveControl = box.Key
                                               box.Key.Text = box.Value
                                           Next
                                           f.ActiveControl = f.tb_ClientRef
                                           f.rbtn_Save.InvokeOnClick()
                                           f.TAB_CombinedRegister.SelectedTab = f.tp_Officers
                                           f.rbtn_Add.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of FrmSelection)(Sub(f) f.bt_AddHumanPerson.PerformClick()),
            AppointingDirector(New Date(2013, 1, 4)))
        Assert.Equal("AP01", seen(0))
        seen = FileFromTheRegister("bt_eFile",
            Step_(Of frm_CombRegister)(Sub(f)
                                           Assert.Equal("Annual Return", f.UiAnnualReturn.Text)
                                           f.UiAnnualReturn.InvokeOnClick()
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frm_ARSetUp)(Sub(f)
                                      f.cb_NoChanges.Checked = True
                                      f.bt_Select.PerformClick()
                                  End Sub))
        CompanySecretary_APP.My.MyProject.Forms.frm_ARSetUp = Nothing
        Assert.Equal("AR01", seen(0))
        Assert.Contains("Filed new submission", seen(1))
        Assert.Equal("2016-06-01", HeldCompany("07000001").Element(Xmlgw + "MadeUpDate").Value)
        Assert.Equal(#06/01/2017#, CDate(FirstValue("SELECT MAX(Next_AR_MadeUpTo) FROM CLIENTSTORE")))
    End Sub

    ' A director of the return is checked on every previous name, so a later one too long is reported.
    <Fact>
    Public Sub ReturnDirectorsLaterPreviousNameIsChecked()
        Dim director As New CHFilerClasses.DirectorPersonType With {.Forename = "Anne", .Surname = "Smith", .DOB = #03/04/1970#,
            .PreviousNames = {New CHFilerClasses.PreviousNameType With {.Surname = "Jones"}, New CHFilerClasses.PreviousNameType With {.Surname = New String("X"c, 51)}}}
        Dim errors As New List(Of General.CompSec_Errors)
        Assert.True(New CHFilerClasses.DirectorReturnValidation(New CHFilerClasses.DirectorReturnType With {.Item = director}).Validate(errors))
        Assert.Contains(errors, Function(e) e.ErrMessage.Contains("Previous Surname"))
    End Sub

    ' A director in a return being made, whose surname is too long, is reported.
    <Fact>
    Public Sub ReturnsDirectorIsCheckedWhenTheReturnIsMade()
        Dim director As New CHFilerClasses.DirectorPersonType With {.Forename = "Anne", .Surname = New String("X"c, 51), .DOB = #03/04/1970#}
        Dim ar As New CHFilerClasses.AnnualReturn With {.MadeUpDate = #06/01/2016#, .SICCodes = {"64209"},
            .Officer = {New CHFilerClasses.AnnualReturnOfficer With {.Item = New CHFilerClasses.DirectorReturnTypeAR With {.Item = director}}}}
        Dim errors As New List(Of General.CompSec_Errors)
        ar.Create_XML(errors, Nothing, Nothing)
        Assert.Contains(errors, Function(e) e.ErrMessage.Contains("Officer's Surname"))
    End Sub

End Class
