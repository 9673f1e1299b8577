' Lists due appointments from a Janus schedule and lets the user dismiss or open them. Rows arrive
' through ManualReminder, which scans the whole schedule, or CreateReminder, which adds one
' appointment; both record the schedule and go through AddItem, which keeps the appointment in the
' row's Tag. If nothing was added before the form loads, Load scans the schedule given through
' TheSchedule.
Imports ClientManager_BLL

''' <summary>
''' The reminders that are due from the Today schedule: each listed with its time; Dismiss marks
''' the task's reminder dismissed, Open shows the task.
''' </summary>
Public Class ReminderForm

    ''' <summary>
    ''' Used by Load, which scans it when the list is empty, and by Open, which hands it to frmTask.
    ''' </summary>
    Private _TheSchedule As Janus.Windows.Schedule.Schedule
    ''' <summary>
    ''' Set only in AddItem and never reset, so it stays True after Dismiss empties the list.
    ''' </summary>
    Private _Initialised As Boolean

    Public Property TheSchedule() As Janus.Windows.Schedule.Schedule
        Get
            Return _TheSchedule
        End Get
        Set(ByVal value As Janus.Windows.Schedule.Schedule)
            _TheSchedule = value
        End Set
    End Property

    ''' <summary>
    ''' True once a reminder has been put on the list.
    ''' </summary>
    Public ReadOnly Property Initialised() As Boolean
        Get
            Return _Initialised
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    ''' <summary>
    ''' Lists every appointment of the schedule that is neither dismissed nor complete and starts before now
    ''' plus its reminder time (so also those already started), as the Today panel counts them.
    ''' </summary>
    Public Sub ManualReminder(ByVal pSchedule As Janus.Windows.Schedule.Schedule)
        _TheSchedule = pSchedule
        For Each pAppointment As Janus.Windows.Schedule.ScheduleAppointment In pSchedule.Appointments
            ' Example: if the span for an appointment's Reminder value is 15 minutes, one starting
            ' at 10:00 is listed from 09:45 on, and still at 11:00, as there is no lower bound.
            If Not NzBoolean(pAppointment.GetValue("Dismissed")) AndAlso Not NzBoolean(pAppointment.GetValue("Complete")) AndAlso
                pAppointment.StartTime <= Date.Now.Add(clsTaskManager.GetAppointmentReminderTimespan(NzLong(pAppointment.GetValue("Reminder"), 0))) Then AddItem(pAppointment)
        Next
    End Sub

    Public Sub CreateReminder(ByVal pSchedule As Janus.Windows.Schedule.Schedule, ByVal pAppointment As Janus.Windows.Schedule.ScheduleAppointment)
        _TheSchedule = pSchedule
        AddItem(pAppointment)
    End Sub

    Public Sub AddItem(ByVal pAppointment As Janus.Windows.Schedule.ScheduleAppointment)
        ' Rows are matched by reference on Tag, so adding the same appointment object again, as a
        ' repeated scan would, adds no second row.
        If pAppointment Is Nothing Then Exit Sub
        For Each pItem As ListViewItem In lv_Reminders.Items
            If pItem.Tag Is pAppointment Then Exit Sub
        Next
        Dim pNew As New ListViewItem(pAppointment.Text)
        pNew.SubItems.Add(pAppointment.StartTime.ToString("dd/MM/yyyy HH:mm"))
        pNew.Tag = pAppointment
        lv_Reminders.Items.Add(pNew)
        _Initialised = True
    End Sub

    Private Sub ReminderForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A form filled by CreateReminder keeps just that one row, since the scan runs only on an
        ' empty list.
        If lv_Reminders.Items.Count = 0 AndAlso _TheSchedule IsNot Nothing Then ManualReminder(_TheSchedule)
    End Sub

    Private Sub btn_Dismiss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Dismiss.Click
        For Each pItem As ListViewItem In lv_Reminders.SelectedItems
            Dim pAppointment As Janus.Windows.Schedule.ScheduleAppointment = CType(pItem.Tag, Janus.Windows.Schedule.ScheduleAppointment)
            ' The appointment's reminder is switched off even when the task fails to load; the
            ' stored Dismissed flag is saved only after a successful Load.
            pAppointment.Reminder.Enabled = False
            Dim pTask As absTask = clsTaskManager.GetInstanceOf("Event")
            If pTask.Load(CType(pAppointment.GetValue("RefNo"), Long)) Then
                pTask.Dismissed = True
                pTask.Save(False)
            End If
            lv_Reminders.Items.Remove(pItem)
        Next
        ' The form stays open while any row remains.
        If lv_Reminders.Items.Count = 0 Then Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same; only the first selected row is opened.
    ''' </summary>
    Private Sub btn_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Open.Click, lv_Reminders.DoubleClick
        If lv_Reminders.SelectedItems.Count = 0 Then Exit Sub
        Dim pAppointment As Janus.Windows.Schedule.ScheduleAppointment = CType(lv_Reminders.SelectedItems(0).Tag, Janus.Windows.Schedule.ScheduleAppointment)
        Dim pTask As absTask = clsTaskManager.GetInstanceOf("Event")
        pTask.Load(CType(pAppointment.GetValue("RefNo"), Long))
        Using pForm As New frmTask
            pForm.CreateAppointmentForm(_TheSchedule, pAppointment.StartTime, pAppointment.Duration, pAppointment)
            pForm.Task = pTask
            pForm.ClientID = NzString(pAppointment.GetValue("ClientID"), "")
            pForm.ClientRefNo = NzLong(pAppointment.GetValue("ClientNo"), 0)
            pForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Closing dismisses nothing, so listed appointments stay undismissed.
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
