' Tests the company register's LLP members, lock, archive, activation, share transfers and joint
' shareholders by driving its forms and reading the results back from the database. Most tests
' queue dialog steps, start the work through m_Register.AddClient or RegisterJobTests.Driving, and
' record form state from inside the callbacks into local variables. After the run they assert on
' those values and on rows read through Dac. The constructor replaces the global fCompanySecretary
' and Dispose puts the earlier one back, so each test sees a fresh coordinator.
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL

''' <summary>
''' The company register's LLP, lock and archive jobs, driven as RegisterJobTests drives the register, on
''' its database and licence row.
''' </summary>
Public Class RegisterLlpTests
    Implements IDisposable

    ''' <summary>
    ''' Harness that adds clients through the client list and owns the test database; Dispose
    ''' releases it last.
    ''' </summary>
    Private ReadOnly m_Register As New RegisterJobTests
    ''' <summary>
    ''' VB runs field initialisers before the body of Sub New, so this keeps the coordinator that
    ''' was there before the constructor replaces it.
    ''' </summary>
    Private ReadOnly m_CompanySecretary As CoSecCoordinator = fCompanySecretary

    Public Sub New()
        ' The register's coordinator, as MDIMain makes it at its start.
        fCompanySecretary = New CoSecCoordinator
    End Sub

    ''' <summary>
    ''' Restores the saved coordinator before the harness is disposed, so later tests see the global
    ''' as it was.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        fCompanySecretary = m_CompanySecretary
        m_Register.Dispose()
    End Sub

    ' LLP: a new LLP is saved with no error and stays in the client list; a member appointed today through its
    ' Members tab is listed, is edited (no longer designated), then resigned today.
    <Fact>
    Public Sub LlpIsSavedWithAMemberAppointedEditedAndResigned()
        ' Gets one entry, the comma-joined officer names, taken right after Add and before either
        ' edit.
        Dim listed As New List(Of String)
        Dim steps As New List(Of RegisterJobTests.DialogStep)
        ' The new-person steps open with the member appointed today, designated, and with consent
        ' to act, so the later edit has something to change.
        steps.AddRange(RegisterJobTests.NewPerson("John", "Smith", Sub(f)
                                                                       f.cDateAppointed.Value = Date.Today
                                                                       f.cb_DesignatedMember.Checked = True
                                                                       f.cb_ConsentToAct.Checked = True
                                                                   End Sub))
        ' Answers the first Edit: it clears the designated flag, saves and closes.
        steps.Add(RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                                    f.cb_DesignatedMember.Checked = False
                                                                    f.rbtn_Save.InvokeOnClick()
                                                                    f.btn_Close.InvokeOnClick()
                                                                End Sub))
        ' Answers the second Edit: setting the date left to today records the resignation.
        steps.Add(RegisterJobTests.InForm(Of FrmPersonMaintain)(Sub(f)
                                                                    f.cdateLeft.Value = Date.Today
                                                                    f.rbtn_Save.InvokeOnClick()
                                                                    f.btn_Close.InvokeOnClick()
                                                                End Sub))
        ' The steps are used in order: Add takes the new-person steps, and the two Edits take the
        ' two maintenance steps. The empty array means no prepared replies.
        Dim asked As List(Of String) = m_Register.AddClient(m_Register.m_List.dd_CreateLLP, "EXAMPLE PARTNERS LLP", {}, Sub(f)
                                                  RegisterJobTests.ShowTab(f, f.tp_Officers)
                                                  f.rbtn_Add.InvokeOnClick()
                                                  listed.Add(String.Join(",", f.GrdOfficers.GetRows().Select(Function(r) CStr(r.Cells("PersonName").Value))))
                                                  ' Selects the only member before each Edit, so both
                                                  ' edits act on the same row.
                                                  f.GrdOfficers.Row = 0
                                                  f.rbtn_Edit.InvokeOnClick()
                                                  f.GrdOfficers.Row = 0
                                                  f.rbtn_Edit.InvokeOnClick()
                                              End Sub, steps.ToArray())
        ' Contains is case-sensitive, so both spellings are checked; the message shows every
        ' question asked.
        Assert.True(Not asked.Any(Function(a) a.Contains("ERROR") OrElse a.Contains("Error")), String.Join(vbLf, asked))
        ' One Add and a joined string give exactly one entry. The grid shows the title with the
        ' name.
        Assert.Equal({"Mr John Smith"}, listed)
        ' Rows(0) throws if the LLP was not saved under this name.
        Dim llp As DataTable = Dac.ExecuteDataTable("SELECT RefNo, CosecType FROM ClientStore WHERE NAME = 'EXAMPLE PARTNERS LLP'", Nothing)
        Assert.Equal("LLP", llp.Rows(0)("CosecType"))
        Assert.Contains(m_Register.m_List.dg_Clients.GetRows(), Function(r) CStr(r.Cells("Name").Value) = "EXAMPLE PARTNERS LLP")
        ' Reads the first CVOfficers row without a filter; only the one member was added.
        Dim member As DataRow = Dac.ExecuteDataTable("SELECT DateAppointed, DateResigned, LLP_DesignatedMember FROM CVOfficers", Nothing).Rows(0)
        ' Dates are compared as short-date strings, so their time of day is ignored. Both dates
        ' must be today, and the flag must read False after the first edit.
        Assert.Equal({Date.Today.ToString("d"), Date.Today.ToString("d"), "False"},
                     {CDate(member(0)).ToString("d"), CDate(member(1)).ToString("d"), CBool(member(2)).ToString()})
    End Sub

    ''' <summary>
    ''' Reads one column of the first ClientStore row. The name goes straight into the SQL, so only
    ''' fixed column names are passed. Convert.ToString turns DBNull into an empty string, which is
    ''' why an unlocked company gives "Lock " with a trailing space.
    ''' </summary>
    Private Shared Function ClientField(name As String) As String
        Return Convert.ToString(Dac.ExecuteDataTable("SELECT " & name & " FROM ClientStore", Nothing).Rows(0)(0))
    End Function

    ' Lock: the register's Lock makes the company private to the user it is assigned to, and the button shows it
    ' locked; pressed again it makes the company public.
    <Fact>
    Public Sub CompanyIsLockedAndUnlockedFromItsRegister()
        Dim seen As New List(Of String)
        ' Both questions, make private and make public, are answered Yes, so each click takes
        ' effect.
        Dim asked As List(Of String) = m_Register.AddClient(m_Register.m_List.dd_CreateCoShares, "EXAMPLE TRADING LIMITED", {"private?", "Yes", "public?", "Yes"}, Sub(f)
                                                                                          RegisterJobTests.ShowTab(f, f.tp_Company)
                                                                                          ' Shows the view tab, and DoEvents lets the form
                                                                                          ' handle the tab change before Lock is pressed.
                                                                                          f.UITabDetails.SelectedTab = f.UiTabView
                                                                                          Application.DoEvents()
                                                                                          f.cmdLocked.PerformClick()
                                                                                          ' Records the button text and LockedTo straight
                                                                                          ' after each press. The second press should clear
                                                                                          ' LockedTo.
                                                                                          seen.Add(f.cmdLocked.Text & " " & ClientField("LockedTo"))
                                                                                          f.cmdLocked.PerformClick()
                                                                                          seen.Add(f.cmdLocked.Text & " " & ClientField("LockedTo"))
                                                                                      End Sub)
        ' "Locked ADMINISTRATOR" is the first press; "Lock " is the second, with LockedTo empty.
        Assert.Equal({"Locked ADMINISTRATOR", "Lock "}, seen)
        Assert.Contains("Do you want to make this client private?", asked)
    End Sub

    ' Archive: the register's Archive archives the company under an ARC code and Unarchive makes it active again.
    <Fact>
    Public Sub CompanyIsArchivedAndUnarchivedFromItsRegister()
        Dim seen As New List(Of String)
        ' Archiving asks for confirmation, and this reply answers Yes.
        Dim asked As List(Of String) = m_Register.AddClient(m_Register.m_List.dd_CreateCoShares, "EXAMPLE TRADING LIMITED", {"Archive client", "Yes"}, Sub(f)
                                                             f.BtArchive.InvokeOnClick()
                                                             ' Records the button text, STATUS and CLIENTID after
                                                             ' each press.
                                                             seen.Add(f.BtArchive.Text & " " & ClientField("STATUS") & " " & ClientField("CLIENTID"))
                                                             f.BtArchive.InvokeOnClick()
                                                             seen.Add(f.BtArchive.Text & " " & ClientField("STATUS") & " " & ClientField("CLIENTID"))
                                                         End Sub)
        ' Cuts each entry to 22 characters, so the archived client ID is checked only for its
        ' start. "Unarchive Archived ARC" is exactly 22 characters. "Archive Active " is 15, so
        ' Math.Min keeps it whole and Substring does not throw.
        Assert.Equal({"Unarchive Archived ARC", "Archive Active "}, seen.Select(Function(x) x.Substring(0, Math.Min(x.Length, 22))))
        ' The outstanding-items warning has no prepared reply, but it still appears among the
        ' questions asked.
        Assert.Contains(asked, Function(a) a.StartsWith("Warning, there are items outstanding"))
    End Sub

    ' Activate: a company added without its Company Secretarial service, which is then added on its Jobs tab, offers
    ' Activate on its register, which takes a licence for it from today.
    <Fact>
    Public Sub CompanyIsActivatedFromItsRegister()
        ' Set inside the register step, so it records whether Activate was visible before it was
        ' pressed.
        Dim offered As Boolean
        ' Does not use AddClient, so this test can control the register form itself: the first
        ' step fills and saves it, and the second step answers the dialog that Activate opens.
        Dim steps As New List(Of RegisterJobTests.DialogStep) From {
            RegisterJobTests.InForm(Of frm_CombRegister)(Sub(f)
                                                              ' Name and address are saved before the Jobs tab is
                                                              ' used.
                                                              f.tb_CompanyName.Text = "EXAMPLE TRADING LIMITED"
                                                              f.tb_Premise.Text = "2 Low Road"
                                                              f.tb_PostTown.Text = "York"
                                                              f.rbtn_Save.InvokeOnClick()
                                                              RegisterJobTests.ShowTab(f, f.tp_Jobs)
                                                              ' Finds the add command by its text; First throws if
                                                              ' no command has that text.
                                                              f.rbtn_DD_Add.Commands.Cast(Of Janus.Windows.Ribbon.DropDownCommand).First(Function(c) c.Text = "Company Secretarial").InvokeOnClick()
                                                              offered = f.UiBtn_Activate.Visible
                                                              ' Activate opens frmCoSec, which the next step
                                                              ' saves.
                                                              f.UiBtn_Activate.InvokeOnClick()
                                                              ' Closing the register lets the command that opened
                                                              ' it return.
                                                              f.Close()
                                                          End Sub),
            RegisterJobTests.InForm(Of frmCoSec)(Sub(f) f.btn_Save.PerformClick())}
        ' Replies() gives no prepared answers, so only the two steps drive the dialogs.
        RegisterJobTests.Driving(RegisterJobTests.Replies(), Sub() m_Register.m_List.dd_CreateCoShares.InvokeOnClick(), steps.ToArray())
        Assert.True(offered)
        ' Only the date part of the first ClientCompanyFields row's RegDateFirstFiled is compared
        ' with today.
        Assert.Equal(Date.Today, CDate(Dac.ExecuteDataTable("SELECT RegDateFirstFiled FROM ClientCompanyFields", Nothing).Rows(0)(0)).Date)
    End Sub

    ' Transfers: 20 of the 60 shares allotted to one holder, transferred on his Shares tab to the other holder, show
    ' on his Shares tab as a lot of -20 beside his 60, and are stored as the other holder's lot of 20 linked to his.
    <Fact>
    Public Sub TransferShowsOnBothHolders()
        ' Filled by the callback on the holder's form, after the transfer step has run.
        Dim holding As List(Of String) = Nothing
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Sub(f)
                                                                                             f.rbtn_Add.InvokeOnClick()
                                                                                             holding = f.GrdAllocated.GetRows().Select(Function(r) r.Cells("NumberofShares").Text).ToList()
                                                                                         End Sub)
        ' Inserting at index 1 puts Anne's new-person steps after the first Shareholder step and
        ' before the rest, the order in which the dialogs open.
        steps.InsertRange(1, RegisterJobTests.NewPerson("Anne", "Jones", Sub(f)
                                                                         End Sub))
        ' The allocation dialog gets the type at index 1, the first listed shareholder, today's
        ' date and 20 shares.
        steps.Add(RegisterJobTests.InForm(Of FrmShareAllocation)(Sub(f)
                                                                     f.UiType.SelectedIndex = 1
                                                                     f.mShareholders.SelectedIndex = 0
                                                                     f.cbDate.Value = Date.Today
                                                                     f.txtNoofShares.Value = 20
                                                                     f.bt_Save.PerformClick()
                                                                 End Sub))
        m_Register.AddClient(m_Register.m_List.dd_CreateCoShares, "EXAMPLE TRADING LIMITED", {}, Sub(f)
                                                                                          RegisterJobTests.AddShareholder(f)
                                                                                          f.rbtn_Add.InvokeOnClick()
                                                                                      End Sub, steps.ToArray())
        ' The grid is read after the transfer is saved, so it shows the original 60 and the
        ' transferred -20.
        Assert.Equal({"60", "-20"}, holding)
        ' Only the other holder's lot is exactly 20, so the join must name Anne.
        Dim lots As DataTable = Dac.ExecuteDataTable("SELECT s.NumberofShares, o.PersonName FROM CoShareAllotment s INNER JOIN CVOfficers o ON s.Officer_No = o.CVOfficerID WHERE s.NumberofShares = 20", Nothing)
        Assert.Equal("Mr Anne Jones", lots.Rows(0)(1))
    End Sub

    ' Joint holders: another shareholder picked with Add on a holder's Joint Shareholders dialog is saved as his
    ' joint holder when the dialog closes, and the holder's form shows that he has joint names.
    <Fact>
    Public Sub JointHolderIsSavedForTheHolding()
        Dim joint As Boolean
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Sub(f)
                                                                                             f.rbtn_JointShares.InvokeOnClick()
                                                                                             joint = f.cb_Add_JSHNames.Checked
                                                                                         End Sub)
        steps.InsertRange(1, RegisterJobTests.NewPerson("Anne", "Jones", Sub(f)
                                                                         End Sub))
        ' JSHSelect opens FrmSelection, which the next step answers; Close then saves the joint
        ' holder.
        steps.Add(RegisterJobTests.InForm(Of FrmJointShare)(Sub(f)
                                                                f.btn_JSHSelect.PerformClick()
                                                                f.btn_Close.PerformClick()
                                                            End Sub))
        steps.Add(RegisterJobTests.InForm(Of FrmSelection)(Sub(f)
                                                               Dim names As List(Of String) = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                                               ' IndexOf takes the first row whose Name is Jones
                                                               ' and gives -1 if none matches. The given mouse
                                                               ' messages are sent to column 0 of that row.
                                                               GridClicks.ClickCell(f.GRDSelection, names.IndexOf("Jones"), 0, {&H201, &H202})
                                                               f.bt_Select.PerformClick()
                                                           End Sub))
        m_Register.AddClient(m_Register.m_List.dd_CreateCoShares, "EXAMPLE TRADING LIMITED", {}, Sub(f)
                                                                                          RegisterJobTests.AddShareholder(f)
                                                                                          f.rbtn_Add.InvokeOnClick()
                                                                                      End Sub, steps.ToArray())
        Dim saved As DataTable = Dac.ExecuteDataTable("SELECT j.Forename, j.Surname, o.PersonName FROM coJointShareHoldingNames j INNER JOIN CVOfficers o ON j.Member_No = o.CVOfficerID", Nothing)
        ' The columns come back in order: forename, surname, then the holder's PersonName.
        Assert.Equal({"Anne", "Jones", "Mr John Smith"}, saved.Rows(0).ItemArray.Select(Function(v) CStr(v)))
        Assert.True(joint)
    End Sub

    ' Joint holders: Anne Jones and Bob Jones, both picked with Add on a holder's Joint Shareholders dialog, and the
    ' second deleted from it again: the first is still saved as his joint holder when the dialog closes.
    <Fact>
    Public Sub JointHolderStaysWhenAnotherOfTheSameSurnameIsDeleted()
        Dim kept As String = Nothing
        Dim steps As List(Of RegisterJobTests.DialogStep) = RegisterJobTests.Shareholder(Sub(f) f.rbtn_JointShares.InvokeOnClick())
        ' Each person goes in at index 1, so Anne, inserted last, comes before Bob. The two Adds
        ' therefore create Anne first and then Bob.
        For Each forename As String In {"Bob", "Anne"}
            steps.InsertRange(1, RegisterJobTests.NewPerson(forename, "Jones", Sub(f)
                                                                              End Sub))
        Next
        ' After two selections, row 0's name is kept. Row 1 is clicked and removed, which the
        ' Delete/Yes reply confirms, and then the dialog is closed.
        steps.Add(RegisterJobTests.InForm(Of FrmJointShare)(Sub(f)
                                                                f.btn_JSHSelect.PerformClick()
                                                                f.btn_JSHSelect.PerformClick()
                                                                kept = f.grd_JointShareHolders.GetRow(0).Cells("Named").Text
                                                                ' ClickCell needs a column index, which is read from
                                                                ' the DataGridView inside the grid.
                                                                Dim view As DataGridView = f.grd_JointShareHolders.Controls.OfType(Of DataGridView).First()
                                                                GridClicks.ClickCell(f.grd_JointShareHolders, 1, view.Columns("Named").Index, {&H201, &H202})
                                                                f.btn_RemoveJointName.PerformClick()
                                                                f.btn_Close.PerformClick()
                                                            End Sub))
        ' One selection step for each JSHSelect press; each picks the first row whose Name is
        ' Jones.
        For i As Integer = 1 To 2
            steps.Add(RegisterJobTests.InForm(Of FrmSelection)(Sub(f)
                                                                   Dim names As List(Of String) = f.GRDSelection.GetRows().Select(Function(r) CStr(r.Cells("Name").Value)).ToList()
                                                                   GridClicks.ClickCell(f.GRDSelection, names.IndexOf("Jones"), 0, {&H201, &H202})
                                                                   f.bt_Select.PerformClick()
                                                               End Sub))
        Next
        ' AddShareholder, then one Add for each of the two new persons.
        m_Register.AddClient(m_Register.m_List.dd_CreateCoShares, "EXAMPLE TRADING LIMITED", {"Delete", "Yes"}, Sub(f)
                                                                                                     RegisterJobTests.AddShareholder(f)
                                                                                                     f.rbtn_Add.InvokeOnClick()
                                                                                                     f.rbtn_Add.InvokeOnClick()
                                                                                                 End Sub, steps.ToArray())
        Dim saved As DataTable = Dac.ExecuteDataTable("SELECT Forename, Surname FROM coJointShareHoldingNames", Nothing)
        ' Exactly one row may remain, and its forename and surname must equal the kept name.
        Assert.Equal({kept}, saved.Rows.Cast(Of DataRow).Select(Function(r) Trim(r(0) & " " & r(1))))
    End Sub

    ' Joint holders: with the fields cleared after the first stored holder was made current, Delete twice,
    ' answered Yes, takes both stored holders out, and they are gone from the database when the dialog closes.
    <Fact>
    Public Sub JointHoldersDeletedAfterClearAreGoneWhenTheDialogCloses()
        ' Seeds two joint holders directly for company 1 and member 2, without using the register.
        For Each name As String In {"'Anne', 'Jones'", "'Bill', 'Brown'"}
            Dac.ExecNonQuery("INSERT INTO coJointShareHoldingNames (Company_No, Member_No, Forename, Surname, Corporate, FK_RefNo) VALUES (1, 2, " & name & ", 0, 0)")
        Next
        ' The dialog is opened on the same company and member as the seeded rows, so it loads
        ' both.
        Using f As New FrmJointShare With {.CompanyID = 1, .OfficerKey = 2}
            RegisterJobTests.Driving(RegisterJobTests.Replies("Delete", "Yes"), Sub() f.ShowDialog(),
                                     RegisterJobTests.InForm(Of FrmJointShare)(Sub(d)
                                                                                   ' Clear runs first. Each Remove after it is
                                                                                   ' confirmed by the Delete/Yes reply, and Close
                                                                                   ' writes the result.
                                                                                   d.btn_ClearJointName.PerformClick()
                                                                                   d.btn_RemoveJointName.PerformClick()
                                                                                   d.btn_RemoveJointName.PerformClick()
                                                                                   d.btn_Close.PerformClick()
                                                                               End Sub))
        End Using
        ' Both seeded rows must be gone after the dialog closes.
        Assert.Equal(0, CInt(Dac.ExecuteDataTable("SELECT COUNT(*) FROM coJointShareHoldingNames", Nothing).Rows(0)(0)))
    End Sub

    ' Transfers: the transferring holder's lot of -20 is linked to the holder the shares went to, as that
    ' holder's lot of 20 is linked to him.
    <Fact>
    Public Sub TransferredLotIsLinkedToTheOtherHolder()
        ' Runs the whole transfer test in this same database, including its asserts, to create the
        ' two lots.
        TransferShowsOnBothHolders()
        ' Sorted by NumberofShares, row 0 is the -20 lot and row 1 is the 20 lot.
        Dim lots As DataTable = Dac.ExecuteDataTable("SELECT Member_No, lLinkedmember FROM CoShareAllotment WHERE Method = 1 ORDER BY NumberofShares", Nothing)
        ' Each lot's linked member must be the other lot's member, checked in both directions.
        Assert.Equal(lots.Rows(1)("Member_No"), lots.Rows(0)("lLinkedmember"))
        Assert.Equal(lots.Rows(0)("Member_No"), lots.Rows(1)("lLinkedmember"))
    End Sub

End Class
