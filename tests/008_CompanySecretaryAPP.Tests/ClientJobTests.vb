Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports CompanySecretary_APP
Imports DAC_DAL
Imports Mono.Data.Sqlite

''' <summary>
''' The client jobs of the Clients tab as ADMINISTRATOR runs them from frm_Client's ribbon, on the
''' database of StartAndDiaryTests.
''' </summary>
Public Class ClientJobTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Friend ReadOnly m_List As New frm_Client

    Public Sub New()
        ' The event log a new company writes to, as the start script makes it beside the client database.
        SchemaDatabase.Make(Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb"), "LOGS")
        ' As the log-in does before the client list is set for the user.
        fClientManager = New ClientManager_BLL.CMCoordinator(PMDebugVersion, PMDebugNationality)
        m_List.Show()
        m_List.SetFormForLoggedInUser()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_List.Dispose()
        m_Data.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the work while a timer hands the first dialog of the given type that shows to the steps; a failed step
    ''' closes the dialog and fails the test.
    ''' </summary>
    Friend Shared Sub WithDialog(Of T As Form)(steps As Action(Of T), work As Action)
        Dim failed As Exception = Nothing
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                       If f Is Nothing Then Return
                                       timer.Stop()
                                       Try
                                           steps(f)
                                       Catch ex As Exception
                                           failed = ex
                                           f.Hide()
                                       End Try
                                   End Sub
            timer.Start()
            work()
        End Using
        If failed IsNot Nothing Then Throw New Exception("In the dialog: " & failed.ToString())
    End Sub

    ''' <summary>Runs the work while a timer answers each message box with the given button (else its only one) and takes the warning.</summary>
    Friend Shared Sub Answering(reply As String, work As Action)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f As frmShowWarning In Application.OpenForms.OfType(Of frmShowWarning).Where(Function(x) x.Visible).ToList()
                                           f.bt_Save.PerformClick()
                                       Next
                                       LoginJobTests.AnswerMessageBoxes(reply)
                                   End Sub
            timer.Start()
            work()
        End Using
    End Sub

    Private Function AddClient(code As String, name As String, Optional type As String = "Other") As Long
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES ('" & code & "', '" & name & "', '" & type & "', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dim refno As Long = CLng(Dac.ExecScalar("SELECT Refno FROM CLIENTSTORE WHERE CLIENTID = '" & code & "'"))
        Dac.ExecNonQuery("INSERT INTO Contact (ClientNo) VALUES (" & refno & ")")
        Return refno
    End Function

    Friend Function ClientNames() As List(Of String)
        Return m_List.dg_Clients.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
    End Function

    ' Add > Individual opens FrmPersonMaintain; Save stores the client with its home address, which the list
    ' then shows.
    <Fact>
    Public Sub AddIndividualSavesTheClientAndItsAddress()
        WithDialog(Of FrmPersonMaintain)(Sub(f)
                                             f.MTitle.Value = "Mr"
                                             f.cboGender.Text = "Male"
                                             f.tb_Forenames.Text = "John"
                                             f.tb_Surname.Text = "Smith"
                                             f.tb_Premise.Text = "1 High Street"
                                             f.tb_Town.Text = "Leeds"
                                             f.MCountryCombo.SelectedIndex = 0
                                             f.tb_DefaultOccupation.Text = "Builder"
                                             f.rbtn_Save.InvokeOnClick()
                                             f.Hide()
                                         End Sub,
                                         Sub() m_List.dd_CreateIndividual.InvokeOnClick())
        Assert.Equal("1 High Street", Dac.ExecuteDataTable("SELECT c.[1Address1] FROM Contact c INNER JOIN CLIENTSTORE s ON c.Clientno = s.Refno WHERE s.Surname = 'Smith'", Nothing).Rows(0)(0))
        Assert.Contains("Mr John Smith", ClientNames())
    End Sub

    ' Add > Company limited by shares opens frm_CombRegister; Save creates the company, which the list shows.
    <Fact>
    Public Sub AddCompanyCreatesTheCompanyRecord()
        WithDialog(Of frm_CombRegister)(Sub(f)
                                            f.tb_CompanyName.Text = "EXAMPLE TRADING LIMITED"
                                            f.tb_Premise.Text = "2 Low Road"
                                            f.tb_PostTown.Text = "York"
                                            f.rbtn_Save.InvokeOnClick()
                                            f.Close()
                                        End Sub,
                                        Sub() m_List.dd_CreateCoShares.InvokeOnClick())
        Assert.Equal("Company limited by shares", Dac.ExecuteDataTable("SELECT [TYPE] FROM CLIENTSTORE WHERE [Name] = 'EXAMPLE TRADING LIMITED'", Nothing).Rows(0)(0))
        Assert.Contains("EXAMPLE TRADING LIMITED", ClientNames())
    End Sub

    ' A client picked by a click on its row's header goes with Delete on the Clients tab, answered Yes, with its
    ' contact; the other client stays.
    <Fact>
    Public Sub DeleteRemovesThePickedClient()
        AddClient("C001", "Alpha Ltd")
        Dim refno As Long = AddClient("C002", "Beta Ltd")
        m_List.RefreshData(False, False)
        GridClicks.ClickCell(m_List.dg_Clients, ClientNames().IndexOf("Beta Ltd"), -1, {&H201, &H202})
        Answering("Yes", Sub() m_List.bt_Delete.InvokeOnClick())
        Assert.Equal(0L, CLng(Dac.ExecScalar("SELECT COUNT(*) FROM Contact WHERE ClientNo = " & refno)))
        Assert.Equal({"Alpha Ltd"}, ClientNames())
    End Sub

    ' Delete > Multiple Client Delete lists the clients in FrmSelection; Delete Client there deletes the ticked ones.
    <Fact>
    Public Sub BulkDeleteRemovesTheTickedClients()
        AddClient("C001", "Alpha Ltd")
        AddClient("C002", "Beta Ltd")
        AddClient("C003", "Gamma Ltd")
        ' The delete runs in a BackgroundWorker, which reports back through the Windows Forms context, as in the program.
        Dim context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            Answering("Yes", Sub() WithDialog(Of FrmSelection)(Sub(f)
                                                                    Dim names As List(Of String) = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                                                    For Each name As String In {"Alpha Ltd", "Gamma Ltd"}
                                                                        GridClicks.ClickCell(f.GRDSelection, names.IndexOf(name), 0, {&H201, &H202})
                                                                    Next
                                                                    f.btn_DeleteBulkClient.PerformClick()
                                                                    While f.bwkr_BulkDelete.IsBusy
                                                                        Application.DoEvents()
                                                                    End While
                                                                    f.bt_Close.PerformClick()
                                                                End Sub,
                                                                Sub() m_List.ddc_BulkDelete.InvokeOnClick()))
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(context)
        End Try
        Assert.Equal({"Beta Ltd"}, Dac.ExecuteDataTable("SELECT [Name] FROM CLIENTSTORE WHERE Refno > 0", Nothing).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        Assert.Equal({"Beta Ltd"}, ClientNames())
    End Sub

    ' Advanced in the client selection offers the filter table's fields; a filter on the client's type
    ' and its job's name, each line added as the user adds it, leaves only the clients that match both.
    <Fact>
    Public Sub AdvancedFilterSelectsTheClientsOfTheTypeAndJob()
        For Each c In {("C001", "Alpha Ltd", "Company limited by shares", "Bookkeeping"), ("C002", "Beta Ltd", "Company limited by shares", "Payroll"), ("C003", "John Smith", "Individual", "Bookkeeping")}
            Dac.ExecNonQuery("INSERT INTO Services (ClientNo, ServiceName) VALUES (" & AddClient(c.Item1, c.Item2, c.Item3) & ", '" & c.Item4 & "')")
        Next
        Dim shown As List(Of String) = Nothing
        WithDialog(Of FrmSelection)(Sub(f)
                                        f.btn_AdvancedFilter.PerformClick()
                                        Dim bar As FlowLayoutPanel = f.FilterEditor1.Controls.OfType(Of FlowLayoutPanel).Single()
                                        Dim field As ComboBox = bar.Controls.OfType(Of ComboBox).First()
                                        For Each line In {("Type", "Company limited by shares"), ("Job", "Bookkeeping")}
                                            field.SelectedItem = field.Items.Cast(Of Janus.Windows.GridEX.GridEXColumn).Single(Function(c) c.Caption = line.Item1)
                                            bar.Controls.OfType(Of TextBox).Single().Text = line.Item2
                                            bar.Controls.OfType(Of Button).Single(Function(b) b.Text = "Add").PerformClick()
                                        Next
                                        shown = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                        f.bt_Close.PerformClick()
                                    End Sub,
                                    Sub() m_List.ddc_BulkDelete.InvokeOnClick())
        Assert.Equal({"Alpha Ltd"}, shown)
    End Sub

    ' A client opened from the list is the first in File > History, and its button there opens it again.
    <Fact>
    Public Sub RecentClientReopensFromTheHistory()
        Dim history As String = GetSetting("Cosec", "History", "ADMINISTRATOR_ClientHistory", Nothing)
        AddClient("C001", "Alpha Ltd")
        Dim main As MDIMain = JanusFormTests.ShowMain()
        Try
            ' As the Clients tab shows its list.
            GetType(MDIMain).GetMethod("SetForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {"rbtClients", "rbtClients"})
            Dim list As frm_Client = main.MdiChildren.OfType(Of frm_Client).Single()
            list.SetFormForLoggedInUser()
            Dim opened As New List(Of String)
            Dim closeClient As Action(Of FrmPersonMaintain) = Sub(f)
                                                                  opened.Add(f.tb_Surname.Text)
                                                                  f.Hide()
                                                              End Sub
            Answering("No", Sub() WithDialog(closeClient, Sub() list.OpenTheClient()))
            main.Ribbon1.Controls.OfType(Of ToolStrip).Single(Function(s) s.Name = "RibbonTabStrip").Items("Backstage").PerformClick()
            Assert.Equal("Alpha Ltd", main.bt_ClientHistory1.Text)
            ' The button's handler, as a click runs it (the stand-in's backstage page is not shown, so the button can't take a click).
            Dim openHistory As MethodInfo = GetType(MDIMain).GetMethod("OpenClientHistory", BindingFlags.NonPublic Or BindingFlags.Instance)
            Answering("No", Sub() WithDialog(closeClient, Sub() openHistory.Invoke(main, {main.bt_ClientHistory1, EventArgs.Empty})))
            Assert.Equal({"Alpha Ltd", "Alpha Ltd"}, opened)
        Finally
            main.Dispose()
            StartAndDiaryTests.DropMain()
            If history Is Nothing Then DeleteSetting("Cosec", "History") Else SaveSetting("Cosec", "History", "ADMINISTRATOR_ClientHistory", history)
        End Try
    End Sub

    ''' <summary>The shown columns' header texts of a grid, as the user sees them.</summary>
    Private Shared Function ShownHeaders(grid As Janus.Windows.GridEX.GridEX) As String()
        Return grid.Controls.OfType(Of DataGridView).First().Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText).ToArray()
    End Function

    ' Data mining: a new query's output shows the columns of its default fields only, not every
    ' field of its table.
    <Fact>
    Public Sub DataMiningOutputShowsOnlyTheQuerysFields()
        AddClient("C001", "Alpha Ltd")
        Dim shown As String() = Nothing
        WithDialog(Of frmDataMine)(Sub(d)
                                       shown = ShownHeaders(d.grd_Output)
                                       d.Close()
                                   End Sub, Sub() Answering("No", Sub() m_List.btn_DataMining.InvokeOnClick()))
        Assert.Equal({"Client ID", "Client Name", "Client Type"}, shown)
    End Sub

    ' With Distinct on, two clients whose shown values run together alike ("AB" and "C Ltd", "A" and
    ' "BC Ltd") are both kept in the output.
    <Fact>
    Public Sub DistinctOutputKeepsClientsWhoseValuesRunTogetherAlike()
        AddClient("AB", "C Ltd")
        AddClient("A", "BC Ltd")
        Dim shown As Integer
        WithDialog(Of frmDataMine)(Sub(d)
                                       d.btn_Distinct.InvokeOnClick()
                                       shown = d.grd_Output.GetRows().Length
                                       d.Close()
                                   End Sub, Sub() Answering("No", Sub() m_List.btn_DataMining.InvokeOnClick()))
        Assert.Equal(2, shown)
    End Sub

    ' E-mail to several clients: the data-mining output e-mailed opens the communicator with a
    ' client list whose rows show each client's ID and name.
    <Fact>
    Public Sub EmailToTheMinedClientsListsEachClientsIdAndName()
        AddClient("C001", "Alpha Ltd")
        AddClient("C002", "Beta Ltd")
        Dim rows As String() = Nothing
        ' The communicator's Load pumps messages (its fonts) before it fills the list, so the rows are read once it is filled.
        Dim listRows = Sub(c As frmCommunicationsCommunicator)
                           Dim waited As Integer
                           Dim poll As New Timer With {.Interval = 200}
                           AddHandler poll.Tick, Sub()
                                                     waited += 1
                                                     If c.cbo_ClientIDs.DataSource Is Nothing AndAlso waited < 50 Then Return
                                                     poll.Dispose()
                                                     Dim cols = c.cbo_ClientIDs.DropDownList.RootTable.Columns.Cast(Of Janus.Windows.GridEX.GridEXColumn).Where(Function(x) x.Visible).ToList()
                                                     rows = c.cbo_ClientIDs.DropDownList.GetRows().Select(Function(r) String.Join(" ", cols.Select(Function(x) r.GetValue(x)))).ToArray()
                                                     c.Close()
                                                 End Sub
                           poll.Start()
                       End Sub
        WithDialog(Of frmDataMine)(Sub(d)
                                       WithDialog(listRows, Sub() d.ddcEmail.InvokeOnClick())
                                       d.Close()
                                   End Sub, Sub() Answering("No", Sub() m_List.btn_DataMining.InvokeOnClick()))
        Assert.Equal({"C001 Alpha Ltd", "C002 Beta Ltd"}, rows)
    End Sub

    ' A saved query whose output layout holds a "does not contain" filter on the client name opens
    ' with that filter: the output leaves out the client whose name contains the value.
    <Fact>
    Public Sub OpenedQueryKeepsItsNotContainsFilter()
        AddClient("C001", "Alpha Ltd")
        AddClient("C002", "Beta Ltd")
        Dim shown As List(Of String) = Nothing
        WithDialog(Of frmDataMine)(Sub(d)
                                       WithDialog(Of frmSaveDataMineQuery)(Sub(s)
                                                                               s.tb_Name.Text = "NotAlpha"
                                                                               s.btn_OK.PerformClick()
                                                                           End Sub, Sub() d.rbtn_Save.InvokeOnClick())
                                       Dim name As Janus.Windows.GridEX.GridEXColumn = d.grd_Output.RootTable.Columns.Cast(Of Janus.Windows.GridEX.GridEXColumn).Single(Function(c) c.Caption = "Client Name")
                                       ' The filter row's condition as the grid writes it into the output layout.
                                       Dim gxl As String = Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "DataMineQueries", "NotAlpha.gxl")
                                       File.WriteAllText(gxl, File.ReadAllText(gxl).Replace("</GridEXLayout>", "  <FilterCondition>" & vbLf & "    <ColumnIndex>" & name.Index & "</ColumnIndex>" & vbLf &
                                                                                             "    <ConditionOperator>NotContains</ConditionOperator>" & vbLf & "    <Value1>Alpha</Value1>" & vbLf & "  </FilterCondition>" & vbLf & "</GridEXLayout>"))
                                       WithDialog(Of frmQueryOpenSave)(Sub(o)
                                                                           o.tv_Queries.SelectedNode = o.tv_Queries.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "NotAlpha")
                                                                           o.btn_OK.PerformClick()
                                                                       End Sub, Sub() d.rbtn_Open.InvokeOnClick())
                                       shown = d.grd_Output.GetRows().Select(Function(r) CStr(r.Cells(name.Key).Value)).ToList()
                                       d.Close()
                                   End Sub, Sub() Answering("No", Sub() m_List.btn_DataMining.InvokeOnClick()))
        Assert.Equal({"Beta Ltd"}, shown)
    End Sub

End Class
