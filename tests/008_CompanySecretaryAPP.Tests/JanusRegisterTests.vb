' These xUnit tests drive the company register through its dialogs as a user would, then check the
' minutes and share certificates it writes. Each test builds an ordered list of dialog steps from
' RegisterJobTests helpers: people, shareholders, dividends, then the minutes or certificate
' dialogs. It hands that list to a RegisterMinutesTests instance, whose AddOnDocumentsTab runs the
' register actions and then adds the document from the tab given. Values seen inside a dialog are
' captured into locals and asserted only after that call returns. Written documents are found
' through the Minutes_log or ShareCertificate table and unpacked with the stored password to check
' their text.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The register's minutes and share certificates with the dates and ticks a user gives through the Janus controls
''' stand-in: a date picked from a calendar combo's calendar, which keeps the time of day of
''' the picker, and the officers present ticked in the minutes dialog's checked combo. Driven as RegisterMinutesTests.
''' </summary>
Public Class JanusRegisterTests
    Implements IDisposable

    ''' <summary>
    ''' A single driver per test instance; every test sends its register actions and dialog steps
    ''' through it, and Dispose passes the clean-up on to it.
    ''' </summary>
    Private ReadOnly m_Minutes As New RegisterMinutesTests

    ''' <summary>
    ''' xUnit disposes a test class that implements IDisposable after each test, so the driver's
    ''' clean-up runs once per test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Minutes.Dispose()
    End Sub

    ''' <summary>
    ''' Steps of the minutes dialog for a board meeting: the officers ticked as the step given ticks them, the first officer
    ''' in the chair, the directors' template or the one named (as the template button leaves it), Continue; then OK on the
    ''' events dialog with the events it ticks.
    ''' </summary>
    Private Shared Function BoardMinutes(tick As Action(Of frmOfficerSelection), Optional template As String = "Minutes of a Meeting of the Directors.docx") As RegisterJobTests.DialogStep()
        ' Two steps in the order the dialogs appear, officer selection then events. The tick
        ' callback runs on the officer form before the chairman, template and Continue are set, so
        ' anything it captures reflects the form at that point.
        Return {RegisterJobTests.InForm(Of frmOfficerSelection)(Sub(f)
                                                                    f.txtSubject.Text = "Board meeting"
                                                                    tick(f)
                                                                    f.cboChairman.SelectedIndex = 0
                                                                    f.TemplateFilePath = Path.Combine(System_InfoBLL.MinutesTemplatesPath, template)
                                                                    f.lblTemplate.Text = f.TemplateFilePath
                                                                    f.btnContinue.PerformClick()
                                                                End Sub),
                RegisterJobTests.InForm(Of frm_Events)(Sub(f) f.OK_Button.PerformClick())}
    End Function

    ' Board minutes: a director appointed on a day picked today, ticked as present in the officers' checked combo, is
    ' in the minutes' appointments and signs them.
    <Fact>
    Public Sub MinutesListTodaysAppointmentAndTheTickedOfficer()
        ' Both locals are filled only by the tick callback inside the officer dialog; if that step
        ' never runs they stay Nothing, and the assertions below fail.
        Dim shown As String = Nothing
        Dim meeting As Meeting = Nothing
        Dim steps As New List(Of RegisterJobTests.DialogStep)
        steps.AddRange(RegisterJobTests.NewPerson("John", "Smith", Sub(f)
                                                                       f.rb_Is_Director.Checked = True
                                                                       ' Now rather than Date.Today gives the appointment a
                                                                       ' time of day; the test expects it to still count as
                                                                       ' today's appointment in the minutes.
                                                                       f.cDateAppointed.Value = Now
                                                                       f.cb_ConsentToAct.Checked = True
                                                                   End Sub))
        steps.AddRange(BoardMinutes(Sub(f)
                                        ' The drop button opens the officers' list, where the user ticks the row.
                                        f.cboOfficers.Controls.OfType(Of Button)().Single().PerformClick()
                                        ' GetField returns Nothing if the private mChecks field is
                                        ' absent, and the GetValue call then throws, so this
                                        ' depends on the control's internal field name.
                                        Dim checks As CheckedListBox = DirectCast(GetType(Janus.Windows.GridEX.EditControls.CheckedComboBox).GetField("mChecks", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.cboOfficers), CheckedListBox)
                                        checks.SetItemChecked(0, True)
                                        ' Closing the drop-down ends the tick the way the user's
                                        ' close would; the combo's text box is read only after
                                        ' this, when it should show the ticked officer.
                                        DirectCast(checks.Parent, ToolStripDropDown).Close()
                                        shown = f.cboOfficers.Controls.OfType(Of TextBox)().Single().Text
                                        meeting = f.MeetingDetails
                                    End Sub))
        ' The register action adds one person per Add click on the Officers page, matching the
        ' single NewPerson group in the steps; the minutes dialogs are listed last, for the add on
        ' the Minutes tab.
        m_Minutes.AddOnDocumentsTab(Sub(f)
                                        RegisterJobTests.ShowTab(f, f.tp_Officers)
                                        f.rbtn_Add.InvokeOnClick()
                                    End Sub, Function(f) f.tp_Minutes, Function(f) f.grd_Minutes, steps)
        Assert.Equal("Mr John Smith", shown)
        Assert.Equal({"Mr John Smith"}, meeting.OfficersPresent.Select(Function(o) o.OfficerName))
        Assert.Equal({"Mr John Smith"}, meeting.AppointedOfficers.Select(Function(o) o.OfficerName))
    End Sub

    ' Board minutes: two directors ticked in the officers' checked combo, whose list opens in its
    ' drop-down with both rows in view, are both present in the minutes written.
    <Fact>
    Public Sub MinutesListBothTickedOfficersAsPresent()
        Dim inView As Boolean
        Dim steps As New List(Of RegisterJobTests.DialogStep)
        steps.AddRange(RegisterJobTests.NewPerson("John", "Smith", AddressOf RegisterJobTests.Director))
        steps.AddRange(RegisterJobTests.NewPerson("Jane", "Doe", AddressOf RegisterJobTests.Director))
        steps.AddRange(BoardMinutes(Sub(f)
                                        f.cboOfficers.Controls.OfType(Of Button)().Single().PerformClick()
                                        ' The same private list as in the previous test; here it
                                        ' is read while open to check placement before any row is
                                        ' ticked.
                                        Dim checks As CheckedListBox = DirectCast(GetType(Janus.Windows.GridEX.EditControls.CheckedComboBox).GetField("mChecks", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.cboOfficers), CheckedListBox)
                                        ' The item rectangle is in the list's coordinates;
                                        ' offsetting by the list's location moves it into the
                                        ' drop-down's client area. For example, a list at y=2 with
                                        ' 15-pixel rows puts the second row at 17 to 32, which
                                        ' must fit within the client height.
                                        Dim second As Drawing.Rectangle = checks.GetItemRectangle(1)
                                        second.Offset(checks.Location)
                                        inView = second.Top >= 0 AndAlso second.Bottom <= checks.Parent.ClientSize.Height
                                        checks.SetItemChecked(0, True)
                                        checks.SetItemChecked(1, True)
                                        DirectCast(checks.Parent, ToolStripDropDown).Close()
                                    End Sub))
        m_Minutes.AddOnDocumentsTab(Sub(f)
                                        RegisterJobTests.ShowTab(f, f.tp_Officers)
                                        f.rbtn_Add.InvokeOnClick()
                                        ' Two Add clicks, one for each NewPerson group above, in
                                        ' the same order.
                                        f.rbtn_Add.InvokeOnClick()
                                    End Sub, Function(f) f.tp_Minutes, Function(f) f.grd_Minutes, steps)
        Assert.True(inView)
        ' Rows(0) throws if no minutes were logged, so a missing document fails here before the
        ' text check.
        Dim text As String = RegisterMinutesTests.ZippedDocument(CStr(Dac.ExecuteDataTable("SELECT location_of_document FROM Minutes_log", Nothing).Rows(0)(0)), "Secret123")
        Assert.Contains("Present:Mr John Smith (Director)Mr Jane Doe (Director)", text)
    End Sub

    ' Board minutes: the events ticked for the meeting, two directors appointed today (one also
    ' resigned today), a dividend paid today and shares allotted today, are each listed in the minutes written.
    <Fact>
    Public Sub MinutesListTheTickedEvents()
        ' The short date pattern of the current culture; the assertions need the document to write
        ' dates the same way.
        Dim today As String = Date.Today.ToString("d")
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Nothing)
        steps.AddRange(RegisterJobTests.NewPerson("Jane", "Doe", AddressOf RegisterJobTests.Director))
        steps.AddRange(RegisterJobTests.NewPerson("Ann", "Lee", Sub(f)
                                                                    RegisterJobTests.Director(f)
                                                                    ' A leaving date of today on the second director
                                                                    ' gives the meeting both an appointment and a
                                                                    ' resignation for her.
                                                                    f.cdateLeft.Value = Date.Today
                                                                End Sub))
        steps.Add(RegisterJobTests.InForm(Of FrmDividends)(Sub(f)
                                                                f.txtDivDesc.Text = "Interim dividend"
                                                                ' With the 60 shares the Shareholder steps allot,
                                                                ' 120 gives 120 / 60 = 2.00 per Ordinary share, the
                                                                ' figure asserted below.
                                                                f.txtTotalAmount.Value = 120
                                                                f.cbDate.Value = Date.Today
                                                                f.cbexDatePaid.Value = Date.Today
                                                                f.bt_Save.PerformClick()
                                                                f.bt_Close.PerformClick()
                                                            End Sub))
        ' This ticks the first row through the combo's own row API, without opening the drop-down.
        steps.AddRange(BoardMinutes(Sub(f) f.cboOfficers.DropDownList.GetRows()(0).IsChecked = True))
        m_Minutes.AddOnDocumentsTab(Sub(f)
                                        RegisterJobTests.AddShareholder(f)
                                        RegisterJobTests.ShowTab(f, f.tp_Officers)
                                        f.rbtn_Add.InvokeOnClick()
                                        f.rbtn_Add.InvokeOnClick()
                                        ' The dividend Add is pressed with the ribbon on
                                        ' rtab_MainComms and the Dividends page shown, after the
                                        ' shareholder and both directors; that is the same order
                                        ' as the steps.
                                        f.rib_CombReg.SelectedTab = f.rtab_MainComms
                                        RegisterJobTests.ShowTab(f, f.tp_Dividends)
                                        f.rbtn_CAdd.InvokeOnClick()
                                    End Sub, Function(f) f.tp_Minutes, Function(f) f.grd_Minutes, steps)
        Dim text As String = RegisterMinutesTests.ZippedDocument(CStr(Dac.ExecuteDataTable("SELECT location_of_document FROM Minutes_log", Nothing).Rows(0)(0)), "Secret123")
        Assert.Contains("Appointments:Mr Jane Doe was appointed Director on " & today & ".Mr Ann Lee was appointed Director on " & today & ".", text)
        Assert.Contains("Resignations:Mr Ann Lee resigned as Director on " & today & ".", text)
        Assert.Contains("Dividends:Interim dividend: a dividend of 2.00 per Ordinary share", text)
        Assert.Contains("Shares allotted:60 Ordinary shares (Ordinary, nominal value £1.00) allotted to Mr John Smith on " & today, text)
        ' A « left in the text would mean a merge field of the template was not filled.
        Assert.DoesNotContain("«", text)
    End Sub

    ' LLP minutes: two members appointed today, both ticked present, are both listed as present in the
    ' minutes written from the members' template, which lists their appointments too.
    <Fact>
    Public Sub LlpMinutesListBothTickedMembersAsPresent()
        Dim steps As New List(Of RegisterJobTests.DialogStep)
        For Each name As String In {"Smith", "Doe"}
            ' Only the appointment date is set, so both people are appointed today. The Member
            ' role asserted below comes with the llp:=True register.
            steps.AddRange(RegisterJobTests.NewPerson("John", name, Sub(f) f.cDateAppointed.Value = Date.Today))
        Next
        steps.AddRange(BoardMinutes(Sub(f)
                                        f.cboOfficers.DropDownList.GetRows()(0).IsChecked = True
                                        f.cboOfficers.DropDownList.GetRows()(1).IsChecked = True
                                    End Sub, "Minutes of a Meeting of the Members (LLP).docx"))
        m_Minutes.AddOnDocumentsTab(Sub(f)
                                        RegisterJobTests.ShowTab(f, f.tp_Officers)
                                        f.rbtn_Add.InvokeOnClick()
                                        f.rbtn_Add.InvokeOnClick()
                                    End Sub, Function(f) f.tp_Minutes, Function(f) f.grd_Minutes, steps, llp:=True)
        Dim text As String = RegisterMinutesTests.ZippedDocument(CStr(Dac.ExecuteDataTable("SELECT location_of_document FROM Minutes_log", Nothing).Rows(0)(0)), "Secret123")
        Assert.Contains("Present:Mr John Smith (Member)Mr John Doe (Member)Appointments:Mr John Smith was appointed", text)
        Assert.DoesNotContain("«", text)
    End Sub

    ' Board minutes: the minutes made with a password, double-clicked in the Minutes tab's list, are unpacked with their
    ' stored password and opened from the document their zip holds (no program opens it here: "Access denied"), not
    ' from a name in capitals that is not there ("Cannot find the specified file"); the register deletes the unpacked
    ' copy when it closes.
    <Fact>
    Public Sub SecuredMinutesOpenFromTheList()
        Dim failure As Exception = Nothing, completed As Boolean, unpacked As Integer
        ' A fresh folder per run keeps files from other runs out of the count below.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "docs-" & Guid.NewGuid().ToString("N"))
        Dim localAppData As String = Environment.GetEnvironmentVariable("LOCALAPPDATA")
        Dim steps As New List(Of RegisterJobTests.DialogStep)
        steps.AddRange(RegisterJobTests.NewPerson("John", "Smith", AddressOf RegisterJobTests.Director))
        steps.AddRange(BoardMinutes(Sub(f) f.cboOfficers.DropDownList.GetRows()(0).IsChecked = True))
        ' LOCALAPPDATA is pointed at that folder so the unpacked copy lands under folder\KTTmp
        ' where it can be counted; the Finally block restores the old value and deletes the
        ' folder.
        Environment.SetEnvironmentVariable("LOCALAPPDATA", folder)
        Try
            m_Minutes.AddOnDocumentsTab(Sub(f)
                                            RegisterJobTests.ShowTab(f, f.tp_Officers)
                                            f.rbtn_Add.InvokeOnClick()
                                        End Sub, Function(f) f.tp_Minutes, Function(f) f.grd_Minutes, steps,
                                        Sub(f)
                                            ' The handler is attached before the double-click so
                                            ' the worker's completion cannot be missed. Its error
                                            ' is kept even when opening the file fails, as it does
                                            ' here.
                                            AddHandler f.BackgroundWorker1.RunWorkerCompleted, Sub(s, e)
                                                                                                   failure = e.Error
                                                                                                   completed = True
                                                                                               End Sub
                                            ' ClickCell sends the given message sequence to the
                                            ' first row's first cell, the double-click described
                                            ' above.
                                            GridClicks.ClickCell(f.grd_Minutes, 0, 0, {&H201, &H202, &H203, &H202})
                                            ' RunWorkerCompleted is raised through the UI message
                                            ' loop, so the loop pumps messages until it fires or
                                            ' 20 seconds pass.
                                            Dim until As Date = Now.AddSeconds(20)
                                            Do Until completed OrElse Now > until
                                                Application.DoEvents()
                                            Loop
                                            ' Counted while the register is still open, before its
                                            ' close removes the unpacked copy.
                                            unpacked = Directory.GetFiles(Path.Combine(folder, "KTTmp"), "*.docx").Length
                                        End Sub)
            Assert.True(completed)
            Assert.Equal(1, unpacked)
            ' TryCast yields Nothing for no error or a non-Win32 error, and Nothing is not equal
            ' to 2. Only Win32 code 2, the file-not-found error, fails the test; other errors such
            ' as access denied pass.
            Assert.NotEqual(Of Integer?)(2, TryCast(failure, System.ComponentModel.Win32Exception)?.NativeErrorCode)
            ' Checked after AddOnDocumentsTab returns, once the register has closed, so the folder
            ' must be empty by then.
            Assert.Empty(Directory.GetFiles(Path.Combine(folder, "KTTmp")))
        Finally
            Environment.SetEnvironmentVariable("LOCALAPPDATA", localAppData)
            ' Directory.Delete with True removes the KTTmp folder and any file left in it.
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        End Try
    End Sub

    ' Share certificates: the certificate is listed by number, holder, shares and class, and a
    ' double-click on it cancels it with a note, which the list then shows.
    <Fact>
    Public Sub CertificateIsCancelledFromTheList()
        Dim shown As String() = Nothing
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Nothing)
        steps.Add(RegisterJobTests.InForm(Of frmShareCertificateInfo)(Sub(f)
                                                                           f.lbl_TemplatePath.Text = Path.Combine(System_InfoBLL.ShareCertificateTemplatePath, "LANVIRIA SHARE CERT.docx")
                                                                           f.OK_Button.PerformClick()
                                                                       End Sub))
        ' The extra arguments are an action run on the register after the certificate is added,
        ' and the steps for the dialog that action opens.
        m_Minutes.AddOnDocumentsTab(AddressOf RegisterJobTests.AddShareholder, Function(f) f.tp_Share_Certs, Function(f) f.grdShareCertificates, steps,
                                    Sub(f)
                                        ' The double-click on the first certificate opens the
                                        ' amend dialog, handled by the step listed last in this
                                        ' call.
                                        GridClicks.ClickCell(f.grdShareCertificates, 0, 0, {&H201, &H202, &H203, &H202})
                                        Dim row As Janus.Windows.GridEX.GridEXRow = f.grdShareCertificates.GetRow(0)
                                        ' The headers are read from the DataGridView the grid
                                        ' hosts, keeping only visible columns, so hidden columns
                                        ' do not appear in the expected string.
                                        Dim view As DataGridView = f.grdShareCertificates.Controls.OfType(Of DataGridView).First()
                                        ' The cell keys skip the date and document columns, so the
                                        ' second string has five values while the header string
                                        ' has eight names.
                                        shown = {String.Join("|", view.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText)),
                                                 String.Join("|", {"certificateno", "membername", "noofshares", "sharedetail", "notes"}.Select(Function(k) row.Cells(k).Text)), CStr(row.Cells("cancelled").Value)}
                                    End Sub,
                                    {RegisterJobTests.InForm(Of frmShareCertificateAmend)(Sub(f)
                                                                                              f.ckb_Cancelled.Checked = True
                                                                                              f.rtb_Notes.Text = "Lost in the post"
                                                                                              f.OK_Button.PerformClick()
                                                                                          End Sub)})
        ' The Cancelled value is checked apart from the other cells, as the text of the cell's
        ' Value.
        Assert.Equal({"No.|Date|Member|Shares|Share class|Cancelled|Notes|Document", "1|Mr John Smith|60|Ordinary|Lost in the post", "True"}, shown)
    End Sub

    ' Share certificates: shares allotted on a day picked today are on the holder's certificate.
    <Fact>
    Public Sub CertificateHoldsTheSharesAllottedToday()
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Nothing)
        ' The last step Shareholder returns is replaced with this allocation dialog, so the shares
        ' carry today's date with its time of day.
        steps(steps.Count - 1) = RegisterJobTests.InForm(Of FrmShareAllocation)(Sub(f)
                                                                                    f.cbDate.Value = Now
                                                                                    ' At 1 each, 60 shares make 60 × 1 = 60 payable,
                                                                                    ' which TxtTotalPaid records as fully paid.
                                                                                    f.txtNoofShares.Value = 60
                                                                                    f.txtAmountPayable.Value = 1
                                                                                    f.cbDatePaid.Value = Now
                                                                                    f.TxtTotalPaid.Value = 60
                                                                                    f.bt_Save.PerformClick()
                                                                                End Sub)
        steps.Add(RegisterJobTests.InForm(Of frmShareCertificateInfo)(Sub(f)
                                                                           f.lbl_TemplatePath.Text = Path.Combine(System_InfoBLL.ShareCertificateTemplatePath, "LANVIRIA SHARE CERT.docx")
                                                                           f.OK_Button.PerformClick()
                                                                       End Sub))
        m_Minutes.AddOnDocumentsTab(AddressOf RegisterJobTests.AddShareholder, Function(f) f.tp_Share_Certs, Function(f) f.grdShareCertificates, steps)
        ' Rows(0) is the first certificate logged, the one for these 60 shares; it is unpacked
        ' with the same password as the minutes.
        Dim text As String = RegisterMinutesTests.ZippedDocument(CStr(Dac.ExecuteDataTable("SELECT filepath FROM ShareCertificate", Nothing).Rows(0)(0)), "Secret123")
        Assert.Contains("is the registered holder of 60 Ordinary shares", text)
    End Sub

End Class
