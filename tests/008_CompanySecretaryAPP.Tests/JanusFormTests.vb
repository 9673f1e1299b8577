Imports System.Reflection
Imports System.Windows.Forms
Imports ClientManager_DAL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The Janus controls as the program's forms drive them, on the database of StartAndDiaryTests (ADMINISTRATOR
''' logged in): the client list's grid, and the ribbon of a child form shown in MDIMain.
''' </summary>
Public Class JanusFormTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Data.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the work while a timer closes each dialog of the given type (whose type name holds kind, if given) that
    ''' opens, or hands it to the answer, and tells how many did.
    ''' </summary>
    Friend Shared Function CloseDialogs(Of T As Form)(work As Action, Optional kind As String = "", Optional answer As Action(Of T) = Nothing) As Integer
        Dim closed As Integer
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each open As T In Application.OpenForms.OfType(Of T).Where(Function(d) d.Visible AndAlso d.GetType().Name.Contains(kind)).ToList()
                                            closed += 1
                                            If answer Is Nothing Then open.Close() Else answer(open)
                                        Next
                                    End Sub
            closer.Start()
            work()
        End Using
        Return closed
    End Function

    ''' <summary>A double-click with the left button on a cell of the grid, as the mouse sends it.</summary>
    Private Shared Sub DoubleClickCell(grid As Janus.Windows.GridEX.GridEX, row As Integer)
        GridClicks.ClickCell(grid, row, 0, {&H201, &H202, &H203, &H202})
    End Sub

    ' The client list shows the clients it reads, and a double-click on a row opens that row's client
    ' (a client with no type first asks for one).
    <Fact>
    Public Sub ClientListShowsItsClientsAndADoubleClickOpensTheRowsClient()
        Dim history As String = GetSetting("Cosec", "History", "ADMINISTRATOR_ClientHistory", Nothing)
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES ('C001', 'Alpha Ltd', 'Other', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES ('C002', 'Beta Ltd', 'ADMINISTRATOR', 'Active', 0, 0)")
        Try
            Using f As New frm_Client
                f.Show()
                f.SetFormForLoggedInUser()
                Dim names = f.dg_Clients.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                Assert.Equal({"Alpha Ltd", "Beta Ltd"}, names.OrderBy(Function(n) n))

                Dim beta As Integer = names.IndexOf("Beta Ltd")
                Assert.Equal(1, CloseDialogs(Of frmClientTypeDialog)(Sub() DoubleClickCell(f.dg_Clients, beta)))
                Assert.Equal(CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = 'C002'")), General_SelectedClient.RefNo)
                Assert.Equal("Beta Ltd", General_SelectedClient.ClientName)
            End Using
        Finally
            If history Is Nothing Then DeleteSetting("Cosec", "History") Else SaveSetting("Cosec", "History", "ADMINISTRATOR_ClientHistory", history)
        End Try
    End Sub

    ''' <summary>
    ''' MDIMain as the application framework makes it (the My.Forms default instance, which the program's
    ''' files call), shown without its start steps (splash, licence, log-in): the test has logged in.
    ''' </summary>
    Friend Shared Function ShowMain() As MDIMain
        Dim main As MDIMain = CompanySecretary_APP.My.MyProject.Forms.MDIMain
        Dim start As MethodInfo = GetType(MDIMain).GetMethod("Form2_Load", BindingFlags.NonPublic Or BindingFlags.Instance)
        RemoveHandler main.Load, CType([Delegate].CreateDelegate(GetType(EventHandler), main, start), EventHandler)
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Friend Shared Function RibbonItems(main As MDIMain, strip As String) As List(Of ToolStripItem)
        Application.DoEvents()
        Return main.Ribbon1.Controls.OfType(Of ToolStrip).Single(Function(s) s.Name = strip).Items.Cast(Of ToolStripItem).ToList()
    End Function

    ' The Reports tab of MDIMain shows frmReports as its MDI child; the child's ribbon commands join the tab,
    ' a click on one runs the child's handler, and they leave when another tab hides the child.
    <Fact>
    Public Sub ReportsRibbonMergesIntoMDIMainWhileTheChildIsOpen()
        Dim main As MDIMain = ShowMain()
        Try
            RibbonItems(main, "RibbonTabStrip").Single(Function(i) i.Name = "ribTab_Reports").PerformClick()
            Dim reports As frmReports = main.MdiChildren.OfType(Of frmReports).Single()
            Dim showCategories As ToolStripItem = RibbonItems(main, "RibbonGroupStrip").Single(Function(i) i.Tag Is reports.btn_Reports)
            Assert.True(reports.reportsViewLayoutPanel.Visible)
            showCategories.PerformClick()
            Assert.False(reports.reportsViewLayoutPanel.Visible)
            Assert.Equal("Show Categories", showCategories.Text)

            RibbonItems(main, "RibbonTabStrip").Single(Function(i) i.Name = "rbtClients").PerformClick()
            Assert.False(reports.Visible)
            Assert.DoesNotContain(RibbonItems(main, "RibbonGroupStrip"), Function(i) i.Tag Is reports.btn_Reports)
        Finally
            main.Dispose()
            StartAndDiaryTests.DropMain()
        End Try
    End Sub

    ''' <summary>
    ''' Company 9's dividend 3 on its ordinary shares, held at 31/03/2021 by Ann Smith (member 4) and not yet by Bob
    ''' Jones (member 5, allotted later); company 9 is the selected client.
    ''' </summary>
    Private Shared Sub AddDividend()
        Dac.ExecNonQuery("INSERT INTO CoShareCapital (ref_no, [Class], client_no, Share_Type) VALUES (1, 'Ordinary', 9, '0')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, PersonName) VALUES (9, 4, 'Ann Smith')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, PersonName) VALUES (9, 5, 'Bob Jones')")
        Dac.ExecNonQuery("INSERT INTO CoShareAllotment (client_no, Member_no, TypeofShare, NumberofShares, DateAllocated) VALUES (9, 4, '1', 100, #2020-01-01#)")
        Dac.ExecNonQuery("INSERT INTO CoShareAllotment (client_no, Member_no, TypeofShare, NumberofShares, DateAllocated) VALUES (9, 5, '1', 100, #2022-01-01#)")
        Dac.ExecNonQuery("INSERT INTO Dividends (refno, client_no, DescriptionofDiv, dividendtype, Holdersat, paymentdate, TaxRate, TotalRate) VALUES (3, 9, 'Interim', '1', '2021-03-31 00:00:00', #2021-04-30#, 0, 250)")
        General_SelectedClient.RefNo = 9
    End Sub

    ' A saved dividend opens on its Dividend tab; moving to Members (which lists those holding shares at the
    ' dividend's date) runs the form's handler, which shows Print, and moving back hides it.
    <Fact>
    Public Sub DividendTabChangeRunsTheFormsHandler()
        AddDividend()
        Using f As New FrmDividends With {.lRefno = 3}
            Assert.Equal(0, CloseDialogs(Of Form)(AddressOf f.Show, "MessageBox"))
            Assert.Equal({"Ann Smith"}, f.GrdMembers.GetRows().Select(Function(r) CStr(r.Cells("sName").Value)))
            f.UiTabDividends.SelectedTab = f.UiTabMembers
            Assert.True(f.BtnPrint.Visible)
            f.UiTabDividends.SelectedIndex = 0
            Assert.False(f.BtnPrint.Visible)
        End Using
    End Sub

    ' A final bill for a client (its ID typed, then Enter) starts with all the client's unbilled time ticked
    ' as WIP; a click that unticks one row's selector box leaves the grid's checked rows in the WIP total.
    <Fact>
    Public Sub UntickedWIPRowLeavesTheFinalBillsTotal()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [Status]) VALUES (9, 'C009', 'Acme Ltd', 'Active')")
        For Each amount As Integer In {100, 250}
            Dac.ExecNonQuery("INSERT INTO TimesheetBuildup (ClientNo, charge, confirm, billeref, datesheet, totalamount) VALUES (9, -1, -1, '0', #2024-05-01#, " & amount & ")")
        Next
        Using f As New frmBillingView
            f.Show()
            f.tb_Client.Text = "C009"
            Dim enter As MethodInfo = GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim finalBill = Sub(d As frmInvoiceSelect)
                                d.rb_FinalBill.Checked = True
                                d.btn_OK.PerformClick()
                            End Sub
            Assert.Equal(1, CloseDialogs(Sub() enter.Invoke(f.tb_Client, {New PreviewKeyDownEventArgs(Keys.Enter)}), "", finalBill))
            Assert.Equal("Total WIP = £350.00", f.lblTotal.Text)

            Dim view As DataGridView = f.grdWIP.Controls.OfType(Of DataGridView).First()
            Dim selector As Integer = view.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.HeaderText = "Selector").Index
            Dim row250 As Integer = Array.FindIndex(f.grdWIP.GetRows(), Function(r) CDbl(r.Cells("totalamount").Value) = 250)
            GridClicks.ClickCell(f.grdWIP, row250, selector, {&H201, &H202})
            Assert.Equal("Total WIP = £100.00", f.lblTotal.Text)
        End Using
    End Sub

    ' In a saved dividend's Members grid (bound to the members' allocations), a click on Ann Smith's waiver box
    ' reaches her bound allocation, and Save stores her allocation with the waiver.
    <Fact>
    Public Sub WaiverTickedInTheMembersGridIsSavedWithTheAllocation()
        AddDividend()
        Using f As New FrmDividends With {.lRefno = 3}
            f.Show()
            f.UiTabDividends.SelectedTab = f.UiTabMembers
            Dim view As DataGridView = f.GrdMembers.Controls.OfType(Of DataGridView).First()
            GridClicks.ClickCell(f.GrdMembers, 0, view.Columns("bwaiverset").Index, {&H201, &H202})
            Assert.True(DirectCast(f.GrdMembers.GetRow(0).DataRow, ClientManager_BLL.ClsMemberAllocation).bwaiverset)
            Assert.Equal(0, CloseDialogs(Of Form)(AddressOf f.bt_Save.PerformClick, "MessageBox"))
        End Using
        Assert.True(CBool(Dac.ExecScalar("SELECT Waiver FROM MemberAllocation WHERE DividendID = 3 AND OfficerID = 4")))
    End Sub

    ' On a new database the start writes the program's trial codes, under which an individual's Jobs grid
    ' (a DataSet's Main jobs with their Subs rows) shows a job's Complete box; a click on it, the job's open stage
    ' completed when asked, reaches the job's bound Subs row, and the form saves the job as complete.
    <Fact>
    Public Sub JobTickedCompleteInTheJobsGridIsSaved()
        Using f As FrmPersonMaintain = IndividualsJobsGrid(0)
            ' Its Complete box is ticked, the stages completed (Yes) and no period end taken.
            Dim view As DataGridView = f.grd_JobsAndServices.Controls.OfType(Of DataGridView).First()
            Assert.Equal({"ICON", "ServiceName", "Year", "periodend", "Launch", "sStartDate", "sComplete", "sDateComplete"},
                         view.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Select(Function(c) c.Name))
            Dim complete As Integer = view.Columns("sComplete").Index
            Dim tick = Sub() Assert.Equal(1, CloseDialogs(Of Form)(Sub() GridClicks.ClickCell(f.grd_JobsAndServices, 1, complete, {&H201, &H202}), "MessageBox"))
            Assert.Equal(1, CloseDialogs(Of frmCoSecFilingDialog)(tick, "", Sub(d) d.btnYes.PerformClick()))
            Dim job As DataRow = DirectCast(f.grd_JobsAndServices.DataSource, DataSet).Tables("Subs").Rows.Find(3)
            Assert.True(CBool(job("sComplete")))
            Assert.Equal(Date.Today, CDate(job("sDateComplete")))
        End Using
        Dim saved As DataRow = Dac.ExecuteFirstDataRow("SELECT sComplete, sDateComplete FROM Services WHERE RefNo = 3", Nothing)
        Assert.True(CBool(saved("sComplete")))
        Assert.Equal(Date.Today, CDate(saved("sDateComplete")))
    End Sub

    ' A job whose stages are all complete, ticked complete in an individual's Jobs grid, asks nothing about
    ' its stages and is saved as complete.
    <Fact>
    Public Sub JobWithItsStagesCompleteTickedInTheJobsGridIsSaved()
        Using f As FrmPersonMaintain = IndividualsJobsGrid(-1)
            Dim complete As Integer = f.grd_JobsAndServices.Controls.OfType(Of DataGridView).First().Columns("sComplete").Index
            ' Only the period end is asked, and not taken.
            Assert.Equal(1, CloseDialogs(Of Form)(Sub() GridClicks.ClickCell(f.grd_JobsAndServices, 1, complete, {&H201, &H202}), "MessageBox"))
        End Using
        Dim saved As DataRow = Dac.ExecuteFirstDataRow("SELECT sComplete, sDateComplete FROM Services WHERE RefNo = 3", Nothing)
        Assert.True(CBool(saved("sComplete")))
        Assert.Equal(Date.Today, CDate(saved("sDateComplete")))
    End Sub

    ''' <summary>
    ''' The data folder as the start makes it (errors the form logs go to LOGS.mdb), an individual with one job whose one
    ''' stage is complete as given, and the individual's form shown at its Jobs grid, the job's Subs rows opened by a click
    ''' on its row header.
    ''' </summary>
    Private Shared Function IndividualsJobsGrid(stageComplete As Integer) As FrmPersonMaintain
        SchemaDatabase.Make(IO.Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb"), "LOGS")
        Using main As New MDIMain
            main.LoadDetails()
        End Using
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], Surname, [TYPE], AssignedTo, [Status]) VALUES (7, 'C007', 'John Smith', 'Smith', 'Individual', 'ADMINISTRATOR', 'Active')")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) VALUES (7)")
        Dac.ExecNonQuery("INSERT INTO ServiceItems (Refno, ServiceName, Lanviria) VALUES (20, 'Bookkeeping', 0)")
        Dac.ExecNonQuery("INSERT INTO Services (RefNo, ClientNo, ServiceName, ServiceRefno, [Year], sStartDate, sComplete) VALUES (3, 7, 'Bookkeeping', 20, '2024', #2024-04-06#, 0)")
        Dac.ExecNonQuery("INSERT INTO JobStages (ClientNo, ServiceRefno, Deadline, DeadlineDate, Complete) VALUES (7, 3, 'Prepare the books', #2024-05-01#, " & stageComplete & ")")
        General_SelectedClient.Update_Client(7, "John Smith", "", "Individual")
        Dim f As New FrmPersonMaintain With {.RefNoIn = 7, .EntityType = "Individual", .IsHuman = True, .MyMode = FrmPersonMaintain.Modes.ALLROLES}
        f.Show()
        f.UiLinks.SelectedTab = f.UiServices
        GridClicks.ClickCell(f.grd_JobsAndServices, 0, -1, {&H201, &H202})
        Return f
    End Function

    ' An unincorporated charity's form hides its third address; OK in the all-addresses dialog keeps it.
    <Fact>
    Public Sub AllAddressesOkKeepsTheHiddenThirdAddress()
        SchemaDatabase.Make(IO.Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb"), "LOGS")
        Using main As New MDIMain
            main.LoadDetails()
        End Using
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], AssignedTo, [Status]) VALUES (7, 'C007', 'Helping Hands', 'Charity Unincorporated', 'ADMINISTRATOR', 'Active')")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo, [3Address1]) VALUES (7, '1 High Street')")
        General_SelectedClient.Update_Client(7, "Helping Hands", "", "Charity Unincorporated")
        Using f As New FrmPersonMaintain With {.RefNoIn = 7, .EntityType = "Charity Unincorporated", .IsHuman = False, .MyMode = FrmPersonMaintain.Modes.ALLROLES}
            f.Show()
            Assert.False(f.tp_Address3.TabVisible)
            ClientJobTests.WithDialog(Of frmAllAddresses)(Sub(d) d.OK_Button.PerformClick(), AddressOf f.rbtn_AllAddresses.InvokeOnClick)
            Assert.Equal("1 High Street", f.tb_Premise3.Text)
        End Using
    End Sub

