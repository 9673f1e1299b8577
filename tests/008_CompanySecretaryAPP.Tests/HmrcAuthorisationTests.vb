Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The register's HMRC 64-8 electronic authorisation, against the HMRC part of the gateway stand-in
''' and on the database of CompaniesHouseFilingTests, whose set-up and dialog steps it shares.
''' </summary>
Partial Public Class CompaniesHouseFilingTests

    ' 64-8 > Corporation Tax > Authorise sends the company's UTR, number and postcode with the agent's Government
    ' Gateway log-in of the options; HMRC acknowledges, answers the poll with the request's ID, the submission window
    ' shows that answer, and the request is kept for the client as submitted: the register offers it no more.
    <Fact>
    Public Sub CorporationTaxAuthorisationIsSentAndItsAnswerShown()
        AddCompany()
        Dac.ExecNonQuery("UPDATE SYSTEM_INFO SET R64_8UserName = 'AGENT0001', R64_8Password = 'secret1', CTAgencyRef = 'CT1001'")
        Dim shown As String = ""
        Dim again As Boolean = True
        WithCoordinator(Sub() Running("OK", AddressOf m_List.OpenTheClient,
            Step_(Of frm_CombRegister)(Sub(f)
                                           f.tb_ClientRef.Text = "EXA001"
                                           f.tb_UTR.Text = "2234567890"
                                           f.ddc_64_8CTAuthorise.InvokeOnClick()
                                           again = f.ddc_64_8CTAuthorise.Enabled
                                           f.bt_Close.InvokeOnClick()
                                       End Sub),
            Step_(Of frmViewR648s)(Sub(f)
                                       ' The window sends while it is shown, and lets its Close be pressed once HMRC has answered.
                                       Dim answered As EventHandler = Sub()
                                                                          If Not f.btn_Close.Enabled Then Return
                                                                          shown = f.rtbSubmissionStatus.Text
                                                                          f.btn_Close.PerformClick()
                                                                      End Sub
                                       AddHandler f.btn_Close.EnabledChanged, answered
                                       If f.rtbSubmissionStatus.TextLength > 0 Then answered(f, EventArgs.Empty)
                                   End Sub),
            Step_(Of frmCoSecFilingDialog)(Sub(f) f.btnNo.PerformClick())))
        Assert.Contains("HMRC accepted the request. Authorisation request 1000000000 received for CT 2234567890", shown)
        Assert.Equal("1000000000", CStr(FirstValue("SELECT AuthorisationID FROM ClientsR64_8")))
        Assert.False(again)
    End Sub

    ' A de-activation names the authorisation to remove as the Add block does: PAYE for an income tax client.
    <Fact>
    Public Sub IncomeTaxDeActivationRemovesThePayeAuthorisation()
        Dim request As New CHOutput.CHOutput_64_8Details(ClientManager_BLL.Utility.R64_8Types.R64_8_IT, ClientManager_BLL.Utility.SubmissionType.DeActivate, 57)
        request.TaxNumber = "123"
        request.TaxRef = "A57"
        request.SubmissionStage = ClientManager_BLL.Utility.SubmissionStage.Submit
        request.SetDictionary()
        request.GenerateRequest()
        Dim sent As XDocument = XDocument.Load(IO.Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "SendSubmissionRequest_57.xml"))
        Assert.Equal("PAYE", sent.Descendants().First(Function(x) x.Name.LocalName = "Remove").Elements().First().Name.LocalName)
    End Sub

    ' The schema asks at least seven characters of the sender's e-mail address.
    <Fact>
    Public Sub EmailAddressShorterThanSevenCharactersIsRefused()
        Assert.True(CHGovClasses.EmailAddress.Validate(New List(Of General.CompSec_Errors), "a@b.co"))
        Assert.False(CHGovClasses.EmailAddress.Validate(New List(Of General.CompSec_Errors), "ab@c.co"))
    End Sub

End Class
