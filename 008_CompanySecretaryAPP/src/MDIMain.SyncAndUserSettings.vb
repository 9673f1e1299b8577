Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports Janus.Windows.Schedule
Imports System.IO
Imports System.Xml.XPath
Imports System.ServiceModel
Imports System.ServiceModel.Description

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

#Region " --- Practice Manager Synch Routines --- "


#Region " --- Synchronisation routine --- "
    Public Sub RefreshUser()
        Dim bOpen As Boolean = False

        'If the m_UpdateSignal is true then an update to the update status database table has been detected.
        'We then call the update dialog form with the UpgradeFlag property set, to stop and offer an upgrade (1)
        'or to simply message and then continue (0).
        If m_UpdateSignal Then
            'Ensure we only instance the form once - the call is called on a timered basis
            If frmShowUpdateDialog Is Nothing Then
                frmShowUpdateDialog = New frmUpdateDialog
            End If
            If m_ISetTheUpdateSignal = False Then
                'Offer the upgrade
                frmShowUpdateDialog.UpgradeFlag = 1
            Else
                'Show a message dialog and continue - the update has been applied by another workstation
                frmShowUpdateDialog.UpgradeFlag = 0
            End If

            frmShowUpdateDialog.ShowDialog()
        End If

        ' Get all my tasks
        Dim refreshtab As DataTable = ClientManager_BLL.clsTaskManager.GetTasksForUser

        'The sidebar shows data for tasks specific to today.
        SetupTodaysSideBar(refreshtab)

        'The go for deadlines approaching for any task
        SetDeadlines(refreshtab, False)
        'set the unassigned tasks go for today
        SetUnassigned(refreshtab, False)

        SetPanelHeaders()
        pnl_Today.Visible = True
        pnl_Unassinged.Visible = True

        'Set reminders as required
        Dim bFound As Boolean = False
        For Each App As ScheduleAppointment In shd_Today.Appointments
            If App.GetValue("Dismissed") = False Then
                If App.StartTime > Now.Add(clsTaskManager.GetAppointmentReminderTimespan(App.GetValue("Reminder"))) Then
                    App.Reminder.ReminderInterval = clsTaskManager.GetAppointmentReminderTimespan(App.GetValue("Reminder"))
                    If App.Reminder.ReminderInterval > New TimeSpan(0, 0, 0) Then
                        App.Reminder.Enabled = True
                    Else
                        App.Reminder.Enabled = False
                    End If
                Else
                    bFound = True
                End If
            End If
        Next

        If bFound = True Then
            If COSEC_License.Active = True OrElse CM_License.Active = True Then
                'Show the reminder form - if it's required
                If m_ReminderForm Is Nothing Then
                    m_ReminderForm = New ReminderForm
                    bOpen = False
                Else
                    bOpen = True
                End If

                m_ReminderForm.TheSchedule = Me.shd_Today
                m_ReminderForm.BringToFront()

                If bOpen = False Then
                    Dim frmReminder As ReminderForm = m_ReminderForm
                    frmReminder.ShowDialog()
                    frmReminder.Dispose()
                End If
                m_ReminderForm = Nothing
            End If
        End If

    End Sub

    Public Sub MergeData(ByVal Mergeset As DataTable)
        Try
            'Send mergset to Task screens and updates all listviews etc
            'Then update the today screen data and the sidebar.
            If Date.Today > shd_Today.MinDate Then
                RefreshUser()
            Else

                Mergeset.TableName = "MergeSet"

                'don't bother trying to merge if there is no data currently in the today table
                If Not dtToday Is Nothing Then

                    For Each Row As DataRow In Mergeset.Rows

                        If NzString(Row("Staff"), "") = ClientManager_BLL.ClsUser.sUserName Then
                            ' ''if the user is me
                            Dim dteSnoozetime As Nullable(Of Date) = NzDate(Row("Snoozetime"), #12:00:00 AM#)
                            Dim dteToday As Date = Date.Today.Add(New TimeSpan(23, 59, 59))
                            Dim bShowSnoozedTask As Boolean? = Nothing

                            ' '' Check whether the task has been snoozed
                            If dteSnoozetime Is Nothing Then
                                bShowSnoozedTask = Nothing
                            Else
                                bShowSnoozedTask = (dteSnoozetime <= dteToday)
                            End If

                            'If the taks has not been marked as snoozed for today, add it to dttoday
                            'Or if the task has been completed or deleted, remove all display references to it
                            If bShowSnoozedTask Then

                                ' Only show tasks which have a deadline date (which may be future).
                                Dim dteTaskDeadline As Nullable(Of Date) = NzDate(Row("DeadlineDate"), #12:00:00 AM#)
                                If Not dteTaskDeadline.Equals(#12:00:00 AM#) Then

                                    Dim rExistingRow As DataRow = dtToday.Rows.Find(Row("RefNo"))

                                    If rExistingRow Is Nothing Then
                                        'The task isn't in the dttoday table and needs to be added if it's not deleted

                                        If IsDBNull(Row("DeletedTimeStamp")) Then
                                            dtToday.ImportRow(Row)
                                        End If
                                    Else
                                        'The task is already in the dttoday table.
                                        'If it's deleted, remove everything to do with it.
                                        Dim App As ScheduleAppointment = shd_Today.GetAppointment(rExistingRow)

                                        If Not IsNothing(App) Then
                                            If IsDBNull(Row("DeletedTimeStamp")) Then
                                                'If the task has no end time, or it ends before the deadline, give it a 15 minute block
                                                If NzDate(Row("EndTime"), #12:00:00 AM#) = #12:00:00 AM# OrElse _
                                                                                NzDate(Row("Endtime"), #12:00:00 AM#) < CDate(Row("Deadlinedate")) Then
                                                    App.Move(CDate(Row("DeadlineDate")), CDate(Row("Deadlinedate")).AddMinutes(15))
                                                Else
                                                    App.Move(CDate(Row("DeadlineDate")), CDate(Row("Endtime")))
                                                End If
                                                App.SetValue("Deadline", NzString(Row("Deadline"), ""))
                                                App.Description = NzString(Row("Note"), "")
                                                App.SetValue("Staff", NzString(Row("Staff"), ""))
                                                App.Text = NzString(Row("Subject"), "")

                                                If App.StartTime > Now Then
                                                    App.Reminder.ReminderInterval = clsTaskManager.GetAppointmentReminderTimespan(Row("Reminder"))
                                                    If App.Reminder.ReminderInterval > New TimeSpan(0, 0, 0) Then
                                                        App.Reminder.Enabled = True
                                                    Else
                                                        App.Reminder.Enabled = False
                                                    End If
                                                End If


                                            Else
                                                m_SyncSignal = True
                                                shd_Today.Appointments.Remove(App)
                                                m_SyncSignal = False
                                            End If
                                        Else
                                            If Not IsDBNull(Row("DeletedTimeStamp")) Then
                                                dtToday.Rows.Remove(rExistingRow)
                                            End If


                                        End If

                                    End If
                                End If
                            End If

                        End If
                    Next

                    'unassigned tasks
                    SetUnassigned(Mergeset, True)

                    ''due tasks
                    SetDeadlines(Mergeset, True)

                    'set task dock labels
                    SetPanelHeaders()

                    ' now redraw the object
                    shd_Today.Refresh()

                Else
                    RefreshUser()

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & vbNewLine & ex.StackTrace)
        End Try

    End Sub

    Public Sub [SYNC]()
        If Not SyncWorker.IsBusy Then
            SyncTimer.Enabled = False ' Don't want an event while we're processing this one
            SyncWorker.RunWorkerAsync()
        End If
    End Sub

    Public Sub SYNC_ENABLED(ByVal bSwitch As Boolean)

        'Hold up control will not go further until the synchronisation routine has finished
        Do Until SyncWorker.IsBusy = False
            Application.DoEvents()
        Loop

        If SyncTimer.Enabled <> bSwitch Then SyncTimer.Enabled = bSwitch

    End Sub

#End Region


#Region " --- Synchronisation methods --- "

    ' This is where you fetch the data to be synchronised - in this case, all tasks modified since the last read
    Private Sub SyncWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SyncWorker.DoWork
        Dim dteLastRead As Date = m_TasksLastRead
        Dim dteReadTime As Date = Date.Now
        m_MergeSet = clsTaskManager.GetTaskSyncSet(dteLastRead)
        m_TasksLastRead = dteReadTime
    End Sub

    'merge the changes that have been applied to the mergeset on the server
    Private Sub SyncWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SyncWorker.RunWorkerCompleted
        Try
            ' No data returned from DB (or else nothing changed in the given limit), so dump out here.
            If m_MergeSet Is Nothing Then
                Exit Try
            End If
            MergeData(m_MergeSet.Copy) 'use a copy so you can keep referring to it after updating the data source.
            If m_TasksLoaded Then
                frmShowTasks.MergeData(m_MergeSet.Copy)
            End If
            m_MergeSet = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DATA SYNC")
        Finally
            SyncTimer.Enabled = True
        End Try
    End Sub

    Private Sub SyncTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncTimer.Tick
        SYNC() 'The synchroniser - checks for changes to tables and updates the client accordingly.
    End Sub

#End Region

#End Region

    Private Sub shd_Today_EditingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentCancelEventArgs) Handles shd_Today.EditingAppointment
        e.Cancel = True
        EditAppointment(e.Appointment)
    End Sub

    Private Sub bst_Users_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bst_Users.Click
        'save settings on next  click off
        bsaveusersetting = True
        SetupMySettingsBackstage()
    End Sub

#Region " User Settings "


    Private Sub btn_User_Password_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_User_Password.Click
        Dim frmChangePwd As New frmPasswordChange
        frmChangePwd.User = ClientManager_BLL.ClsUser.SystemUser
        frmChangePwd.ShowDialog()
        frmChangePwd.Dispose()
    End Sub

    Private Sub btn_UserOptionsSave_Click(sender As System.Object, e As System.EventArgs) Handles btn_UserOptionsSave.Click
        UserOptionsToClass()
        If clsUser.SystemUser.Dirty Then clsUser.SystemUser.Save()
        SaveUsersWhoCanViewMyDiary()
    End Sub

    Private Function UserOptionsToClass() As Boolean
        Dim clsSysUser As ClientManager_BLL.clsSystemUser = ClientManager_BLL.ClsUser.SystemUser


        With clsSysUser

            If rb_User_Tasks.Checked Then
                .TypeOfBar = 1
            ElseIf rb_User_Billing.Checked Then
                .TypeOfBar = 2
            ElseIf rb_User_Timesheets.Checked Then
                .TypeOfBar = 3
            ElseIf rb_User_Reports.Checked Then
                .TypeOfBar = 4
            ElseIf rb_User_Comms.Checked Then
                .TypeOfBar = 5
            Else
                .TypeOfBar = 0
            End If

            .TaskList = cb_User_TodaysTasks.Checked
            .Notes = cb_User_NotesTree.Checked
            .NoteNumber = tb_User_NotesNum.Text
            .DefaultComm = cbo_User_CommType.SelectedItem
            .DefaultCommInOut = cbo_User_CommDirection.SelectedItem
            .DefaultCommStatus = cbo_User_CommStatus.SelectedValue
            .Print_Options = cb_User_Printer.Checked

            If cb_User_rdo_StartNow.Checked Then
                .Search = 0
            ElseIf cb_User_rdo_Workflow.Checked Then
                .Search = 1
            End If

            If cb_User_rdo_Friday.Checked Then
                .DayShift = 2
            Else
                .DayShift = 0
            End If


            .OpenspaceUsername = tb_OSUsername.Text
            .OpenspacePassword = tb_OSPassword.Text

        End With

    End Function

    Private Function UserOptionsPopulateCombos()
        cbo_User_CommStatus.DataSource = clsOptionsManager.GetLookupList("SCS")
    End Function
#End Region

#Region " Policy & CM+ & Office Settings "


    Private Sub bt_Registration_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Registration.Click
        FrmReg.ShowDialog()
        FrmReg.Dispose()
        ClientManager_BLL.ClsConfig.Refresh()
    End Sub

#End Region

    Private Sub Ribbon1_HelpButton_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon1.Click
        Help.ShowHelp(Me, sHelpFile, HelpNavigator.TableOfContents)
    End Sub

#Region "Grid for Deadlines appointments"

    Private Sub grd_Deadlines_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Deadlines.DoubleClick
        If Not grd_Deadlines.Row < 0 Then
            If grd_Deadlines.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then

                Dim tsk As New frmTask
                m_ApproachingIndex = grd_Deadlines.CurrentRow.RowIndex
                Dim currenttask As absTask = clsTaskManager.GetInstanceOf("Event")
                currenttask.Load(grd_Deadlines.CurrentRow.Cells("RefNo").Value)
                tsk.Task = currenttask

                tsk.ClientID = NzString(grd_Deadlines.CurrentRow.Cells("ClientID").Value, "")
                tsk.ClientRefNo = NzLong(grd_Deadlines.CurrentRow.Cells("ClientNo").Value, 0)
                tsk.Name = NzString(grd_Deadlines.CurrentRow.Cells("ClientName").Value, "")

                tsk.ShowDialog()
                tsk.Close()
                tsk.Dispose()

                SYNC()

                ' reset current index ...

                MoveToLastDeadlineRow()

            End If

        End If
    End Sub

    Private Sub MoveToLastDeadlineRow()

        'reset m_Approaching and make sure that it is not out of range when deleting 
        If m_ApproachingIndex > grd_Deadlines.RowCount - 1 Then
            If grd_Deadlines.RowCount > 0 Then
                m_ApproachingIndex = grd_Deadlines.RowCount - 1
            Else
                m_ApproachingIndex = 0
            End If
        End If

        If grd_Deadlines.RowCount > 0 Then
            grd_Deadlines.Row = m_ApproachingIndex
        End If

    End Sub

    Private Sub grd_Deadlines_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_Deadlines.FormattingRow
        Dim iWarn As Long = Checkcellwarn(e.Row.Cells("DeadlineDate"))
        Dim myformat As New Janus.Windows.GridEX.GridEXFormatStyle
        myformat = GetFormatStyleWarning(iWarn)
        For Each myCell As Janus.Windows.GridEX.GridEXCell In e.Row.Cells
            myCell.FormatStyle = myformat
        Next
    End Sub

#Region "change grid to red if within 28 days"

    Private Function Checkcellwarn(ByVal cCell As Janus.Windows.GridEX.GridEXCell) As Integer
        If Not IsDBNull(cCell.Value) Then
            If IsDate(cCell.Value) Then
                Dim myNow As DateTime = DirectCast(cCell.Value, DateTime)
                If myNow < Now Then
                    Return 3
                ElseIf myNow.Date.AddDays(-23) < Now Then
                    Return 1
                ElseIf myNow.AddDays(-28) > Now Then
                    Return 0
                End If
            End If
        End If
    End Function

    Private Function GetFormatStyleWarning(ByVal iStyle As Integer) As Janus.Windows.GridEX.GridEXFormatStyle
        Dim myformatstyle As New Janus.Windows.GridEX.GridEXFormatStyle

        Select Case iStyle
            Case 1 'Amber warning
                myformatstyle.ForeColor = Color.OrangeRed
            Case 2
                myformatstyle.ForeColor = Color.Black
            Case 3
                myformatstyle.ForeColor = Color.Red
            Case 0
                'use default   
        End Select
        Return myformatstyle
    End Function

    Private Sub grd_Deadlines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Deadlines.Click
        ChangeDeadlinesSelectedColour()
    End Sub

    Private Sub ChangeDeadlinesSelectedColour()
        If Not grd_Deadlines.Row < 0 AndAlso Not grd_Deadlines.CurrentRow Is Nothing Then
            Dim warn As Long = Checkcellwarn(grd_Deadlines.CurrentRow.Cells("DeadlineDate"))
            grd_Deadlines.SelectedFormatStyle.ForeColor = GetFormatStyleWarning(warn).ForeColor
        Else
            grd_Deadlines.SelectedFormatStyle.ForeColor = System.Drawing.Color.Black

        End If
    End Sub
#End Region
#End Region

#Region "backup restore"
    Private Sub bt_FullBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_FullBackup.Click
        Launchbackup(0)

    End Sub
    Public Sub Launchbackup(ByVal itype As Integer)

        ' 0 = full whole database
        '1 = full restore whole database
        '2 invalid
        '3 = restore templates
        '4 invalid
        '5 = restore merges
        '6 = backup templates
        '9 = backup complete database
        '10 = backup merges.

        Dim tsktF As Boolean = SyncTimer.Enabled
        Do Until SyncWorker.IsBusy = False
            Application.DoEvents()
        Loop

        'this is called to set all the database object to nothing.
        'this then stops any problems with files being in use when being overwritten
        oClientStoreBLL.ClosePermconnection()
        GC.Collect()

        Dim exepath As String = GetSetting("CM+", "Controls", "exePath", "")
        ShellandWait(sCatPath(exepath, "PMBackup.exe"), CStr(itype))
        SyncTimer.Enabled = tsktF

    End Sub
    Private Sub bt_FullRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_FullRestore.Click

        'do not need the lock file as it was set up with the original database
        clsSystemManager.CloseLock(m_Stream, eLockType.loc)

        Launchbackup(1)
        If oClientStoreBLL.IsUpgradeRequired Then
            clsSystemManager.RemoveAllLocks(eLockType.upg)

            If IO.File.Exists(sCatPath(cmdbPath, "cmdbupgrade.exe")) Then

                'Upgrade the system
                LaunchUpgrade(cmdbPath)


                'Restart so that we reconnect to the database with the new format.
                Me.Close()
            End If
        Else
            bt_StatusLogin.InvokeOnClick()
        End If

    End Sub

    Private Sub bt_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Backup.Click
        If opt_BackupTemplate.Checked Then
            Launchbackup(6)
        ElseIf opt_BackupMerged.Checked Then
            Launchbackup(10)
        Else
            Launchbackup(9)
        End If
    End Sub

    Private Sub bt_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Restore.Click
        If opt_RestoreTemplate.Checked Then
            Launchbackup(3)
        ElseIf opt_RestoreMerged.Checked Then
            Launchbackup(5)
        Else
            Launchbackup(11)
        End If
    End Sub

    Private Sub BackstageTab1_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles BackstageTab1.Click
        PopulateHistoryDetails()
    End Sub
#End Region

    Private Sub btn_UserDescriptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UserDescriptions.Click
        Dim frm As New frmDescriptionsWithUserCode
        frm.Text = "Timesheet Descriptions for " & clsUser.SystemUser.Name
        frm.LabelCaption = "Please enter a description"
        frm.ValueCaption = "Timesheet Description"
        frm.ShowDialog()
        frm.Dispose()
    End Sub

#Region "Users to see my diary"

    Private Sub FillOtherUsers()

        Dim numPeople As Long = 0
        clb_User_OtherUsers.Items.Clear()

        'populate the names that can be chosen
        m_DiaryList = ClientManager_BLL.AssignedToItems.PopulatedList

        'populate my allowed
        'allowed items are all users that the current user has chosen to allow see their diary
        'if all is chosen then the first item name is "ALL" then a null reference is passed in code
        'if the all is not in the list then we can check which other users are acciable to view the diary

        'go for number of items -2 (minus 1 for the all and then 1 as a count)
        numPeople = m_DiaryList.Count - 2

        If numPeople >= 0 Then
            ReDim m_ATU(numPeople)
        Else
            m_ATU = Nothing
        End If

        numPeople = 0
        For Each item As ClientManager_BLL.AssignedToItem In m_DiaryList
            'go through each assinged to user then create a new userwhocan see obect
            ' the users whose diaries have been selected will have a boolean set to true
            If clsUser.SystemUser.RefNo <> item.Refno Then
                'dont incude the current user - thay ofcourse can see their own Diary
                m_ATU(numPeople) = New UserWhoCanSeeMyDiary
                With m_ATU(numPeople)
                    .Code = item.Code
                    .Name = item.Name


                    ' 0 = all users can view my diary
                    ' so therefore, if all users can view my diary - we mark all of them as visible
                    ' otherwise we go through the diaries that we can view and if they are
                    'linked to the current user we set the checkbox to visible
                    If clsUser.SystemUser.RefNo = 0 Then
                        'set to true and just move on.
                        .OChecked = True
                    Else
                        'checked if the user is in the allowed list
                        .OChecked = IIf(clsUser.SystemUser.UserWhoCanSeeMyDiary.Find(AddressOf item.Contains) IsNot Nothing, True, False)
                    End If
                    ''set the new checked state to equal the old.
                    .NChecked = .OChecked

                    'now add item to dispay list
                    'this will return the index number in the array that the checkbox is attached to
                    'it is all that is needed to find out if it has been selected by the user
                    clb_User_OtherUsers.Items.Add(item.Name, m_ATU(numPeople).OChecked)
                End With
                numPeople += 1

            End If
        Next

        'there are now an array of items in m_atu
        'If the new check is different from the oldchecked then we know that we need to save
        'from the current user. He has chosen to turn on or off the item.
        'it always will save all settings for that user without deleting the other user settings.
    End Sub

    Private Sub SaveUsersWhoCanViewMyDiary()
        'to save any changes which have been made to the profile. 
        'We go through each item to see if there is a change.
        'If there is we check to see if the item has already been added to the Allowed items
        'If it has, then we know that it has been turned off so we therefore need to delete the user
        'from the db.
        'If the item does not exist in the allowed items list then we know that it has been turned on 
        'and therefore we can add the user to the list and add it to the db
        Dim sfind As clsAllowedDiaryUser

        If Not m_ATU Is Nothing Then
            For Each item As UserWhoCanSeeMyDiary In m_ATU
                'if the current items own values have changed then we need to look at the change and if there has been one
                'sort it out in the db and the allowed items list.
                If item.NChecked <> item.OChecked Then
                    sfind = clsUser.SystemUser.UserWhoCanSeeMyDiary.Find(AddressOf item.Match)

                    If Not sfind Is Nothing Then
                        'we have to delete the name from the list
                        'in this case the name has been found in the existing allowed list.
                        'so we can delete both directions of the link
                        If item.NChecked = False Then
                            clsOptionsManager.DeleteAllowedDiaryUserFromDatabase(sfind)
                            clsUser.SystemUser.UserWhoCanSeeMyDiary.Remove(sfind)
                            'now there is no longer a link between the owner and the allowed code values are the same as one another.
                            item.OChecked = item.NChecked
                        End If
                    Else
                        If item.NChecked = True Then
                            'we have to add this name to both the list and the allowed in the db

                            'create new item
                            Dim tmp As New clsAllowedDiaryUser
                            With tmp
                                .OwnerCode = clsUser.sUserCode
                                .AllowedName = item.Name
                                .AllowedCode = item.Code
                                .Save()
                            End With

                            clsUser.SystemUser.UserWhoCanSeeMyDiary.Add(tmp)
                            item.OChecked = item.NChecked
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub clb_User_OtherUsers_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clb_User_OtherUsers.ItemCheck
        If Not m_Loading Then m_ATU(e.Index).NChecked = e.NewValue
    End Sub

#End Region

    Private Sub Panel2_Leave(sender As System.Object, e As System.EventArgs) Handles Panel2.Leave
        If Not m_bFormClosed Then
            SaveLoggedOnUserMySettings()
            bsaveusersetting = False
        End If
    End Sub

    ''' <summary>
    ''' Get the update status from the web service. The format is that there are two sister arrays denoted by '|'.
    ''' The first array contains the product code and the seconds array contains the most recent upgrade/update.
    ''' </summary>
    Private Function GetBuildNumber(ByVal sCheckProduct As String) As Long
        Dim webService As New CheckForUpdate.Service1SoapClient("Service1Soap", _
                                               "http://www.registration-service.example/wsregister/submitregistration.asmx")

        Dim sx() As String
        Dim rx() As String
        Dim lBuildNumber As Long = 0

        Dim sArrays() As String

        Try
            sArrays = Split(webService.GetBuildNumbers, "|")
        Finally
            CloseWebService(webService)
        End Try
        sx = Split(sArrays(0).ToString.ToLower, "^")
        rx = Split(sArrays(1), "^")

        Dim sPrm As String = sCheckProduct.ToLower
        For i As Integer = 0 To UBound(sx)
            If sx(i) = sPrm Then
                lBuildNumber = CLng(Val(rx(i)))
                Exit For
            End If
        Next
        Return lBuildNumber
    End Function
    Private Sub CloseWebService(ByVal webService As CheckForUpdate.Service1SoapClient)
        If webService.State = CommunicationState.Faulted Then
            webService.Abort()
        Else
            webService.Close()
        End If
    End Sub
    Private Function GetWebRegistrationDetails(ByVal iProduct As Int16, ByVal sExpireDate As String) As Boolean
        Try
            Dim webService As New CheckForUpdate.Service1SoapClient("Service1Soap", _
                                                   "http://www.registration-service.example/wsregister/submitregistration.asmx")
            Dim s As String
            Dim iHigh As Int32

            s = webService.GetRegistrationDetails(ClientManager_BLL.ClsConfig.UserID, "9999", _
                                       ClientManager_BLL.ClsConfig.Password, "2010")
            If InStr(1, s, "faultstring") > 0 Then Return False
            If s = "||||||||" Then Return False
            If InStr(1, s, "InvalidLogOnDetails") > 0 Then Return False
            If s = "InvalidLogOnDetails" Then Return False


            ' whether it is multiple
            Dim rRes() As String = Split(s, "|")
            If InStr(1, rRes(2), "^") Then
                Dim rProd() As String = Split(rRes(2), "^")
                Dim rExpire() As String = Split(rRes(7), "^")
                If InStr(1, s, "^") > 0 Then
                    iHigh = UBound(rProd)
                End If
                For i As Int32 = 0 To iHigh
                    If rProd(i) = iProduct Then
                        If sExpireDate = "" Then
                            GetWebRegistrationDetails = True
                        ElseIf Convert.ToDateTime(sExpireDate) <= Convert.ToDateTime(rExpire(i)) Then
                            GetWebRegistrationDetails = True
                        End If
                    End If
                Next
            Else
                If rRes(2) = iProduct Then
                    If Convert.ToDateTime(sExpireDate) <= Convert.ToDateTime(rRes(7)) Then Return True
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