#Region "frmTimesheetGridView"

    ''' <summary>
    ''' Client 9, Acme Ltd, with its Bookkeeping job (a fixed cost of 120), and ADMINISTRATOR's billed timesheet entry
    ''' of today for it (refno 1), and if asked an unpassed entry of today (refno 2, Accounts, no time yet);
    ''' ADMINISTRATOR's timesheet opens on this week.
    ''' </summary>
    Private Shared Function OpenTimesheets(Optional unpassedEntry As Boolean = False) As frmTimesheetGridView
        If unpassedEntry Then
            Dac.ExecNonQuery("INSERT INTO TimesheetBuildup (refno, ClientNo, clientid, chargeabletype, charge, confirm, billed, new_datesheet, totalamount, staff, jobcode, description, totaltime, units) " &
                             "VALUES (2, 9, 'C009', 'C', -1, 0, 0, '" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00', 0, 'ADMINISTRATOR', 'Bookkeeping', 'Accounts', '00:00:00', 0)")
        End If
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES (9, 'C009', 'Acme Ltd', 'Other', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) VALUES (9)")
        Dac.ExecNonQuery("INSERT INTO ServiceItems (Refno, ServiceName, Lanviria, FixedCost, FixedAmount) VALUES (20, 'Bookkeeping', 0, -1, 120)")
        Dac.ExecNonQuery("INSERT INTO Services (RefNo, ClientNo, ServiceName, ServiceRefno, [Year]) VALUES (3, 9, 'Bookkeeping', 20, '" & Date.Today.Year & "')")
        Dac.ExecNonQuery("INSERT INTO TimesheetBuildup (refno, ClientNo, clientid, chargeabletype, charge, confirm, billed, billeref, new_datesheet, totalamount, staff, jobcode, description, totaltime, units) " &
                         "VALUES (1, 9, 'C009', 'C', -1, -1, -1, 'INV1', '" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00', 50, 'ADMINISTRATOR', 'Bookkeeping', 'Billed work', '01:00:00', 10)")
        ModGlobal.fClientManager = Nothing
        Dim f As New frmTimesheetGridView
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Add gives the timesheet grid a new row, and nothing is checked or saved until the entry is committed: a
    ' click on its Client ID shows the cell's button and leaves the row pending, its cell still taking a typed ID; the
    ' client picked with the button commits it as an entry of its own, and the billed entry above is unchanged.
    <Fact>
    Public Sub TimesheetEntryAddedIsANewRowAndLeavesTheFirstRowAsItWas()
        Using f As frmTimesheetGridView = OpenTimesheets()
            Assert.Equal(0, CloseDialogs(Of Form)(AddressOf f.btn_NewEntry.InvokeOnClick, "MessageBox"))
            Assert.Equal(Janus.Windows.GridEX.RowType.NewRecord, f.grdTimesheets.CurrentRow.RowType)

            Dim view As DataGridView = f.grdTimesheets.Controls.OfType(Of DataGridView).First()
            Dim clientId As Integer = view.Columns("clientid").Index
            Dim newRow As Integer = f.grdTimesheets.CurrentRow.Position
            Assert.Equal(0, CloseDialogs(Of Form)(Sub() GridClicks.ClickCell(f.grdTimesheets, newRow, clientId, {&H201, &H202}), "MessageBox"))
            Assert.Equal(Janus.Windows.GridEX.RowType.NewRecord, f.grdTimesheets.CurrentRow.RowType)
            Assert.Equal(1, CInt(Dac.ExecScalar("SELECT COUNT(*) FROM TimesheetBuildup")))
            Assert.True(view.BeginEdit(True))
            view.CancelEdit()

            ' The button, at the cell's right, opens the client list.
            Dim pick = Sub() GridClicks.ClickCell(f.grdTimesheets, newRow, clientId, {&H201, &H202}, 8)
            Assert.Equal(1, CloseDialogs(Of FrmSelection)(pick, "", Sub(d) d.bt_Select.PerformClick()))
        End Using
        Dim added As DataRow = Dac.ExecuteFirstDataRow("SELECT clientid, jobcode, staff, billed FROM TimesheetBuildup WHERE refno <> 1", Nothing)
        Assert.Equal({"C009", "Bookkeeping", "ADMINISTRATOR"}, {added("clientid"), added("jobcode"), added("staff")})
        Assert.False(CBool(added("billed")))
        Dim first As DataRow = Dac.ExecuteFirstDataRow("SELECT description, billed, totalamount FROM TimesheetBuildup WHERE refno = 1", Nothing)
        Assert.Equal({"Billed work", "True", "50"}, {CStr(first("description")), CStr(CBool(first("billed"))), CStr(first("totalamount"))})
    End Sub

    ''' <summary>The position in the timesheet grid of the entry with the reference number.</summary>
    Private Shared Function RowOf(f As frmTimesheetGridView, refno As Long) As Integer
        Return Array.FindIndex(f.grdTimesheets.GetRows(), Function(r) CLng(r.Cells("refno").Value) = refno)
    End Function

    ''' <summary>Types a value into a cell of the grid's view, as the user does once the cell is current.</summary>
    Friend Shared Sub TypeInCell(grid As Janus.Windows.GridEX.GridEX, row As Integer, column As String, text As String)
        Dim view As DataGridView = grid.Controls.OfType(Of DataGridView).First()
        view.CurrentCell = view.Rows(row).Cells(column)
        view.BeginEdit(True)
        view.EditingControl.Text = text
    End Sub

    ''' <summary>A key pressed in the grid as the keyboard sends it: to the cell's editor while a cell is edited, else to
    ''' the grid's view; what the control's key processing does not take is its key message.</summary>
    Friend Shared Sub PressKey(grid As Janus.Windows.GridEX.GridEX, key As Keys)
        Dim view As DataGridView = grid.Controls.OfType(Of DataGridView).First()
        Dim target As Control = If(view.EditingControl, view)
        Dim m As Message = Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        If Not target.PreProcessMessage(m) Then GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {m})
        Application.DoEvents()
    End Sub

    ' Return in a timesheet cell reaches the form's key handler first, as in the grid: a time typed as 0:45 in
    ' an entry is made 00:45 by the form's time check while the entry stays current, and is saved when its row is left.
    <Fact>
    Public Sub TimesheetTimeEnteredWithReturnIsCheckedByTheForm()
        Using f As frmTimesheetGridView = OpenTimesheets(True)
            Dim edited As Integer = RowOf(f, 2), other As Integer = RowOf(f, 1)
            TypeInCell(f.grdTimesheets, edited, "totaltime", "0:45")
            Assert.Equal(0, CloseDialogs(Of Form)(Sub() PressKey(f.grdTimesheets, Keys.Enter), "MessageBox"))
            Assert.Equal({"2", "00:45"}, {CStr(f.grdTimesheets.GetValue("refno")), CStr(f.grdTimesheets.GetValue("totaltime"))})
            CloseDialogs(Of Form)(Sub() GridClicks.ClickCell(f.grdTimesheets, other, 0, {&H201, &H202}), "MessageBox", Sub(d) LoginJobTests.AnswerMessageBoxes("Yes"))
        End Using
        Assert.Equal("00:45:00", CStr(Dac.ExecuteFirstDataRow("SELECT totaltime FROM TimesheetBuildup WHERE refno = 2", Nothing)(0)))
    End Sub

    ' An edited timesheet entry is committed once, when its row is left: a date outside the week is refused
    ' (the row stays current, with its date as it was), then units typed in are saved with the job's fixed amount.
    <Fact>
    Public Sub TimesheetEditIsSavedOnceWhenItsRowIsLeft()
        Using f As frmTimesheetGridView = OpenTimesheets(True)
            Dim edited As Integer = RowOf(f, 2), other As Integer = RowOf(f, 1)
            TypeInCell(f.grdTimesheets, edited, "datesheet", Date.Today.AddYears(-1).ToString("dd/MM/yyyy"))
            Assert.Equal(1, CloseDialogs(Of Form)(Sub() GridClicks.ClickCell(f.grdTimesheets, other, 0, {&H201, &H202}), "MessageBox"))
            Assert.Equal(2L, CLng(f.grdTimesheets.GetValue("refno")))
            Assert.Equal(Date.Today, CDate(f.grdTimesheets.GetValue("datesheet")))

            TypeInCell(f.grdTimesheets, edited, "units", "3")
            f.grdTimesheets.Controls.OfType(Of DataGridView).First().EndEdit()
            Assert.Equal(0, CInt(Dac.ExecScalar("SELECT units FROM TimesheetBuildup WHERE refno = 2")))
            Assert.Equal(0, CloseDialogs(Of Form)(Sub() GridClicks.ClickCell(f.grdTimesheets, other, 0, {&H201, &H202}), "MessageBox"))
        End Using
        Dim saved As DataRow = Dac.ExecuteFirstDataRow("SELECT units, totalamount FROM TimesheetBuildup WHERE refno = 2", Nothing)
        Assert.Equal({3.0, 120.0}, {CDbl(saved("units")), CDbl(saved("totalamount"))})
    End Sub

    ' The Summary view's layout is blank, so its grid shows the summary's own fields, a row a week, in place
    ' of the weekly view's columns.
    <Fact>
    Public Sub TimesheetSummaryViewShowsTheSummarysColumns()
        Using f As frmTimesheetGridView = OpenTimesheets()
            f.cboView.ComboBox.SelectedIndex = 1
            Dim keys = f.grdTimesheets.RootTable.Columns.Cast(Of Janus.Windows.GridEX.GridEXColumn).Select(Function(c) c.Key).ToList()
            Assert.Contains("WeekNo", keys)
            Assert.DoesNotContain("clientid", keys)
            Assert.StartsWith("WEEK 1 ", CStr(f.grdTimesheets.GetRow(0).Cells("WeekNo").Value))
        End Using
    End Sub

#End Region

#Region "frmSAIL"

    ''' <summary>frmSAIL shown, with no message, for Acme Ltd, a private company limited by shares made the selected client.</summary>
    Private Shared Function OpenSailForAcme() As frmSAIL
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], REPID) VALUES (9, 'C009', 'Acme Ltd', 'Private Company Limited by Shares', 'GUID-9')")
        General_SelectedClient.Update_Client(9, "Acme Ltd", "GUID-9", "Private Company Limited by Shares")
        Dim f As New frmSAIL
        Assert.Equal(0, CloseDialogs(Of Form)(AddressOf f.Show, "MessageBox"))
        Return f
    End Function

    ' frmSAIL, opened for a company, lists the countries by name for its required Country, and the one the
    ' user picks gives its code.
    <Fact>
    Public Sub SailCountryListShowsTheCountriesByName()
        Using f As frmSAIL = OpenSailForAcme()
            Assert.Equal({"England", "Wales"}, f.MCountryCombo.DropDownList.GetRows().Take(2).Select(Function(r) CStr(r.Cells("Country").Value)))
            f.MCountryCombo.SelectedIndex = 1
            Assert.Equal({"Wales", "GB-WLS"}, {f.MCountryCombo.Text, CStr(f.MCountryCombo.Value)})
        End Using
    End Sub

    ' frmSAIL: with the own shares register kept at the SAIL and both its AD03 and AD04 ticked, a click on the
    ' historic members register's AD03 box (filed status enabled) ticks that box and leaves the own shares boxes ticked.
    <Fact>
    Public Sub SailHistoricMembersBoxLeavesTheOwnSharesBoxes()
        Using f As frmSAIL = OpenSailForAcme()
            ' The address first, which the screen asks for before it shows the registers.
            CompaniesHouseFilingTests.Typing(New Dictionary(Of TextBoxBase, String) From {{f.tb_Premisex, "5 Dock Street"}, {f.tb_PostTownx, "Hull"}, {f.tb_PostCodex, "HU1 3AA"}})
            f.MCountryCombo.SelectedIndex = 0
            f.Tab_Sail.SelectedTab = f.tp_RecordsAtSail
            Assert.Same(f.tp_RecordsAtSail, f.Tab_Sail.SelectedTab)
            f.cb_OwnSharesPrivateCo.Checked = True
            f.cb_OwnSharesPrivateCo_AD03.Checked = True
            f.cb_OwnSharesPrivateCo_AD04.Checked = True
            f.bt_EditFiledStatus.PerformClick()
            GridClicks.SendMouse(f.cb_RegOfHistoricMembers_AD03, (&H201, New Drawing.Point(5, 5)), (&H202, New Drawing.Point(5, 5)))
            Assert.True(f.cb_RegOfHistoricMembers_AD03.Checked)
            Assert.Equal({True, True}, {f.cb_OwnSharesPrivateCo_AD03.Checked, f.cb_OwnSharesPrivateCo_AD04.Checked})
        End Using
    End Sub

