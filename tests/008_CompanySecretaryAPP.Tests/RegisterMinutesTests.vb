Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The register's board minutes and share certificates, driven as RegisterJobTests drives the
''' register, with the minutes folders of the System_InfoBLL paths in the test's data folder and the templates the start
''' puts in minutesTemplates.
''' </summary>
Public Class RegisterMinutesTests
    Implements IDisposable

    Private ReadOnly m_Register As New RegisterJobTests
    Private ReadOnly m_Data As String = GetSetting("CM+", "Controls", "DataPath")
    Private ReadOnly m_OldPaths As String() = {System_InfoBLL.MinutesTemplatesPath, System_InfoBLL.MinutesDocumentsPath, System_InfoBLL.ShareCertificateTemplatePath, System_InfoBLL.ShareCertificateDocumentsPath}
    Private ReadOnly m_OldCoordinator As CoSecCoordinator = fCompanySecretary

    Public Sub New()
        ' As MDIMain's start: the company secretarial coordinator the register's tabs read through.
        fCompanySecretary = New CoSecCoordinator
        System_InfoBLL.MinutesTemplatesPath = Path.Combine(m_Data, "minutesTemplates")
        System_InfoBLL.MinutesDocumentsPath = Path.Combine(m_Data, "minutesDocuments")
        System_InfoBLL.ShareCertificateTemplatePath = Path.Combine(m_Data, "ShareCertificateTemplates")
        System_InfoBLL.ShareCertificateDocumentsPath = Path.Combine(m_Data, "ShareCertificateDocuments")
        Directory.CreateDirectory(System_InfoBLL.ShareCertificateDocumentsPath)
        For Each folder As String In {"minutesTemplates", "ShareCertificateTemplates"}
            Directory.CreateDirectory(Path.Combine(m_Data, folder))
            For Each template As String In Directory.GetFiles(Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Templates", folder))
                File.Copy(template, Path.Combine(m_Data, folder, Path.GetFileName(template)))
            Next
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        System_InfoBLL.MinutesTemplatesPath = m_OldPaths(0)
        System_InfoBLL.MinutesDocumentsPath = m_OldPaths(1)
        System_InfoBLL.ShareCertificateTemplatePath = m_OldPaths(2)
        System_InfoBLL.ShareCertificateDocumentsPath = m_OldPaths(3)
        fCompanySecretary = m_OldCoordinator
        m_Register.Dispose()
    End Sub

    ''' <summary>The text of the one document a zip holds, protected by the key the program makes of the password.</summary>
    Friend Shared Function ZippedDocument(zipFile As String, password As String) As String
        Dim key As String = Nothing
        Assert.True(clsEncryptor.EncryptRijndael(password, key))
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(zipFile) With {.Password = key}
            Dim entry As ICSharpCode.SharpZipLib.Zip.ZipEntry = zip.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Single()
            Assert.True(entry.IsCrypted)
            Using docx As New MemoryStream()
                zip.GetInputStream(entry).CopyTo(docx)
                Using doc As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(docx, False)
                    Return doc.MainDocumentPart.Document.Body.InnerText
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Adds a company as RegisterJobTests does, whose register runs its first steps, then Add on a tab of the Documents
    ''' ribbon tab (an LLP's where llp is set), whose document the steps save with the password Secret123 (the zip program in the program's folder);
    ''' waits for the register's worker that opens the document made, while the harness answers its message (no program
    ''' opens a .docx here). Gives the rows of the tab's grid; then the register runs the last step given (with the
    ''' dialog steps that follow the document's).
    ''' </summary>
    Friend Function AddOnDocumentsTab(first As Action(Of frm_CombRegister), page As Func(Of frm_CombRegister, Janus.Windows.UI.Tab.UITabPage), grid As Func(Of frm_CombRegister, Janus.Windows.GridEX.GridEX), steps As List(Of RegisterJobTests.DialogStep), Optional last As Action(Of frm_CombRegister) = Nothing, Optional lastSteps As RegisterJobTests.DialogStep() = Nothing, Optional llp As Boolean = False) As Integer
        Dim listed As Integer
        steps.Add(RegisterJobTests.InForm(Of frmPDFExport)(Sub(f)
                                                                f.chk_Secure.Checked = True
                                                                f.tb_NewPassword.Text = "Secret123"
                                                                f.tb_ConfirmPassword.Text = "Secret123"
                                                                f.OK_Button.PerformClick()
                                                            End Sub))
        If lastSteps IsNot Nothing Then steps.AddRange(lastSteps)
        TimesheetBillingReportTests.WithZipProgram(Sub() m_Register.AddClient(If(llp, m_Register.m_List.dd_CreateLLP, m_Register.m_List.dd_CreateCoShares), "EXAMPLE TRADING LIMITED", {}, Sub(f)
                                                                                                               first(f)
                                                                                                               f.rib_CombReg.SelectedTab = f.rtab_MainComms
                                                                                                               RegisterJobTests.ShowTab(f, page(f))
                                                                                                               f.rbtn_CAdd.InvokeOnClick()
                                                                                                               Dim until As Date = Now.AddSeconds(20)
                                                                                                               Do While f.BackgroundWorker1.IsBusy AndAlso Now < until
                                                                                                                   Application.DoEvents()
                                                                                                               Loop
                                                                                                               listed = grid(f).RowCount
                                                                                                               If last IsNot Nothing Then last(f)
                                                                                                           End Sub, steps.ToArray()))
        Return listed
    End Function

    ' Board minutes: on the register's Minutes tab, a director appointed today, present and in the chair, gives the
    ' events dialog its appointment, and the minutes made from the directors' template with a password are a zip of the
    ' merged document, listed on the tab.
    <Fact>
    Public Sub MinutesAreMadeFromTheTemplateWithThePresentChairman()
        Dim offered As String = Nothing
        Dim appointments As Boolean
        Dim steps As New List(Of RegisterJobTests.DialogStep)
        steps.AddRange(RegisterJobTests.NewPerson("John", "Smith", AddressOf RegisterJobTests.Director))
        steps.Add(RegisterJobTests.InForm(Of frmOfficerSelection)(Sub(f)
                                                                       offered = String.Join("|", f.cboChairman.Items.Cast(Of Object).Select(Function(i) i.ToString())) & "|" & System.Text.RegularExpressions.Regex.Replace(f.txtVenue.Text, "\s+", " ")
                                                                       f.txtSubject.Text = "Board meeting"
                                                                       f.cboOfficers.DropDownList.GetRows()(0).IsChecked = True
                                                                       f.cboChairman.SelectedIndex = 0
                                                                       ' As the template button leaves them once a template is picked.
                                                                       f.TemplateFilePath = Path.Combine(System_InfoBLL.MinutesTemplatesPath, "Minutes of a Meeting of the Directors.docx")
                                                                       f.lblTemplate.Text = f.TemplateFilePath
                                                                       f.btnContinue.PerformClick()
                                                                   End Sub))
        steps.Add(RegisterJobTests.InForm(Of frm_Events)(Sub(f)
                                                              appointments = f.chkOfficerAppointment.Checked
                                                              f.OK_Button.PerformClick()
                                                          End Sub))
        Dim listed As Integer = AddOnDocumentsTab(Sub(f)
                                                      RegisterJobTests.ShowTab(f, f.tp_Officers)
                                                      f.rbtn_Add.InvokeOnClick()
                                                  End Sub, Function(f) f.tp_Minutes, Function(f) f.grd_Minutes, steps)
        Assert.Equal("Mr John Smith|2 Low Road, York", offered)
        Assert.True(appointments)
        Assert.Equal(1, listed)
        Dim location As String = CStr(Dac.ExecuteDataTable("SELECT location_of_document FROM Minutes_log WHERE subject = 'Board meeting'", Nothing).Rows(0)(0))
        Assert.EndsWith(".zip", location)
        Dim text As String = ZippedDocument(location, "Secret123")
        Assert.Contains("directors of EXAMPLE TRADING LIMITED", text)
        Assert.Contains("Signed Mr John Smith (Director), chairman", text)
    End Sub

    ' Share certificates: on the register's Share Certificates tab, a certificate of the ordinary shares allotted to a
    ' holder, made from the certificate template with a password, is a zip of the merged certificate, recorded and listed
    ' on the tab, with the holder's address in lines separated by spaces.
    <Fact>
    Public Sub ShareCertificateIsMadeForTheHolder()
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Nothing)
        steps.Add(RegisterJobTests.InForm(Of frmShareCertificateInfo)(Sub(f)
                                                                           ' As the template button leaves it once the template is picked.
                                                                           f.lbl_TemplatePath.Text = Path.Combine(System_InfoBLL.ShareCertificateTemplatePath, "LANVIRIA SHARE CERT.docx")
                                                                           f.OK_Button.PerformClick()
                                                                       End Sub))
        Dim listed As Integer = AddOnDocumentsTab(AddressOf RegisterJobTests.AddShareholder, Function(f) f.tp_Share_Certs, Function(f) f.grdShareCertificates, steps)
        Assert.Equal(1, listed)
        Dim certificate As DataRow = Dac.ExecuteDataTable("SELECT cert_number, filepath, total_no_shares FROM ShareCertificate", Nothing).Rows(0)
        Assert.Equal({"1", "60"}, {CStr(certificate("cert_number")), CStr(certificate("total_no_shares"))})
        Dim text As String = ZippedDocument(CStr(certificate("filepath")), "Secret123")
        Assert.Contains("Share certificate number 1", text)
        Assert.Contains("This is to certify that Mr John Smith", text)
        Assert.Contains("is the registered holder of 60 Ordinary shares", text)
        Assert.Contains("1 High Street Leeds England", System.Text.RegularExpressions.Regex.Replace(text, "\s+", " "))
    End Sub

End Class
