Imports ClientManager_BLL

''' <summary>
''' One diary task (appointment): its subject, start and end, note and completion. Opened from the
''' diary, the Today panel, the deadlines grid and a job's start reminder; saves through absTask.
''' </summary>
Public Class frmTask

    Private _Task As absTask
    Private _ClientID As String = String.Empty
    Private _ClientRefNo As Long
    Private _TheSchedule As Janus.Windows.Schedule.Schedule
    Private _FormCaption As String = String.Empty
    Private _ServiceReminder As Boolean
    Private _Defer As Boolean
    Private _Start As Date = Date.Now
    Private _Duration As New TimeSpan(0, 15, 0)

#Region "Properties"
    Public Property Task() As absTask
        Get
            Return _Task
        End Get
        Set(ByVal value As absTask)
            _Task = value
        End Set
    End Property

    Public Property ClientID() As String
        Get
            Return _ClientID
        End Get
        Set(ByVal value As String)
            _ClientID = value
        End Set
    End Property

    Public Property ClientRefNo() As Long
        Get
            Return _ClientRefNo
        End Get
        Set(ByVal value As Long)
            _ClientRefNo = value
        End Set
    End Property

    Public Property TheSchedule() As Janus.Windows.Schedule.Schedule
        Get
            Return _TheSchedule
        End Get
        Set(ByVal value As Janus.Windows.Schedule.Schedule)
            _TheSchedule = value
        End Set
    End Property

    Public Property FormCaption() As String
        Get
            Return _FormCaption
        End Get
        Set(ByVal value As String)
            _FormCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Opened as the reminder of a job that starts (or is deferred).
    ''' </summary>
    Public Property ServiceReminder() As Boolean
        Get
            Return _ServiceReminder
        End Get
        Set(ByVal value As Boolean)
            _ServiceReminder = value
        End Set
    End Property

    ''' <summary>
    ''' The job is not started now: the reminder is set for a later day.
    ''' </summary>
    Public Property Defer() As Boolean
        Get
            Return _Defer
        End Get
        Set(ByVal value As Boolean)
            _Defer = value
        End Set
    End Property
#End Region

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    ''' <summary>
    ''' Sets the schedule and the slot the task is for; pAppointment is Nothing for a new task.
    ''' </summary>
    Public Sub CreateAppointmentForm(ByVal pSchedule As Janus.Windows.Schedule.Schedule, ByVal pStart As Date, ByVal pDuration As TimeSpan, ByVal pAppointment As Janus.Windows.Schedule.ScheduleAppointment)
        _TheSchedule = pSchedule
        _Start = pStart
        _Duration = pDuration
    End Sub

    Private Sub frmTask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _FormCaption <> String.Empty Then Me.Text = _FormCaption
        If _Task Is Nothing Then
            _Task = clsTaskManager.GetInstanceOf("Event")
            _Task.DeadlineDate = _Start
            _Task.EndTime = _Start.Add(_Duration)
            _Task.Staff = ClsUser.sUserName
            _Task.Type = "Task"
            _Task.ClientNo = _ClientRefNo
            _Task.ID = _ClientID
        End If
        If _Defer Then _Task.DeadlineDate = Date.Today.AddDays(1).Add(_Task.DeadlineDate.TimeOfDay)
        lbl_ClientValue.Text = _ClientID
        tb_Subject.Text = _Task.Deadline
        dtp_Start.Value = If(_Task.DeadlineDate = Nothing, _Start, _Task.DeadlineDate)
        dtp_End.Value = If(_Task.EndTime = Nothing OrElse _Task.EndTime < dtp_Start.Value, dtp_Start.Value.Add(_Duration), _Task.EndTime)
        tb_Note.Text = _Task.Note
        cb_Complete.Checked = _Task.Complete
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If dtp_End.Value < dtp_Start.Value Then
            MessageBox.Show("The end can't be before the start.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        _Task.Deadline = tb_Subject.Text
        ' An unscheduled job (or a deferred job's start reminder) is scheduled by the date given here: absTask stores
        ' no date for an unassigned task.
        If _Task.Status.ToLower = "unassigned" Then _Task.Status = "In Progress"
        _Task.DeadlineDate = dtp_Start.Value
        _Task.EndTime = dtp_End.Value
        _Task.Note = tb_Note.Text
        If cb_Complete.Checked AndAlso Not _Task.Complete Then _Task.DateComplete = Date.Now
        _Task.Complete = cb_Complete.Checked
        If _Task.Staff = String.Empty Then _Task.Staff = ClsUser.sUserName
        _Task.Save(False)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