#End Region

#Region "MDIMain"

    ''' <summary>Runs work on MDIMain's Reports tab, its frmReports shown, with the report path the start sets.</summary>
    Private Shared Sub InReportsTab(work As Action(Of MDIMain, frmReports))
        Dim reportPath As String = "Software\\VB and VBA Program Settings\\CM+\\Paths"
        Dim old As Object = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(reportPath).GetValue("ReportPath")
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(reportPath).SetValue("ReportPath", IO.Path.Combine(SchemaDatabase.RepositoryRoot(), "008_CompanySecretaryAPP", "Reports") & "/")
        Dim main As MDIMain = ShowMain()
        Try
            RibbonItems(main, "RibbonTabStrip").Single(Function(i) i.Name = "ribTab_Reports").PerformClick()
            work(main, main.MdiChildren.OfType(Of frmReports).Single())
        Finally
            main.Dispose()
            StartAndDiaryTests.DropMain()
            If old Is Nothing Then Microsoft.Win32.Registry.CurrentUser.CreateSubKey(reportPath).DeleteValue("ReportPath") Else Microsoft.Win32.Registry.CurrentUser.CreateSubKey(reportPath).SetValue("ReportPath", old)
        End Try
    End Sub

    ' A report viewed in MDIMain's Reports tab shows the report's Full Size command at once, though the command
    ' was hidden while the tab was shown.
    <Fact>
    Public Sub ViewedReportsFullSizeCommandShowsAtOnce()
        InReportsTab(Sub(main, reports)
                         ' A click on Client Summary under Client.
                         reports.tvReports.Nodes(0).Expand()
                         Dim node As Drawing.Rectangle = reports.tvReports.Nodes(0).Nodes(0).Bounds
                         Dim at As New Drawing.Point(node.X + node.Width \ 2, node.Y + node.Height \ 2)
                         GridClicks.SendMouse(reports.tvReports, (&H201, at), (&H202, at))
                         reports.btn_ShowReport.PerformClick()
                         Assert.True(RibbonItems(main, "RibbonGroupStrip").Single(Function(i) i.Tag Is reports.btn_CrystalView).Visible)
                     End Sub)
    End Sub

    ' Reports > Tasks lists the task types; a Tasks per Staff report with two of them left ticked
    ' selects those types.
    <Fact>
    Public Sub TasksReportSelectsTheTickedTaskTypes()
        InReportsTab(Sub(main, reports)
                         Dim both As TreeNode = reports.tvReports.Nodes.Find("ndTaskStaffBoth", True).Single()
                         GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(reports.tvReports, {New TreeNodeMouseClickEventArgs(both, MouseButtons.Left, 1, 0, 0)})
                         reports.tvReports.SelectedNode = both
                         Dim tasks As String() = reports.grdTasks.GetRows().Select(Function(r) CStr(r.Cells("task").Value)).ToArray()
                         Assert.Equal({"Event", "Meeting", "Task", "64-8"}, tasks)
                         Dim view As DataGridView = reports.grdTasks.Controls.OfType(Of DataGridView).First()
                         ' Every type starts ticked; Meeting and 64-8 are unticked.
                         For Each type As String In {"Meeting", "64-8"}
                             view.FirstDisplayedScrollingRowIndex = Array.IndexOf(tasks, type)
                             GridClicks.ClickCell(reports.grdTasks, Array.IndexOf(tasks, type), view.Columns("selcol").Index, {&H201, &H202})
                         Next
                         reports.btn_ShowReport.PerformClick()
                         Dim viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer = reports.Controls.Find("cryRptViewer", True).OfType(Of CrystalDecisions.Windows.Forms.CrystalReportViewer).Single()
                         Assert.Contains("({Deadlines.Type} = 'Event' or {Deadlines.Type} = 'Task')", DirectCast(viewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).RecordSelectionFormula)
                     End Sub)
    End Sub

    ' The Unscheduled Jobs panel shows a job with no date in two columns that can be read, its subject and
    ' client, not every field of the tasks' view; so does Approaching Deadlines, a deadline's date,
    ' client ID, client and text.
    <Fact>
    Public Sub UnscheduledJobsAndDeadlinesPanelsShowTheJobAndItsClient()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name]) VALUES (10, 'C010', 'Beta Ltd')")
        Dac.ExecNonQuery("INSERT INTO Deadlines (Deadline, [Type], Staff, Complete, Dismissed, ClientNo) VALUES ('Prepare the accounts', 'task', 'Administrator', 0, 0, 10)")
        Dim due As Date = Date.Today.AddDays(10)
        Dac.ExecNonQuery("INSERT INTO Deadlines (Deadline, [Type], Staff, Complete, Dismissed, ClientNo, DeadlineDate) VALUES ('File the accounts', 'deadline', 'Administrator', 0, 0, 10, '" & due.ToString("yyyy-MM-dd") & " 00:00:00')")
        Dim main As MDIMain = ShowMain()
        Try
            main.RefreshSidePanels()
            Dim view As DataGridView = main.grd_Unassigned.Controls.OfType(Of DataGridView).First()
            Assert.Equal({"Job", "Client"}, view.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
            Assert.Equal({"Prepare the accounts", "Beta Ltd"}, {view.Rows(0).Cells(0).FormattedValue, view.Rows(0).Cells(1).FormattedValue})
            view = main.grd_Deadlines.Controls.OfType(Of DataGridView).First()
            Assert.Equal({"Date", "Client ID", "Client", "Deadline"}, view.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
            Assert.Equal({due.ToString("dd/MM/yyyy"), "C010", "Beta Ltd", "File the accounts"}, view.Rows(0).Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).Select(Function(c) CStr(c.FormattedValue)))
        Finally
            main.Dispose()
            StartAndDiaryTests.DropMain()
        End Try
    End Sub

#End Region

#Region "frmTasks"

    ' In the diary's week, a task dragged from its day to the next keeps its time and is saved on the new day.
    <Fact>
    Public Sub DiaryTaskDraggedToTheNextDayIsSavedThere()
        Dim nine As Date = Date.Today.AddHours(9)
        Dac.ExecNonQuery("INSERT INTO Deadlines (Refno, Deadline, [Type], Staff, Complete, Dismissed, DeadlineDate, EndTime) VALUES (5, 'Call the bank', 'task', 'Administrator', 0, 0, '" & nine.ToString("yyyy-MM-dd HH:mm:ss") & "', '" & nine.AddMinutes(15).ToString("yyyy-MM-dd HH:mm:ss") & "')")
        Using f As New frmTasks
            f.Show()
            Application.DoEvents()
            ' The task's slot at the top of the week, whose first day is today: a press on it, a move to the next day, a release.
            Dim schedule As Janus.Windows.Schedule.Schedule = f.shd_Tasks
            schedule.VerticalScrollPosition = CInt(nine.TimeOfDay.TotalMinutes / schedule.MinuteInterval)
            Dim dayWidth As Integer = (schedule.ClientSize.Width - schedule.Controls.OfType(Of VScrollBar).First().Width - 50) \ schedule.DayColumns
            Dim today As New Drawing.Point(50 + dayWidth \ 2, 22 + 10), tomorrow As New Drawing.Point(today.X + dayWidth, today.Y)
            GridClicks.SendMouse(schedule, (&H201, today), (&H200, tomorrow), (&H202, tomorrow))
        End Using
        Assert.Equal(nine.AddDays(1), CDate(Dac.ExecuteFirstDataRow("SELECT DeadlineDate FROM Deadlines WHERE Refno = 5", Nothing)(0)))
    End Sub

#End Region

End Class
