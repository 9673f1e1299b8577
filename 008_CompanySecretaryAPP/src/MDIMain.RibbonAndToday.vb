' Runs the main MDI window's ribbon navigation, the login step and the "Today" side panels. The
' ribbon handlers first check the timesheet view and can cancel a switch. SetForm then hides the
' child form of the previous tab and creates, refreshes and maximizes the form for the new tab,
' recording it in m_CurrentForm. Showlogin builds fClientManager after a successful login, or
' shows the update dialog and closes. RefreshSidePanels reads one task table and feeds it to the
' schedule, the deadlines grid and the unassigned grid; SetPanelHeaders then counts their rows,
' and ClearDownToday undoes all of this. Appointment moves, resizes and edits are saved through a
' task object and followed by SYNC, with m_NoShowReminder holding back reminder popups meanwhile.
Imports ClientManager_BLL

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

#Region " Declarations "
#End Region

#Region " Ribbon "

    ''' <summary>
    ''' Records the tab that was active when the backstage view opened and blanks the caption of
    ''' that tab's child form if the form exists. For the timesheet key, an invalid timesheet shows
    ''' a message and cancels the opening. Otherwise the history, software settings and presenter
    ''' details are reloaded.
    ''' </summary>
    Private Sub Ribbon1_BackstageOpening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ribbon1.BackstageOpening
        ' The Select below matches on the tab's Name, while the timesheet check further down
        ' compares the tab's Key, so the two tests read different properties.
        Me.m_LastSelectedTab = Ribbon1.SelectedTab.Name
        Select Case m_LastSelectedTab
            Case "rbtTimesheets" : If (frmShowTimesheets IsNot Nothing) Then frmShowTimesheets.Text = ""
            Case "rbtClients" : If (frmShowClient IsNot Nothing) Then frmShowClient.Text = ""
            Case "rbt_Tasks" : If (frmShowTasks IsNot Nothing) Then frmShowTasks.Text = ""
            Case "rbtBilling" : If (frmShowBillings IsNot Nothing) Then frmShowBillings.Text = ""
            Case "ribTab_Reports" : If (frmShowReports IsNot Nothing) Then frmShowReports.Text = ""
            Case "rtabCommunications" : If (frmShowCommunications IsNot Nothing) Then frmShowCommunications.Text = ""
        End Select
        If Ribbon1.SelectedTab.Key = "lanviRiasheets" Then
            frmShowTimesheets.cboView.ComboBox.Focus()
            If Not frmShowTimesheets.ValidTimesheets Then
                MessageBox.Show("The current timesheet is invalid.", "Timesheet Validation", MessageBoxButtons.OKCancel)
                ' Cancelling keeps the backstage closed, so the history and settings reloads below
                ' are skipped for an invalid timesheet.
                e.Cancel = True
            Else
                PopulateHistoryDetails()
                PopulateSoftwareSettings()
                ReadPresenterDetails()
            End If
        Else
            PopulateHistoryDetails()
            PopulateSoftwareSettings()
            ReadPresenterDetails()
        End If

    End Sub

    ''' <summary>
    ''' Guards only the act of leaving the timesheet view. When m_CurrentForm is Timesheets and the
    ''' form exists, an invalid timesheet cancels the change. SelectedTabChanged and SetForm then
    ''' never run for that attempt.
    ''' </summary>
    Private Sub Ribbon1_ChangingSelectedTab(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.TabCancelEventArgs) Handles Ribbon1.ChangingSelectedTab
        If m_CurrentForm = CurrentView.Timesheets AndAlso Not frmShowTimesheets Is Nothing Then
            frmShowTimesheets.cboView.ComboBox.Focus()
            If Not frmShowTimesheets.ValidTimesheets Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Ribbon1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.TabEventArgs) Handles Ribbon1.SelectedTabChanged
        ' The first selection has no previous tab, so SetForm is not called and no child form is
        ' shown until a real switch happens.
        If Not e.PreviousTab Is Nothing Then SetForm(e.Tab.Name, e.PreviousTab.Name)
    End Sub

    ''' <summary>
    ''' Works in two steps: it hides the previous tab's form, then shows the new one. An empty
    ''' PreviousTabName skips both steps. "RibbonTab3" and "KeyReports" appear only in the hide
    ''' list, so those names never show a form. A TabName that matches no case leaves m_CurrentForm
    ''' unchanged.
    ''' </summary>
    Private Sub SetForm(ByVal TabName As String, ByVal PreviousTabName As String)
        'clean up previoustab

        If PreviousTabName <> "" Then
            Select Case PreviousTabName
                Case "rbtClients"
                    ' frmShowClient is hidden and shown here without a Nothing check, unlike the
                    ' other forms, so it must already exist before any tab switch.
                    frmShowClient.Visible = False
                Case "RibbonTab3", "rbt_Tasks"
                    frmShowTasks.Visible = False
                Case "rbtTimesheets"
                    frmShowTimesheets.Visible = False
                Case "rbtBilling"
                    frmShowBillings.Visible = False
                Case "ribTab_Reports", "KeyReports"
                    frmShowReports.Visible = False
                Case "rtabCommunications"
                    frmShowCommunications.Visible = False
            End Select

            'set screen
            Select Case TabName
                Case "rbtClients"
                    m_CurrentForm = CurrentView.Clients
                    frmShowClient.MdiParent = Me
                    frmShowClient.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    ' The ribbon group is visible only while at least one of the two licenses is
                    ' active; the tasks tab applies the same rule.
                    frmShowClient.RibbonGroup5.Visible = (COSEC_License.Active OrElse CM_License.Active)
                    frmShowClient.Show()

                Case "rbtTimesheets"
                    ' Created on the first visit and reused afterwards, so the form keeps its
                    ' state across tab switches until ClearDownToday closes it.
                    If frmShowTimesheets Is Nothing Then frmShowTimesheets = New frmTimesheetGridView
                    m_CurrentForm = CurrentView.Timesheets
                    frmShowTimesheets.MdiParent = Me
                    frmShowTimesheets.WindowState = System.Windows.Forms.FormWindowState.Maximized

                    ' The grid is rebuilt only for a loaded form in Weekly or Custom view, and
                    ' only while fClientManager.TimesheetLayoutChange is set. The current layout
                    ' is saved before the rebuild. The flag is then reset, so each layout change
                    ' triggers one rebuild.
                    If frmShowTimesheets.FormLoaded Then
                        If (frmShowTimesheets.TimesheetView = frmTimesheetGridView.ViewType.Weekly Or frmShowTimesheets.TimesheetView = frmTimesheetGridView.ViewType.Custom) Then
                            If fClientManager.TimesheetLayoutChange Then
                                Dim pStartDate As Date
                                Dim pEndDate As Date
                                pStartDate = frmShowTimesheets.calStartDate.Value
                                pEndDate = frmShowTimesheets.calEndDate.Value
                                frmShowTimesheets.SaveGridLayout()
                                frmShowTimesheets.UpdateViewGrid()
                                fClientManager.TimesheetLayoutChange = False
                            End If
                        End If
                    End If
                    frmShowTimesheets.Show()

                Case "rbt_Tasks"
                    If frmShowTasks Is Nothing Then frmShowTasks = New frmTasks
                    m_CurrentForm = CurrentView.Tasks
                    frmShowTasks.MdiParent = Me
                    frmShowTasks.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    frmShowTasks.RibbonGroup1.Visible = (COSEC_License.Active OrElse CM_License.Active)
                    frmShowTasks.Show()
                    ' m_TasksLoaded only records that the tasks form has been shown;
                    ' ClearDownToday sets it back to False.
                    If m_TasksLoaded = False Then
                        m_TasksLoaded = True
                    End If

                Case "rbtBilling"
                    If frmShowBillings Is Nothing Then frmShowBillings = New frmBillingView
                    'Check if the billingview updates are required
                    If frmShowBillings.FormLoaded Then
                        ' The billing view is rebuilt only when the coordinator's last billed
                        ' timestamp differs from the one the form holds, and only once FormLoaded
                        ' is true.
                        Dim pJobTime As Date = fClientManager.GetLastBilledTimestamp()
                        If frmShowBillings.LastBilledTimestamp <> pJobTime Then
                            frmShowBillings.UpdateBillingView()
                        End If
                    End If
                    m_CurrentForm = CurrentView.Billing
                    frmShowBillings.MdiParent = Me
                    frmShowBillings.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    frmShowBillings.Show()
                    ' Only the billing and reports tabs close the search panel; the other tabs
                    ' leave it as it is.
                    pnl_Search.Closed = True

                Case "ribTab_Reports"
                    If frmShowReports Is Nothing Then frmShowReports = New frmReports
                    m_CurrentForm = CurrentView.Reports
                    frmShowReports.MdiParent = Me
                    frmShowReports.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    frmShowReports.Show()
                    pnl_Search.Closed = True

                Case "rtabCommunications"
                    ' The first visit creates the form. Later visits call RefreshData(0) and
                    ' UpdateDisplay so that returning to the tab shows current data.
                    If frmShowCommunications Is Nothing Then
                        frmShowCommunications = New frmCommunicationsUser
                    Else
                        frmShowCommunications.RefreshData(0)
                        frmShowCommunications.UpdateDisplay()
                    End If
                    m_CurrentForm = CurrentView.Communications
                    frmShowCommunications.MdiParent = Me
                    frmShowCommunications.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    frmShowCommunications.Show()
            End Select
        End If

    End Sub

#End Region

#Region " Log In "

    ''' <summary>
    ''' Shows the login dialog modally. Any result other than Cancel opens the user lock and builds
    ''' the coordinator; if construction throws, the error is shown and the main form closes. On
    ''' Cancel with m_UpdateSignal set, the update dialog is shown first. Its UpgradeFlag is 0 when
    ''' this instance set the signal and 1 otherwise, and the form then closes. Any other Cancel
    ''' simply closes.
    ''' </summary>
    Public Sub Showlogin()

        Dim pFrmLogin As New FrmUserLogin
        pFrmLogin.ShowDialog()
        pFrmLogin.Dispose()

        Application.DoEvents()
        If Not (pFrmLogin.DialogResult = DialogResult.Cancel) Then
            clsSystemManager.OpenLock(m_UserStream, eLockType.usr)

            Try
                fClientManager = New CMCoordinator(ModGlobal.PMDebugVersion, ModGlobal.PMDebugNationality)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Practice Manager Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End Try
            ' This runs only after fClientManager exists, which matters because SetForm reads it
            ' for timesheet layout and billing timestamps.
            SetFormForLoggedInUser(True, False)
        ElseIf m_UpdateSignal Then
            If Me.frmShowUpdateDialog Is Nothing Then Me.frmShowUpdateDialog = New frmUpdateDialog
            If Me.m_ISetTheUpdateSignal Then
                frmShowUpdateDialog.UpgradeFlag = 0
            Else
                frmShowUpdateDialog.UpgradeFlag = 1
            End If
            frmShowUpdateDialog.ShowDialog()
            Application.DoEvents()
            Me.Close()
        Else
            Me.Close()
        End If

    End Sub

