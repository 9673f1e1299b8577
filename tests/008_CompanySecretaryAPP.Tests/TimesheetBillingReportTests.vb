Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' Timesheets, billing and reports of the main program through their forms, on the database of StartAndDiaryTests
''' (ADMINISTRATOR logged in).
''' </summary>
Public Class TimesheetBillingReportTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests

    Public Sub New()
        ' As the log-in makes it.
        ModGlobal.fClientManager = New ClientManager_BLL.CMCoordinator(ModGlobal.PMDebugVersion, ModGlobal.PMDebugNationality)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Data.Dispose()
    End Sub

    ' A timesheet entry added beside an earlier one of the week, for a client picked in the client list, its time then
    ' typed in, takes its units and amount from the staff member's grade (15-minute units at 25, the grade's rate for the
    ' job), and Pass All passes it.
    <Fact>
    Public Sub TimesheetEntryAddedAndPassedTakesItsAmountFromTheGrade()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES (9, 'C009', 'Acme Ltd', 'Other', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) VALUES (9)")
        Dac.ExecNonQuery("INSERT INTO Services (RefNo, ClientNo, ServiceName, ServiceRefno, [Year]) VALUES (3, 9, 'VAT', 10, '" & Date.Today.Year & "')")
        Dac.ExecNonQuery("INSERT INTO Grade (Ref_No, Grade_ID, Grade_Name, Applied_Date) VALUES (1, 1, 'Senior', #2020-01-01#)")
        Dac.ExecNonQuery("INSERT INTO ChargeOutRate (amount, Grade_ID, rate_date, rate_name) VALUES (25, 1, #2020-01-01#, 'Standard')")
        Dac.ExecNonQuery("INSERT INTO JobRateGrade (grade_id, job_id, job_rate_grade_id, rate_name) VALUES (1, 10, 1, 'Standard')")
        Dac.ExecNonQuery("UPDATE SYS_USER SET grade_id = 1, unit = 'minutes', [time] = 15 WHERE CODE = 'ADMINISTRATOR'")
        Dac.ExecNonQuery("INSERT INTO TimesheetBuildup (refno, ClientNo, clientid, chargeabletype, charge, confirm, billed, new_datesheet, totalamount, staff, jobcode, description, totaltime, units) VALUES (1, 9, 'C009', 'C', -1, 0, 0, '" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00', 0, 'ADMINISTRATOR', 'VAT', 'Earlier work', '00:00', 0)")
        ' The staff list as a new start of the program reads it (the tests before may have read it without the grade).
        ClientManager_BLL.AssignedToItems.Refresh()
        ModGlobal.fClientManager = Nothing
        Using f As New frmTimesheetGridView
            f.Show()
            Application.DoEvents()
            f.btn_NewEntry.InvokeOnClick()
            ' The first click shows the Client ID cell's button, the second clicks it; the entry is kept with no time yet.
            Dim view As DataGridView = f.grdTimesheets.Controls.OfType(Of DataGridView).First()
            Dim newRow As Integer = f.grdTimesheets.CurrentRow.Position
            Dim pick = Sub()
                           GridClicks.ClickCell(f.grdTimesheets, newRow, view.Columns("clientid").Index, {&H201, &H202})
                           GridClicks.ClickCell(f.grdTimesheets, newRow, view.Columns("clientid").Index, {&H201, &H202}, 8)
                       End Sub
            JanusFormTests.CloseDialogs(Of Form)(Sub() JanusFormTests.CloseDialogs(Of FrmSelection)(pick, "", Sub(d) d.bt_Select.PerformClick()), "MessageBox", Sub(d) LoginJobTests.AnswerMessageBoxes("Yes"))
            Dim entry As Integer = Array.FindIndex(f.grdTimesheets.GetRows(), Function(r) CLng(r.Cells("refno").Value) <> 1)
            JanusFormTests.CloseDialogs(Of Form)(Sub()
                                                     JanusFormTests.TypeInCell(f.grdTimesheets, entry, "totaltime", "01:30")
                                                     view.EndEdit()
                                                     f.grdTimesheets.UpdateData()
                                                     f.btnPassTimesheets.InvokeOnClick()
                                                 End Sub, "MessageBox", Sub(d) LoginJobTests.AnswerMessageBoxes("Yes"))
        End Using
        Dim saved As DataRow = Dac.ExecuteFirstDataRow("SELECT jobcode, totaltime, units, totalamount, confirm FROM TimesheetBuildup WHERE refno <> 1", Nothing)
        Assert.Equal({"VAT", "01:30:00"}, {CStr(saved("jobcode")), CStr(saved("totaltime"))})
        Assert.Equal({6.0, 150.0}, {CDbl(saved("units")), CDbl(saved("totalamount"))})
        Assert.True(CBool(saved("confirm")))
    End Sub

    ' A final bill for a client's passed time (an entry made with Add, as the timesheet grid makes it), confirmed from its
    ' WIP tab, is listed in the session's bills, which have the room of the Bill Details tab below the bill's fields.
    <Fact>
    Public Sub ConfirmedFinalBillIsListedInTheSessionBills()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [Status]) VALUES (9, 'C009', 'Acme Ltd', 'Active')")
        ModGlobal.fClientManager.AddTimesheet(New ClientManager_BLL.Timesheet With {.ClientNo = 9, .ClientID = "C009", .Type = "C"c, .DateSheet = #5/1/2024#, .TotalAmount = 150, .Passed = True})
        Using f As New frmBillingView
            f.Show()
            f.tb_Client.Text = "C009"
            Dim enter As MethodInfo = GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
            JanusFormTests.CloseDialogs(Of frmInvoiceSelect)(Sub() enter.Invoke(f.tb_Client, {New PreviewKeyDownEventArgs(Keys.Enter)}), "",
                                                             Sub(d)
                                                                 d.rb_FinalBill.Checked = True
                                                                 d.btn_OK.PerformClick()
                                                             End Sub)
            f.tb_BillTotal.Text = "200"
            f.bt_Next.PerformClick()
            Assert.Equal(1, JanusFormTests.CloseDialogs(Of Form)(AddressOf f.bt_ConfirmFinal.PerformClick, "MessageBox", Sub(d) LoginJobTests.AnswerMessageBoxes("Yes")))

            Dim bill As ClientManager_BLL.Invoice = DirectCast(f.grdInvoices.GetRows().Single().DataRow, ClientManager_BLL.Invoice)
            Assert.Equal(200.0, bill.FinalBill)
            Assert.Equal(150.0, bill.TimesheetTotal)
            Assert.True(f.grdInvoices.Height > 100, "session bills " & f.grdInvoices.Height & " pixels high")
        End Using
        Assert.Equal(200.0, CDbl(Dac.ExecScalar("SELECT finalbill FROM InvoiceHeader WHERE clientrefno = 9")))
    End Sub

    ''' <summary>
    ''' Runs the work with the zip program in the program's own folder, where the code runs it from (here the test
    ''' host's, so it is put there for the test).
    ''' </summary>
    Friend Shared Sub WithZipProgram(work As Action)
        Dim programFolder As String = Path.GetDirectoryName(Application.ExecutablePath)
        Dim added As New List(Of String)
        For Each name As String In {"Lanviria Zip.exe", "ICSharpCode.SharpZipLib.dll", "ClientManagerBLL.dll"}
            If Not File.Exists(Path.Combine(programFolder, name)) Then
                File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(programFolder, name))
                added.Add(Path.Combine(programFolder, name))
            End If
        Next
        Try
            work()
        Finally
            added.ForEach(AddressOf File.Delete)
        End Try
    End Sub

    ''' <summary>The text of the one PDF a zip holds, protected by the key the program makes of the password.</summary>
    Private Shared Function ZippedPdf(zipFile As String, password As String) As String
        Dim key As String = Nothing
        Assert.True(ClientManager_BLL.clsEncryptor.EncryptRijndael(password, key))
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(zipFile) With {.Password = key}
            Dim entry As ICSharpCode.SharpZipLib.Zip.ZipEntry = zip.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Single()
            Assert.True(entry.IsCrypted)
            Assert.EndsWith(".pdf", entry.Name)
            Using reader As New StreamReader(zip.GetInputStream(entry))
                Dim pdf As String = reader.ReadToEnd()
                Assert.StartsWith("%PDF", pdf)
                Return pdf
            End Using
        End Using
    End Function

    ' A report exported to PDF with a password (Output Report, Export PDF) leaves a zip in the chosen folder that holds
    ' the report's PDF, opened with the key the program makes of the password; the PDF itself is gone.
    <Fact>
    Public Sub PasswordExportLeavesAZipHoldingThePdf()
        Dim folder As String = Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "PDF")
        ' The report path the start sets, at the blank reports it copies there.
        Dim paths As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\VB and VBA Program Settings\\CM+\\Paths")
        Dim oldReportPath As Object = paths.GetValue("ReportPath")
        paths.SetValue("ReportPath", Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Reports") & "/")
        Try
            Dim main As MDIMain = JanusFormTests.ShowMain()
            Try
                JanusFormTests.RibbonItems(main, "RibbonTabStrip").Single(Function(i) i.Name = "ribTab_Reports").PerformClick()
                Dim f As frmReports = main.MdiChildren.OfType(Of frmReports).Single()
                ' A click on Client Summary: Mono's tree tells of the click on the node, then selects it.
                Dim clientSummary As TreeNode = f.tvReports.Nodes(0).Nodes(0)
                GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.tvReports, {New TreeNodeMouseClickEventArgs(clientSummary, MouseButtons.Left, 1, 0, 0)})
                f.tvReports.SelectedNode = clientSummary
                f.btn_ShowReport.PerformClick()
                f.mnu1.Show(f, Drawing.Point.Empty)
                Dim export As ToolStripItem = f.mnu1.Items.Cast(Of ToolStripItem).Single(Function(i) i.Tag Is f.cmd_Export2)
                Dim pdfOptions = Sub(d As frmPDFExport)
                                     d.tb_Location.Text = folder
                                     d.chk_Secure.Checked = True
                                     d.tb_NewPassword.Text = "Secret1"
                                     d.tb_ConfirmPassword.Text = "Secret1"
                                     d.OK_Button.PerformClick()
                                 End Sub
                Dim saved As Integer
                WithZipProgram(Sub() JanusFormTests.CloseDialogs(Of frmExportOption)(Sub() JanusFormTests.CloseDialogs(Of frmPDFExport)(Sub() saved = JanusFormTests.CloseDialogs(Of Form)(AddressOf export.PerformClick, "MessageBox"), "", pdfOptions), "", Sub(d) d.btn_OK.PerformClick()))
                Assert.Equal(1, saved)
            Finally
                main.Dispose()
                StartAndDiaryTests.DropMain()
            End Try
            Assert.Empty(Directory.GetFiles(folder, "*.pdf"))
            Assert.Contains("clientsummary_practicemanager_allclients", ZippedPdf(Directory.GetFiles(folder, "ClientSummary*.zip").Single(), "Secret1"))
        Finally
            If oldReportPath Is Nothing Then paths.DeleteValue("ReportPath") Else paths.SetValue("ReportPath", oldReportPath)
            paths.Close()
        End Try
    End Sub

    ' A Companies House form made as a password-protected PDF (the filing screen's Produce Form has the report factory
    ' export it) leaves a zip holding the form's PDF, the PDF itself gone; opened again with the stored key (as the
    ' filing history's View does), the PDF is there when the call returns.
    <Fact>
    Public Sub SecuredFormPdfIsZippedAndOpensAgain()
        Dim folder As String = Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "PDF")
        Directory.CreateDirectory(folder)
        Dim report As String = Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Reports", "AD01.rpt")
        Dim errors As New List(Of General.CompSec_Errors)
        Dim key As String = Nothing
        Assert.True(ClientManager_BLL.clsEncryptor.EncryptRijndael("Secret1", key))
        Dim opened As String = Nothing
        ' The local application data folder, where the document is opened, as Windows names it.
        Environment.SetEnvironmentVariable("LOCALAPPDATA", folder)
        Try
            WithZipProgram(Sub()
                               Assert.False(New General_ReportFactory().ProduceReport(errors, New DataTable("AD01"), "AD01", report, "", False, New ClientManager_BLL.ClsRegistration(),
                                                                                      New ClientManager_BLL.clsDocumentSecure("AD01.pdf", folder, True, "Secret1")))
                               Assert.Empty(Directory.GetFiles(folder, "*.pdf"))
                               opened = General.Helpers.ExtractZipFile("Secret1", Path.Combine(folder, "AD01.zip"), FileTypes.PDF)
                           End Sub)
        Finally
            Environment.SetEnvironmentVariable("LOCALAPPDATA", Nothing)
        End Try
        Assert.StartsWith("%PDF", File.ReadAllText(opened))
        Assert.Contains("AD01", File.ReadAllText(opened))
    End Sub

End Class
