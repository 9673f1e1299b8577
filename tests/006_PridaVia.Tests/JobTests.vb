' Each test drives the PridaVia program through its own forms, as a user would. A PayrollCompany
' fixture, disposed by its Using block, supplies the company database and folders, and
' StartProgram returns the MDI main form. Controls are found by name and operated by button
' clicks, button-bar item clicks or raw mouse messages. Any message box is answered by
' AnswerMessageBoxes, which returns the captions it met. Results are read back from the database
' through Scalar, from files under the data folders, or from settings. Process-wide state a test
' changes, such as the current directory or saved settings, is put back in a Finally block.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports Janus.Windows.ButtonBar
Imports Janus.Windows.GridEX
Imports PridaVia

''' <summary>
''' The jobs of Lanviria Communications' button bar, each on a payroll company database of its own.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' The key is looked up in the bar's first group only. DoEvents then runs the window messages
    ''' the click queued, so the handler's work has finished before the caller asserts.
    ''' </summary>
    Private Shared Sub Click(bar As ButtonBar, key As String)
        bar.PerformItemClick(bar.Groups(0).Items(key))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The employee grid is searched for under the first MDI child, which is the employee list the
    ''' program opens when it starts.
    ''' </summary>
    Private Shared Function Employees(main As MDIComms) As GridEX
        Return PayrollCompany.Find(Of GridEX)(main.MdiChildren(0), "grdEmployees")
    End Function

    ''' <summary>A letter template with merge fields as Word writes them: simple fields and one complex field.</summary>
    Private Shared Sub MakeTemplate(path As String)
        ' Each simple field sits in a paragraph of its own, so the document holds nine paragraphs
        ' in a fixed order. The surname uses the complex form instead: Begin, field code,
        ' Separate, display text, End. The letter test depends on both the paragraph order and the
        ' two field forms.
        Using doc = WordprocessingDocument.Create(path, WordprocessingDocumentType.Document)
            Dim simple = Function(name As String) New Paragraph(New SimpleField(New Run(New RunProperties(New Bold()), New Text("«" & name & "»"))) With {.Instruction = " MERGEFIELD " & name & " "})
            doc.AddMainDocumentPart().Document = New Document(New Body(
                simple("EmployeeTitle"), simple("EmployeeForename"), simple("EmployeeAddress1"), simple("EmployeeAddress2"),
                New Paragraph(New Run(New FieldChar With {.FieldCharType = FieldCharValues.Begin}),
                              New Run(New FieldCode(" MERGEFIELD EmployeeSurname \* MERGEFORMAT ")),
                              New Run(New FieldChar With {.FieldCharType = FieldCharValues.Separate}),
                              New Run(New Text("«EmployeeSurname»")),
                              New Run(New FieldChar With {.FieldCharType = FieldCharValues.End})),
                simple("EmployerCompanyName"), simple("EmployerContactForename"), simple("PensionProviderName"), simple("AEStagingDate")))
        End Using
    End Sub

    <Fact>
    Public Sub ListsTheEmployeesOfTheLinkedStageWithTheirDepartmentNames()
        Using payroll As New PayrollCompany(stage:=0)
            Dim main = payroll.StartProgram()
            Dim list = main.MdiChildren(0)
            Assert.Equal("Payroll - Acme Ltd", list.Text)
            Dim grid = Employees(main)
            Assert.Equal(2, grid.RowCount)
            ' Only the DEPT cell's displayed text is checked, so the first row must show a
            ' department name rather than the stored value behind it.
            Assert.Equal("Administration", grid.GetRow(0).Cells("DEPT").Text)
            ' Stage Only shows everyone; pressed again, the stage's employees only.
            PayrollCompany.Find(Of Button)(list, "btn_StageOnly").PerformClick()
            Assert.Equal(3, grid.RowCount)
            PayrollCompany.Find(Of Button)(list, "btn_StageOnly").PerformClick()
            Assert.Equal(2, grid.RowCount)
        End Using
    End Sub

    ' Starting the program leaves the payroll company's serial number as it is.
    <Fact>
    Public Sub StartingKeepsTheCompanysSerialNumber()
        Using payroll As New PayrollCompany()
            ' The serial number is written before StartProgram, so any rewrite during start-up
            ' would show in the value read back.
            payroll.Exec("UPDATE SYS_COMPANY SET serial_no = 'PAY-1234'")
            payroll.StartProgram()
            Assert.Equal("PAY-1234", payroll.Scalar("SELECT serial_no FROM SYS_COMPANY"))
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllTicksEveryEmployeeAndDeselectAllNone()
        Using payroll As New PayrollCompany(refno:=2)
            Dim main = payroll.StartProgram()
            Dim grid = Employees(main)
            ' The count is taken afresh on each call, over every grid row whose SendSelect cell is
            ' True.
            Dim ticked = Function() Enumerable.Range(0, grid.RowCount).Count(Function(i) CBool(grid.GetRow(i).Cells("SendSelect").Value))
            Assert.Equal(1, ticked())
            ' With refno 2, the test expects the only ticked row to be the second one.
            Assert.True(CBool(grid.GetRow(1).Cells("SendSelect").Value))
            Click(PayrollCompany.Find(Of ButtonBar)(main, "mdiButtonBar"), "btnSelectAll")
            Assert.Equal(3, ticked())
            Click(PayrollCompany.Find(Of ButtonBar)(main, "mdiButtonBar"), "btnDeselectAll")
            Assert.Equal(0, ticked())
            ' The program's context agrees with the grid once nothing is ticked.
            Assert.False(main.Context.Selected())
        End Using
    End Sub

    <Fact>
    Public Sub GenerateWithNoEmployeeTickedIsRefused()
        Using payroll As New PayrollCompany()
            Dim main = payroll.StartProgram()
            ' With nothing ticked, the Print click is expected to raise exactly one box, captioned
            ' Print, and to write nothing to the output folder.
            Dim captions = PayrollCompany.AnswerMessageBoxes(Sub() Click(PayrollCompany.Find(Of ButtonBar)(main, "mdiButtonBar"), "btnPrint"))
            Assert.Equal({"Print"}, captions)
            Assert.Empty(Directory.GetFiles(main.Context.TemplateHandler.OutputPath))
        End Using
    End Sub

    ' The employee is ticked as a user does it, by a click on his Send box in the grid bound to the employees.
    <Fact>
    Public Sub GeneratesAFilledLetterForEachTickedEmployeeAndTracesIt()
        Using payroll As New PayrollCompany()
            Dim main = payroll.StartProgram()
            Dim grid = Employees(main)
            ' The column index is taken from the DataGridView inside the GridEX, because ClickCell
            ' addresses that view. &H201 and &H202 are the Win32 left-button down and up messages.
            ' FindIndex gives -1 if no row has the surname Jones.
            Dim send = grid.Controls.OfType(Of DataGridView).First().Columns("SendSelect").Index
            GridClicks.ClickCell(grid, Array.FindIndex(grid.GetRows(), Function(r) CStr(r.Cells("SURNAME").Value) = "Jones"), send, {&H201, &H202})
            Dim template = Path.Combine(payroll.DataPath, "Templates", "Welcome.docx")
            MakeTemplate(template)
            Dim progress As New frmProgress With {.TemplatePath = PayrollCompany.Win(template), .ProgramContext = main.Context}
            Dim captions = PayrollCompany.AnswerMessageBoxes(Sub() progress.ShowDialog())
            ' A finished run shows one Information box and nothing else.
            Assert.Equal({"Information"}, captions)

            Dim letters = Directory.GetFiles(main.Context.TemplateHandler.OutputPath)
            Dim letter = Assert.Single(letters)
            ' Only the prefix is checked: the template's name without extension, then the surname
            ' and the forename. The rest of the file name is not asserted.
            Assert.StartsWith("WelcomeJones_Ann_", Path.GetFileName(letter))
            Using doc = WordprocessingDocument.Open(letter, False)
                ' Each paragraph is flattened to the joined text of its Text elements. Filled
                ' fields therefore show their values in template order, and the complex surname
                ' field is included.
                Dim lines = doc.MainDocumentPart.Document.Body.Elements(Of Paragraph).Select(Function(p) String.Concat(p.Descendants(Of Text).Select(Function(t) t.Text))).ToArray()
                Assert.Equal({"Ms", "Ann", "2 Low Rd", "York", "Jones", "Acme Ltd", "Jane", "Nest", "01/04/2017"}, lines)
            End Using
            ' Only the ticked employee, Refno 2, is marked as notified. The trace row ties the
            ' letter's file name to that employee and to the template.
            Assert.Equal(1L, CLng(payroll.Scalar("SELECT AENotificationSent FROM PAY_EMPLOYEE WHERE Refno = 2")))
            Assert.Equal(0L, CLng(payroll.Scalar("SELECT AENotificationSent FROM PAY_EMPLOYEE WHERE Refno = 1")))
            Assert.Equal(Path.GetFileName(letter), payroll.Scalar("SELECT FileName FROM sys_DocumentTrace WHERE Emp_RefNo = 2 AND Template LIKE '%Welcome.docx'"))
        End Using
    End Sub

    <Fact>
    Public Sub TemplateManagerAddsACategoryToTheCompanyTemplates()
        Using payroll As New PayrollCompany()
            Dim main = payroll.StartProgram()
            ' Management mode is set so the category buttons act on the template folders.
            Dim manager As New frmTemplateManager With {.TemplateHandler = main.Context.TemplateHandler, .Management = True}
            manager.Show()
            Click(PayrollCompany.Find(Of ButtonBar)(manager, "bbrTemplate"), "btnCategoriesNew")
            ' A new category gets the default name New Category1, under the company's Templates
            ' folder.
            Assert.True(Directory.Exists(Path.Combine(payroll.DataPath, "Company1", "Templates", "New Category1")))
            manager.Close()
        End Using
    End Sub

    ' New Template with a category clicked in the tree makes a template in that category from the program's blank
    ' (Blank.docx in the folder it starts in), and the blank stays as it was. The item is hidden on the bar as designed;
    ' its click is raised as the bar raises it.
    <Fact>
    Public Sub TemplateManagerNewTemplateMakesATemplateInTheCategoryFromTheBlank()
        NewTemplateInLetters("Company1")
    End Sub

    ' The same where the company's folder name holds a dot: its category is still a category, not a template.
    <Fact>
    Public Sub TemplateManagerNewTemplateMakesATemplateInACategoryUnderAFolderNamedWithADot()
        NewTemplateInLetters("A.B. Smith Ltd")
    End Sub

    ''' <summary>
    ''' The blank is made in the fixture's root, and the current directory is pointed there before
    ''' the program starts. The old directory is restored in Finally, so later tests do not run from
    ''' the fixture's folder.
    ''' </summary>
    Private Shared Sub NewTemplateInLetters(company As String)
        Dim startedIn = Environment.CurrentDirectory
        Using payroll As New PayrollCompany(company:=company)
            Dim category = Path.Combine(payroll.DataPath, company, "Templates", "Letters")
            Directory.CreateDirectory(category)
            Environment.CurrentDirectory = payroll.Root
            Try
                Dim blank = Path.Combine(payroll.Root, "Blank.docx")
                MakeTemplate(blank)
                Dim blankBytes = File.ReadAllBytes(blank)
                Dim main = payroll.StartProgram()
                Dim manager As New frmTemplateManager With {.TemplateHandler = main.Context.TemplateHandler, .Management = True}
                manager.Show()
                Dim tree = PayrollCompany.Find(Of TreeView)(manager, "TreeView1")
                ' The point lies 2 pixels inside the Letters node's top-left corner, so the down
                ' and up messages land on that node and select it.
                Dim at = tree.Nodes(0).Nodes("Letters").Bounds.Location + New System.Drawing.Size(2, 2)
                GridClicks.SendMouse(tree, (&H201, at), (&H202, at))
                ' No word processor here: opening the new template shows the shell's message, which is closed.
                PayrollCompany.AnswerMessageBoxes(Sub() Click(PayrollCompany.Find(Of ButtonBar)(manager, "bbrTemplate"), "btnTemplateNew"))
                ' Exactly one file must appear in the category, byte for byte equal to the blank.
                ' The blank itself must stay unchanged, so the template is a copy.
                Dim made = Assert.Single(Directory.GetFiles(category))
                Assert.Equal(blankBytes, File.ReadAllBytes(made))
                Assert.Equal(blankBytes, File.ReadAllBytes(blank))
                manager.Close()
            Finally
                Environment.CurrentDirectory = startedIn
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SettingsSaveTheOutputPathInTheCompany()
        Using payroll As New PayrollCompany()
            Dim main = payroll.StartProgram()
            Dim letters = Path.Combine(payroll.Root, "Letters")
            Directory.CreateDirectory(letters)
            Dim settings As New frmSettings()
            settings.Show()
            ' The path is typed and then applied. It must reach both SYS_COMPANY and the live
            ' template handler within the same run.
            PayrollCompany.Find(Of TextBox)(settings, "tb_PayrollOutputPath").Text = letters
            PayrollCompany.Find(Of Button)(settings, "btn_Apply").PerformClick()
            Assert.Equal(letters, payroll.Scalar("SELECT DOCXSAVELOCATION FROM SYS_COMPANY"))
            Assert.Equal(letters, main.Context.TemplateHandler.OutputPath)
            settings.Close()
        End Using
    End Sub

    <Fact>
    Public Sub InstallAddinStartsTheWordSetupAndHidesItsButton()
        ' Both settings are saved here and restored afterwards. An empty saved value is treated as
        ' unset, so the setting is deleted then.
        Dim installed = GetSetting("CMWORD", "controls", "Installed", "")
        Dim exePath = GetSetting("CM+", "Controls", "exePath", "")
        ' Installed set to "0" is what the test expects to leave the Word button visible.
        SaveSetting("CMWORD", "controls", "Installed", "0")
        ' The test host is not in the program's folder: the suite's folder setting points at it.
        SaveSetting("CM+", "Controls", "exePath", AppDomain.CurrentDomain.BaseDirectory)
        Try
            Using payroll As New PayrollCompany()
                Dim main = payroll.StartProgram()
                Dim bar = PayrollCompany.Find(Of ButtonBar)(main, "mdiButtonBar")
                Assert.True(bar.Groups("grpControl").Items("btnword").Visible)
                Dim captions = PayrollCompany.AnswerMessageBoxes(Sub() Click(bar, "btnWord"))
                Assert.Empty(captions)
                Assert.False(bar.Groups("grpControl").Items("btnword").Visible)
                ' The setup (a stand-in here) marks the add-in installed when it has run.
                Dim waited = Stopwatch.StartNew()
                ' The setup runs apart from the program, so the setting is polled every 200 ms for
                ' up to 30 seconds. The assert that follows fails if the time runs out.
                While GetSetting("CMWORD", "controls", "Installed", "") <> "2" AndAlso waited.Elapsed.TotalSeconds < 30
                    Threading.Thread.Sleep(200)
                End While
                Assert.Equal("2", GetSetting("CMWORD", "controls", "Installed", ""))
            End Using
        Finally
            If installed = "" Then DeleteSetting("CMWORD", "controls", "Installed") Else SaveSetting("CMWORD", "controls", "Installed", installed)
            If exePath = "" Then DeleteSetting("CM+", "Controls", "exePath") Else SaveSetting("CM+", "Controls", "exePath", exePath)
        End Try
    End Sub

End Class