#End Region

#Region " Today "

    ''' <summary>
    ''' Sets the owner first, then the working hours, then binds the data. After that it maps the
    ''' task columns onto the schedule and fixes the view to today.
    ''' </summary>
    Private Sub SetupTodaysSideBar(ByVal pDatatable As DataTable)
        SetTodaysOwner()
        SetTodaysWorkingPattern()
        SetTodaysDataSource(pDatatable)

        With shd_Today
            ' "00:15" parses as 15 minutes and becomes the default appointment length.
            .Appointments.DefaultDuration = System.TimeSpan.Parse("00:15")
            .TextMember = "Subject"
            ' DeadlineDate is mapped as the start time, so each task appears at its deadline.
            .StartTimeMember = "DeadlineDate"
            .EndTimeMember = "EndTime"
            .AppointmentsPrefix = String.Empty
            .DescriptionMember = "Note"
            .OwnerMember = "Staff"
            .Interval = 4
            .Date = Date.Today
        End With
    End Sub

    Private Sub SetTodaysOwner()
        With shd_Today
            .MultiOwner = False
            ' Uses a single owner, keyed and named by the logged-in user name. Clearing the owners
            ' first means repeated refreshes never add duplicates. SaveTheAppointment writes the
            ' same name into Staff, so saved appointments stay under this owner.
            Dim pOwner As New Janus.Windows.Schedule.ScheduleAppointmentOwner(ClsUser.sUserName, ClsUser.sUserName)
            .Owners.Clear()
            .Owners.Add(pOwner)
            .DayColumns = 1
            .CurrentOwner = pOwner
        End With
    End Sub

    ''' <summary>
    ''' The working day starts at 08:00 and ends at start plus HoursPerDay plus two hours. For
    ''' example, "07:30" gives 08:00 + 7:30 + 2:00 = 17:30. A value whose leading number is 0 gives
    ''' 10:00. Val reads only the leading number, so "17:30" counts as 17 and is capped to "16:00",
    ''' giving 26 hours from midnight.
    ''' </summary>
    Private Sub SetTodaysWorkingPattern()
        Dim pEndTime As TimeSpan, pStartTime As TimeSpan
        Dim pUserRate As clsUserRate
        ' DayOfWeek converts to 0 for Sunday through 6 for Saturday, and that number selects the
        ' user's rate for today.
        pUserRate = New clsUserRate(ClsUser.SystemUser.Code, CInt(Date.Today.DayOfWeek))
        If Not pUserRate Is Nothing Then
            With shd_Today
                pStartTime = System.TimeSpan.Parse("08:00:00")
                .WorkStartTime = pStartTime
                If (Val(pUserRate.HoursPerDay) > 16) Then pUserRate.HoursPerDay = "16:00"
                If (Val(pUserRate.HoursPerDay) = 0) Then
                    pEndTime = pStartTime
                Else
                    pEndTime = pStartTime.Add(System.TimeSpan.Parse(pUserRate.HoursPerDay))
                End If
                .WorkEndTime = pEndTime.Add(System.TimeSpan.Parse("02:00"))
            End With
        End If
    End Sub

    Private Sub SetTodaysDataSource(ByVal pDatatable As DataTable)
        Dim pTaskColumn(0) As DataColumn
        ' The read time is stamped before the tasks are fetched.
        m_TasksLastRead = Now()
        dtToday = clsTaskManager.GetTodaysTasksForUser(pDatatable)
        If Not (dtToday Is Nothing) Then
            ' RefNo becomes the primary key, so each row is identified by its task reference.
            pTaskColumn(0) = dtToday.Columns("RefNo")
            dtToday.PrimaryKey = pTaskColumn
        End If
        With shd_Today
            .DataSource = dtToday
            .Refresh()
            ' The range is first widened to a broad span and then narrowed to today. This way
            ' neither narrowing assignment sets MinDate past MaxDate, whatever values were left
            ' from an earlier refresh.
            .MinDate = #1/1/1000#
            .MaxDate = #1/1/3000#
            .MinDate = Date.Today
            .MaxDate = Date.Today
        End With
        ' The sync timer is enabled only once today's data is bound.
        SyncTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Without merge, the passed table is filtered by GetTasksUnassigned. With merge, both tables
    ''' are keyed on RefNo and the incoming table is merged into the grid's current table, with
    ''' incoming values overwriting matching rows. The result is filtered again so rows that are no
    ''' longer unassigned drop out. A Nothing table in merge mode refilters the existing
    ''' dtUnassigned. The previously selected row is restored at the end.
    ''' </summary>
    Private Sub SetUnassigned(ByVal pDatatable As DataTable, ByVal pMerge As Boolean)

        If (pMerge = False) Then
            dtUnassigned = ClientManager_BLL.clsTaskManager.GetTasksUnassigned(pDatatable)
        Else
            Dim pTaskColumn(0) As DataColumn, pUnassignedColumn(0) As DataColumn

            If Not (pDatatable Is Nothing) Then
                pTaskColumn(0) = pDatatable.Columns("RefNo")
                pDatatable.PrimaryKey = pTaskColumn
                pDatatable.TableName = "FilteredMerge"
                dtUnassigned = CType(grd_Unassigned.DataSource, DataTable)

                If Not (dtUnassigned Is Nothing) Then
                    pUnassignedColumn(0) = dtUnassigned.Columns("RefNo")
                    dtUnassigned.PrimaryKey = pUnassignedColumn
                    dtUnassigned.TableName = "Unassigned"
                    ' Example: the grid holds RefNo 5 and 7 and the incoming table holds a changed
                    ' 7 and a new 9. After the merge the table holds 5, the updated 7 and 9, and
                    ' the filter below then decides which of them remain.
                    dtUnassigned.Merge(pDatatable, False)
                Else
                    ' When the grid has no table yet, a copy of the incoming table is used, so the
                    ' caller's table is not bound to the grid.
                    dtUnassigned = pDatatable.Copy
                End If
            End If

            If Not (dtUnassigned Is Nothing) Then
                dtUnassigned = ClientManager_BLL.clsTaskManager.GetTasksUnassigned(dtUnassigned)
            End If
        End If

        grd_Unassigned.DataSource = dtUnassigned
        grd_Unassigned.Refresh()
        Call MoveToLastUnassignedRow()
    End Sub

    ''' <summary>
    ''' Follows the same merge-or-replace pattern as SetUnassigned, but filters with
    ''' GetFixedDateTasks and binds the deadlines grid.
    ''' </summary>
    Private Sub SetDeadlines(ByVal pDatatable As DataTable, ByVal pMerge As Boolean)
        If (pMerge = False) Then
            dtAppDeadlines = ClientManager_BLL.clsTaskManager.GetFixedDateTasks(pDatatable)
        Else
            Dim pTaskColumn(0) As DataColumn, pDeadlineColumn(0) As DataColumn

            If Not (pDatatable Is Nothing) Then
                pTaskColumn(0) = pDatatable.Columns("RefNo")
                pDatatable.PrimaryKey = pTaskColumn
                pDatatable.TableName = "FilteredMerge"
                dtAppDeadlines = CType(grd_Deadlines.DataSource, DataTable)

                If Not (dtAppDeadlines Is Nothing) Then
                    pDeadlineColumn(0) = dtAppDeadlines.Columns("RefNo")
                    dtAppDeadlines.PrimaryKey = pDeadlineColumn
                    dtAppDeadlines.TableName = "AppDeadlines"
                    dtAppDeadlines.Merge(pDatatable, False)
                Else
                    dtAppDeadlines = pDatatable.Copy
                End If
            End If

            If Not (dtAppDeadlines Is Nothing) Then
                dtAppDeadlines = ClientManager_BLL.clsTaskManager.GetFixedDateTasks(dtAppDeadlines)
            End If
        End If
        grd_Deadlines.DataSource = dtAppDeadlines
        grd_Deadlines.Refresh()
        Call MoveToLastDeadlineRow()
    End Sub

    ''' <summary>
    ''' Appends a row count to each panel caption only when the count is above zero. Today's count
    ''' covers only rows with a DeadlineDate on the current day, while the other two panels count
    ''' every row in their table.
    ''' </summary>
    Private Sub SetPanelHeaders()
        Dim pSelectClause As String
        Dim pTodayCount As Long = 0
        Dim pDeadlineCount As Long = 0
        Dim pUnassignedCount As Long = 0

        If Not dtToday Is Nothing Then
            If dtToday.Columns.Contains("DeadlineDate") Then
                ' The dates are written inside # delimiters in invariant MM/dd/yyyy form, the
                ' literal format DataTable.Select expressions expect. The window runs from
                ' 00:00:00 to 23:59:59 of today.
                pSelectClause = "Deadlinedate >= #" & Date.Today.ToString("MM/dd/yyyy 00:00:00", System.Globalization.CultureInfo.InvariantCulture) & "# AND  DeadlineDate <= #" & Date.Today.ToString("MM/dd/yyyy 23:59:59", System.Globalization.CultureInfo.InvariantCulture) & "#"
                pTodayCount = dtToday.Select(pSelectClause).Count
                If (pTodayCount > 0) Then
                    pnl_Today.Text = String.Format("Today's Reminders ({0})", pTodayCount)
                Else
                    pnl_Today.Text = "Today's Reminders"
                End If
            Else
                pnl_Today.Text = "Today's Reminders"
            End If
        Else
            pnl_Today.Text = "Today's Reminders"
        End If

        If Not dtUnassigned Is Nothing Then
            pUnassignedCount = dtUnassigned.Rows.Count
            If (pUnassignedCount > 0) Then
                pnl_Unassinged.Text = String.Format("Unscheduled Jobs ({0})", pUnassignedCount)
            Else
                pnl_Unassinged.Text = "Unscheduled Jobs"
            End If
        Else
            pnl_Unassinged.Text = "Unscheduled Jobs"
        End If

        If Not dtAppDeadlines Is Nothing Then
            pDeadlineCount = dtAppDeadlines.Rows.Count
            If (pDeadlineCount > 0) Then
                pnl_Deadlines.Text = String.Format("Approaching Deadlines ({0})", pDeadlineCount)
            Else
                pnl_Deadlines.Text = "Approaching Deadlines"
            End If
        Else
            pnl_Deadlines.Text = "Approaching Deadlines"
        End If
    End Sub

    ''' <summary>
    ''' Tears down the side panels and child forms, keeping m_MDIIsClosing true for the duration.
    ''' Filters are removed before SaveComponentSettings, so the saved grid settings carry no
    ''' filter. Closed forms are set to Nothing so that SetForm recreates them, while the clients
    ''' form is only cleared. Calling SetPanelHeaders with the tables set to Nothing resets the
    ''' captions to their plain text.
    ''' </summary>
    Private Sub ClearDownToday()
        m_MDIIsClosing = True
        grd_Unassigned.RemoveFilters()
        grd_Unassigned.SaveComponentSettings()
        grd_Unassigned.DataSource = Nothing
        shd_Today.Appointments.Clear()
        shd_Today.Owners.Clear()
        shd_Today.DataSource = Nothing
        grd_Deadlines.RemoveFilters()
        grd_Deadlines.SaveComponentSettings()
        grd_Deadlines.DataSource = Nothing

        Ribbon1.SelectedTab = rbtClients
        frmShowClient.dg_Clients.DataSource = Nothing
        frmShowClient.ClearDown()
        If (frmShowTasks Is Nothing = False) Then frmShowTasks.Close() : frmShowTasks = Nothing : m_TasksLoaded = False
        If (frmShowTimesheets Is Nothing = False) Then frmShowTimesheets.Close() : frmShowTimesheets = Nothing
        If (frmShowBillings Is Nothing = False) Then frmShowBillings.Close() : frmShowBillings = Nothing
        If (frmShowReports Is Nothing = False) Then frmShowReports.Close() : frmShowReports = Nothing
        If (frmShowCommunications Is Nothing = False) Then frmShowCommunications.Close() : frmShowCommunications = Nothing
        dtToday = Nothing
        dtUnassigned = Nothing
        dtAppDeadlines = Nothing
        SetPanelHeaders()
        Me.Refresh()
        GC.Collect()
        m_MDIIsClosing = False
    End Sub

#End Region

#Region " Form Events "

    Private Sub grd_Unassigned_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd_Unassigned.DoubleClick
        ' A Row below zero means nothing is selected. Only record rows open the dialog.
        If grd_Unassigned.Row < 0 Then Exit Sub
        If grd_Unassigned.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Dim pForm As New frmTaskUnassigned
            ' The index is remembered so that MoveToLastUnassignedRow can reselect it after SYNC
            ' reloads the grid.
            m_UnassignedIndex = grd_Unassigned.CurrentRow.RowIndex
            Dim pTask As absTask = ClientManager_BLL.clsTaskManager.GetInstanceOf("Event")
            pTask.Load(CType(grd_Unassigned.CurrentRow.Cells("RefNo").Value, Long))
            pForm.Task = pTask
            ' The client fields are passed through NzString and NzLong with "" and 0 as fallbacks.
            pForm.ClientID = NzString(grd_Unassigned.CurrentRow.Cells("ClientID").Value, "")
            pForm.ClientRefNo = NzLong(grd_Unassigned.CurrentRow.Cells("ClientNo").Value, 0)
            pForm.ClientName = NzString(grd_Unassigned.CurrentRow.Cells("ClientName").Value, "")
            pForm.ShowDialog()
            pForm.Close()
            pForm.Dispose()
            SYNC()
            Call MoveToLastUnassignedRow()
        End If
    End Sub

    ''' <summary>
    ''' Clamps the remembered index to the current rows; for example, index 9 with six rows becomes
    ''' 5. With no rows the index becomes 0 and no row is selected.
    ''' </summary>
    Private Sub MoveToLastUnassignedRow()
        If m_UnassignedIndex > grd_Unassigned.RowCount - 1 Then
            If grd_Unassigned.RowCount > 0 Then
                m_UnassignedIndex = grd_Unassigned.RowCount - 1
            Else
                m_UnassignedIndex = 0
            End If
        End If
        If grd_Unassigned.RowCount > 0 Then grd_Unassigned.Row = m_UnassignedIndex
    End Sub

    ''' <summary>
    ''' For ViewSelected, only appointments starting after now get a reminder interval from their
    ''' "Reminder" value, enabled only when the interval is positive. A calendar click is cancelled
    ''' and opens the task dialog instead. Every other add action is cancelled.
    ''' </summary>
    Private Sub shd_Today_AddingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AddAppointmentEventArgs) Handles shd_Today.AddingAppointment
        With e
            Select Case .AddAction
                Case Janus.Windows.Schedule.AddAction.ViewSelected
                    If Not .Appointment Is Nothing Then
                        If .Appointment.StartTime > Now Then 'not a past date 
                            .Appointment.Reminder.ReminderInterval = clsTaskManager.GetAppointmentReminderTimespan(CType(.Appointment.GetValue("Reminder"), Long))
                            If (.Appointment.Reminder.ReminderInterval > New TimeSpan(0, 0, 0)) Then .Appointment.Reminder.Enabled = True Else .Appointment.Reminder.Enabled = False
                        End If
                    End If
                Case Janus.Windows.Schedule.AddAction.CalendarClick
                    .Cancel = True
                    Me.AddAppointment()
                Case Else
                    .Cancel = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' After a drag resize or move, the reminder is switched off and the new times are saved; other
    ''' property changes are ignored here.
    ''' </summary>
    Private Sub shd_Today_AppointmentChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.Schedule.AppointmentChangeEventArgs) Handles shd_Today.AppointmentChanged
        Select Case e.PropertyChanged

            Case Janus.Windows.Schedule.AppointmentChange.Resize _
            , Janus.Windows.Schedule.AppointmentChange.Move
                e.Appointment.Reminder.Enabled = False
                Me.SaveTheAppointment(e.Appointment)
        End Select
    End Sub

    Private Sub shd_Today_AppointmentDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles shd_Today.AppointmentDoubleClick
        If Not e.Appointment Is Nothing Then EditAppointment(e.Appointment)
    End Sub

    ''' <summary>
    ''' Sets m_NoShowReminder for as long as the modal task dialog is open, so the reminder handler
    ''' shows nothing meanwhile. The task is loaded by the appointment's RefNo.
    ''' </summary>
    Private Sub EditAppointment(ByVal e As Janus.Windows.Schedule.ScheduleAppointment)
        Dim pForm As New frmTask
        Dim pTask As absTask = ClientManager_BLL.clsTaskManager.GetInstanceOf("Event")
        m_NoShowReminder = True
        pTask.Load(CType(e.GetValue("RefNo"), Long))
        pForm.CreateAppointmentForm(shd_Today, e.StartTime, e.Duration, e)
        pForm.Task = pTask
        pForm.ClientID = NzString(e.GetValue("ClientID"), "")
        pForm.ClientRefNo = NzLong(e.GetValue("ClientNo"), 0)
        pForm.ShowDialog()
        pTask = Nothing
        pForm.Dispose()
        m_NoShowReminder = False
    End Sub

    Private Sub shd_Today_AppointmentDropped(ByVal sender As System.Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles shd_Today.AppointmentDropped
        If Not e.Appointment Is Nothing Then Me.SaveTheAppointment(e.Appointment)
    End Sub

    Private Sub shd_Today_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles shd_Today.DoubleClick
        AddAppointment()
    End Sub

    ''' <summary>
    ''' Starts the new appointment at the date and time under the pointer and gives it one
    ''' MinuteInterval slot. For example, a 15-minute interval at 10:30 gives 10:30 to 10:45. No
    ''' existing appointment is passed, and the schedule is refreshed after the dialog closes.
    ''' </summary>
    Private Sub AddAppointment()
        Dim pStartDate As Date = shd_Today.GetDateAt
        Dim pStartTime As TimeSpan = shd_Today.GetTimeAt
        Dim pDuration As New TimeSpan(0, shd_Today.MinuteInterval, 0)
        Dim pForm As New frmTask
        m_NoShowReminder = True
        pForm.CreateAppointmentForm(shd_Today, pStartDate.Add(pStartTime), pDuration, Nothing)
        pForm.ShowDialog()
        pForm.Dispose()
        m_NoShowReminder = False
        shd_Today.Refresh()

    End Sub

    ''' <summary>
    ''' Reloads the task by RefNo and copies the appointment's start into DeadlineDate and its end
    ''' into EndTime. It assigns the current user as Staff, saves the task and then runs SYNC, with
    ''' reminders suppressed throughout.
    ''' </summary>
    Private Sub SaveTheAppointment(ByVal App As Janus.Windows.Schedule.ScheduleAppointment)
        m_NoShowReminder = True
        Dim pAppointment As absTask = ClientManager_BLL.clsTaskManager.GetInstanceOf("Event")
        pAppointment.Load(CType(App.GetValue("RefNo"), Long))

        pAppointment.DeadlineDate = App.StartTime
        ' An end time exactly equal to this value is stored as Nothing; any other end time is
        ' saved as is.
        If App.EndTime = CType("01/01/2001 00:15:00", DateTime) Then
            pAppointment.EndTime = Nothing
        Else
            pAppointment.EndTime = App.EndTime
        End If
        pAppointment.Staff = ClsUser.sUserName
        pAppointment.Save(False)
        pAppointment = Nothing
        SYNC()
        m_NoShowReminder = False
    End Sub

#End Region

#Region " Reminder "

    ''' <summary>
    ''' Reminders are ignored while m_NoShowReminder is set or when neither license is active.
    ''' </summary>
    Private Sub shd_Today_Reminder(ByVal sender As System.Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles shd_Today.Reminder

        If Not m_NoShowReminder Then
            If COSEC_License.Active OrElse CM_License.Active Then showReminderForm(e)
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the schedule has appointments. The first reminder creates the form, enables
    ''' ReminderTimer and sets m_Wait. Later reminders add their appointment to the existing form. A
    ''' Nothing argument means a manual request, which hands over the whole schedule.
    ''' </summary>
    Public Sub showReminderForm(ByVal e As Janus.Windows.Schedule.AppointmentEventArgs)
        If shd_Today.Appointments.Count > 0 Then
            If m_ReminderForm Is Nothing Then
                m_ReminderForm = New ReminderForm
                ReminderTimer.Enabled = True
                m_Wait = True
                With m_ReminderForm
                    If e Is Nothing Then .ManualReminder(shd_Today) Else .CreateReminder(shd_Today, e.Appointment)
                    .Update()
                    .BringToFront()
                End With
            Else
                If e Is Nothing = False Then
                    m_ReminderForm.AddItem(e.Appointment)
                Else
                    m_ReminderForm.ManualReminder(shd_Today)
                End If
                m_ReminderForm.Update()
                m_ReminderForm.BringToFront()

            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Shows the update dialog first when the update signal is set, using the same flag rule as
    ''' Showlogin. One task table then feeds all three panels in replace mode. The headers come last
    ''' because they read dtToday, dtAppDeadlines and dtUnassigned.
    ''' </summary>
    Public Sub RefreshSidePanels()
        If Me.m_UpdateSignal Then
            If Me.frmShowUpdateDialog Is Nothing Then Me.frmShowUpdateDialog = New frmUpdateDialog
            If Me.m_ISetTheUpdateSignal = False Then
                frmShowUpdateDialog.UpgradeFlag = 1
            Else
                frmShowUpdateDialog.UpgradeFlag = 0
            End If
            frmShowUpdateDialog.ShowDialog()
        End If

        Dim pDatatable As DataTable = clsTaskManager.GetTasksForUser
        SetupTodaysSideBar(pDatatable)
        SetDeadlines(pDatatable, False)
        SetUnassigned(pDatatable, False)
        SetPanelHeaders()
        pnl_Today.Visible = True
        pnl_Unassinged.Visible = True
    End Sub

End Class
