Imports System.IO
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The register's board minutes and share certificates (issue 23 items 6 and 7), driven as RegisterJobTests drives the
''' register, with the minutes folders of the System_InfoBLL paths in the test's data folder and the templates the start
''' puts in minutesTemplates.
''' </summary>
Public Class RegisterMinutesTests
    Implements IDisposable

    Private ReadOnly m_Register As New RegisterJobTests
    Private ReadOnly m_Data As String = GetSetting("CM+", "Controls", "DataPath")
    Private ReadOnly m_OldPaths As String() = {System_InfoBLL.MinutesTemplatesPath, System_InfoBLL.MinutesDocumentsPath}
    Private ReadOnly m_OldCoordinator As CoSecCoordinator = fCompanySecretary

    Public Sub New()
        ' As MDIMain's start: the company secretarial coordinator the register's tabs read through.
        fCompanySecretary = New CoSecCoordinator
        System_InfoBLL.MinutesTemplatesPath = Path.Combine(m_Data, "minutesTemplates")
        System_InfoBLL.MinutesDocumentsPath = Path.Combine(m_Data, "minutesDocuments")
        Directory.CreateDirectory(System_InfoBLL.MinutesTemplatesPath)
        For Each template As String In Directory.GetFiles(Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Templates"))
            File.Copy(template, Path.Combine(System_InfoBLL.MinutesTemplatesPath, Path.GetFileName(template)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        System_InfoBLL.MinutesTemplatesPath = m_OldPaths(0)
        System_InfoBLL.MinutesDocumentsPath = m_OldPaths(1)
        fCompanySecretary = m_OldCoordinator
        m_Register.Dispose()
    End Sub

    ''' <summary>The text of the one document a zip holds, protected by the key the program makes of the password.</summary>
    Private Shared Function ZippedDocument(zipFile As String, password As String) As String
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

    ' Board minutes: on the register's Minutes tab, a director appointed today, present and in the chair, gives the
    ' events dialog its appointment, and the minutes made from the directors' template with a password are a zip of the
    ' merged document, listed on the tab.
    <Fact>
    Public Sub MinutesAreMadeFromTheTemplateWithThePresentChairman()
        Dim offered As String = Nothing
        Dim appointments As Boolean
        Dim listed As Integer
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
        steps.Add(RegisterJobTests.InForm(Of frmPDFExport)(Sub(f)
                                                                f.chk_Secure.Checked = True
                                                                f.tb_NewPassword.Text = "Secret123"
                                                                f.tb_ConfirmPassword.Text = "Secret123"
                                                                f.OK_Button.PerformClick()
                                                            End Sub))
        TimesheetBillingReportTests.WithZipProgram(Sub()
                                                       m_Register.AddCompany("EXAMPLE TRADING LIMITED", Sub(f)
                                                                                                            RegisterJobTests.ShowTab(f, f.tp_Officers)
                                                                                                            f.rbtn_Add.InvokeOnClick()
                                                                                                            f.rib_CombReg.SelectedTab = f.rtab_MainComms
                                                                                                            RegisterJobTests.ShowTab(f, f.tp_Minutes)
                                                                                                            f.rbtn_CAdd.InvokeOnClick()
                                                                                                            ' The document opens on its own worker; its message (no program for .docx here) is answered.
                                                                                                            Dim until As Date = Now.AddSeconds(20)
                                                                                                            Do While f.BackgroundWorker1.IsBusy AndAlso Now < until
                                                                                                                Application.DoEvents()
                                                                                                            Loop
                                                                                                            listed = f.grd_Minutes.RowCount
                                                                                                        End Sub, steps.ToArray())
                                                   End Sub)
        Assert.Equal("Mr John Smith|2 Low Road, York", offered)
        Assert.True(appointments)
        Assert.Equal(1, listed)
        Dim location As String = CStr(Dac.ExecuteDataTable("SELECT location_of_document FROM Minutes_log WHERE subject = 'Board meeting'", Nothing).Rows(0)(0))
        Assert.EndsWith(".zip", location)
        Dim text As String = ZippedDocument(location, "Secret123")
        Assert.Contains("directors of EXAMPLE TRADING LIMITED", text)
        Assert.Contains("Signed Mr John Smith (Director), chairman", text)
    End Sub

End Class
