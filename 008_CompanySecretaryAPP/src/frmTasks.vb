Imports ClientManager_BLL

''' <summary>
''' The Diary: the logged-in user's tasks in a schedule, shown as an MDI child under the Diary tab
''' (its ribbon merges into MDIMain's rbt_Tasks). New, edited, moved and resized tasks are saved
''' through absTask; the 120 s sync hands its merge set to MergeData.
''' </summary>
Public Class frmTasks

    Private m_CurrentAppointment As Janus.Windows.Schedule.ScheduleAppointment

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    ''' <summary>
    ''' The client reference number of the task last opened in the diary (0 when none).
    ''' </summary>
    Public ReadOnly Property CurrentRowRefno() As Long
        Get
            If m_CurrentAppointment Is Nothing Then Return 0
            Return NzLong(m_CurrentAppointment.GetValue("ClientNo"), 0)
        End Get
    End Property

    Private Sub frmTasks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With shd_Tasks
            .MultiOwner = False
            Dim pOwner As New Janus.Windows.Schedule.ScheduleAppointmentOwner(ClsUser.sUserName, ClsUser.sUserName)
            .Owners.Clear()
            .Owners.Add(pOwner)
            .CurrentOwner = pOwner
            .Appointments.DefaultDuration = System.TimeSpan.Parse("00:15")
            .TextMember = "Subject"
            .StartTimeMember = "DeadlineDate"
            .EndTimeMember = "EndTime"
            .AppointmentsPrefix = String.Empty
            .DescriptionMember = "Note"
            .OwnerMember = "Staff"
            .Interval = 4
            .DayColumns = 5
            .Date = Date.Today
        End With
        SetWorkingHours()
        LoadTasks()
    End Sub

    Private Sub LoadTasks()
        Dim pTasks As DataTable = clsTaskManager.GetTasksForUser
        ' A deleted task keeps its row, stamped, until the next start removes it.
        For Each pRow As DataRow In pTasks.Select("DeletedTimeStamp Is Not Null")
            pTasks.Rows.Remove(pRow)
        Next
        shd_Tasks.DataSource = pTasks
    End Sub

    ''' <summary>
    ''' Takes the tasks changed since the last sync: the diary is read again from the database,
    ''' which already holds them.
    ''' </summary>
    Public Sub MergeData(ByVal Mergeset As DataTable)
        If Mergeset Is Nothing OrElse Mergeset.Rows.Count = 0 Then Exit Sub
        LoadTasks()
    End Sub

    ''' <summary>
    ''' The working day of the logged-in user, from today's user rate (as the Today panel).
    ''' </summary>
    Public Sub SetWorkingHours()
        Dim pUserRate As New clsUserRate(ClsUser.SystemUser.Code, CInt(Date.Today.DayOfWeek))
        Dim pStartTime As TimeSpan = System.TimeSpan.Parse("08:00:00")
        shd_Tasks.WorkStartTime = pStartTime
        If (Val(pUserRate.HoursPerDay) > 16) Then pUserRate.HoursPerDay = "16:00"
        Dim pEndTime As TimeSpan = pStartTime
        If (Val(pUserRate.HoursPerDay) <> 0) Then pEndTime = pStartTime.Add(System.TimeSpan.Parse(pUserRate.HoursPerDay))
        shd_Tasks.WorkEndTime = pEndTime.Add(System.TimeSpan.Parse("02:00"))
    End Sub

    Private Sub OpenTask(ByVal pAppointment As Janus.Windows.Schedule.ScheduleAppointment)
        Using pForm As New frmTask
            If pAppointment Is Nothing Then
                pForm.CreateAppointmentForm(shd_Tasks, shd_Tasks.GetDateAt.Add(shd_Tasks.GetTimeAt), New TimeSpan(0, shd_Tasks.MinuteInterval, 0), Nothing)
            Else
                m_CurrentAppointment = pAppointment
                Dim pTask As absTask = clsTaskManager.GetInstanceOf("Event")
                pTask.Load(CType(pAppointment.GetValue("RefNo"), Long))
                pForm.CreateAppointmentForm(shd_Tasks, pAppointment.StartTime, pAppointment.Duration, pAppointment)
                pForm.Task = pTask
                pForm.ClientID = NzString(pAppointment.GetValue("ClientID"), "")
                pForm.ClientRefNo = NzLong(pAppointment.GetValue("ClientNo"), 0)
            End If
            If pForm.ShowDialog() = DialogResult.OK Then
                LoadTasks()
                MDIMain.SYNC()
            End If
        End Using
    End Sub

    Private Sub shd_Tasks_AppointmentDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles shd_Tasks.AppointmentDoubleClick
        If e.Appointment IsNot Nothing Then OpenTask(e.Appointment)
    End Sub

    Private Sub shd_Tasks_AddingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AddAppointmentEventArgs) Handles shd_Tasks.AddingAppointment
        If e.AddAction = Janus.Windows.Schedule.AddAction.CalendarClick Then
            e.Cancel = True
            OpenTask(Nothing)
        ElseIf e.AddAction <> Janus.Windows.Schedule.AddAction.ViewSelected Then
            e.Cancel = True
        End If
    End Sub

    Private Sub shd_Tasks_AppointmentChanged(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentChangeEventArgs) Handles shd_Tasks.AppointmentChanged
        Select Case e.PropertyChanged
            Case Janus.Windows.Schedule.AppointmentChange.Resize, Janus.Windows.Schedule.AppointmentChange.Move
                Dim pTask As absTask = clsTaskManager.GetInstanceOf("Event")
                If pTask.Load(CType(e.Appointment.GetValue("RefNo"), Long)) Then
                    pTask.DeadlineDate = e.Appointment.StartTime
                    pTask.EndTime = e.Appointment.EndTime
                    pTask.Save(False)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A task deleted in the diary is deleted from the database, as the Today panel does (MDIMain): a job's reminder
    ''' stays, and a task that recurs asks whether all its occurrences go.
    ''' </summary>
    Private Sub shd_Tasks_RemovingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentCancelEventArgs) Handles shd_Tasks.RemovingAppointment
        Dim pTask As absTask = clsTaskManager.GetInstanceOf("Event")
        If Not pTask.Load(CType(e.Appointment.GetValue("RefNo"), Long)) Then Exit Sub
        If pTask.Type.ToLower = "job" OrElse pTask.Type.ToLower = "job stage" Then
            MsgBox("You cannot delete a " & pTask.Type.ToLower & " reminder.", vbInformation, "Delete " & pTask.Type)
            e.Cancel = True
            Exit Sub
        End If
        Dim bRecurs As Boolean = clsTaskManager.TaskIsRecurring(pTask) > 1
        Dim pAnswer As MsgBoxResult = MsgBox(If(bRecurs, "This task is reoccurring." & vbCrLf & "Delete all occurances?", "Delete " & pTask.Deadline & "?"), _
                                             MsgBoxStyle.Question Or If(bRecurs, MsgBoxStyle.YesNoCancel, MsgBoxStyle.YesNo), "Delete Task")
        If pAnswer = MsgBoxResult.Cancel OrElse (pAnswer = MsgBoxResult.No AndAlso Not bRecurs) Then
            e.Cancel = True
            Exit Sub
        End If
        clsTaskManager.DeleteTask(pTask, pAnswer = MsgBoxResult.Yes AndAlso bRecurs)
        MDIMain.SYNC()
    End Sub

    Private Sub bt_NewTask_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_NewTask.Click
        OpenTask(Nothing)
    End Sub

    Private Sub bt_Today_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Today.Click
        shd_Tasks.Date = Date.Today
    End Sub

    Private Sub btn_ShowReminders_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_ShowReminders.Click
        MDIMain.showReminderForm(Nothing)
    End Sub

End Class
