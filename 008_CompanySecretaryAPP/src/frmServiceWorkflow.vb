' Lets a user view and edit the workflow of one client service: its start and completion dates and
' an ordered list of job stages shown in a grid. The caller must set Service (and optionally
' ClientID and InitialStartDate) before the form loads. Load fills the grid drop-downs, then
' InitForm loads the stages (repairing or building them from defaults if none exist) and
' UpdateDisplay binds them. Grid edits are copied into m_JobStages and dates are recalculated,
' while deletions queue in m_Deleted. Save and SaveData push stages onto their matching tasks,
' create, save and delete stages, then reload through InitForm. m_Loading silences change handlers
' during display refreshes, and payroll stages up to LastJobStageRefNo are locked.
Imports ClientManager_BLL

Public Class frmServiceWorkflow

    ''' <summary>
    ''' The service being edited. It must be set before Load runs, or the form closes at once.
    ''' </summary>
    Private m_Service As clsService
    Private m_ClientCode As String = String.Empty
    ''' <summary>
    ''' True only while UpdateDisplay writes values into controls, so that change handlers skip
    ''' updates the code itself triggered.
    ''' </summary>
    Private m_Loading As Boolean = False
    ''' <summary>
    ''' The grid's DataSource, so a grid RowIndex is used directly as an index into this list.
    ''' </summary>
    Private m_JobStages As List(Of clsJobStage)
    ''' <summary>
    ''' Stages that already have a RefNo and were removed from the grid. They are deleted on the
    ''' next save, and a non-empty list counts as an unsaved change.
    ''' </summary>
    Private m_Deleted As New List(Of clsJobStage)
    ''' <summary>
    ''' Template stages for the service item. They are used only when the service has no stages to
    ''' load.
    ''' </summary>
    Private m_DefJobStages As List(Of clsDefaultJobStage)
    Private m_ServiceItem As New clsServiceItem
    Private m_Task As absTask
    ''' <summary>
    ''' Nothing means no initial date was supplied. When set, it seeds the first default stage's
    ''' deadline and the start date shown for a service that has not started.
    ''' </summary>
    Private m_InitialStartDate As Date = Nothing
    ''' <summary>
    ''' Set when default stages cannot be turned into job stages. Save then returns Ok without
    ''' writing anything, so the form can close.
    ''' </summary>
    Private m_Errored As Boolean = False
    Private m_ClientName As String
    Private m_OldComplete As Boolean = False
    ''' <summary>
    ''' Supplies the first payroll deadline, picked by the service's frequency.
    ''' </summary>
    Private m_PayrollLink As New clsPayrollLink
    ''' <summary>
    ''' Set by AllJobsComplete when every stage is complete. It counts as a pending change and makes
    ''' SaveData ask whether to complete the whole job.
    ''' </summary>
    Private m_ShowAllComplete As Boolean = False
    ''' <summary>
    ''' Cleared by reorder, add and delete actions and when stages had to be rebuilt. Those actions
    ''' may not mark anything Dirty, so this flag is what forces a save.
    ''' </summary>
    Private m_Saved As Boolean = False
    ''' <summary>
    ''' Set when the user declines to start an unstarted job. FormClosing then skips its save
    ''' prompt.
    ''' </summary>
    Private m_ByPassClose As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    ''' <summary>
    ''' Assigning a service has database side effects: when CMFlag is set, fixed deadlines for other
    ''' modules are inserted by RefNo and the service is saved immediately.
    ''' </summary>
    Public Property Service() As clsService
        Get
            Return m_Service
        End Get
        Set(ByVal value As clsService)
            m_Service = value
            If m_Service IsNot Nothing AndAlso m_Service.CMFlag Then
                Dim oFixdl As New ClsUpgradefix
                oFixdl.InsertFixedDeadlinesForOtherModulesByService(m_Service.RefNo)
                m_Service.Save()

            End If
        End Set
    End Property

    Public Property ClientID() As String
        Get
            Return m_ClientCode
        End Get
        Set(ByVal value As String)
            m_ClientCode = value
        End Set
    End Property

    Public Property InitialStartDate() As Date
        Get
            Return m_InitialStartDate
        End Get
        Set(ByVal value As Date)
            m_InitialStartDate = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same change test as the Save button. A Cancel result, whether the user chose it or
    ''' SaveData failed, keeps the form open; No or Ok lets it close.
    ''' </summary>
    Private Sub frmServiceWorkflow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not m_ByPassClose Then
            If Not m_Saved OrElse m_Service.Dirty OrElse StagesDirty() OrElse m_Deleted.Count > 0 OrElse m_ShowAllComplete Then
                If Save(True) = MsgBoxResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combos are filled before InitForm binds data, so the staff and status drop-downs already
    ''' have their items when rows appear.
    ''' </summary>
    Private Sub frmServiceWorkflow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_Service Is Nothing Then
            Me.Close()
            Return
        End If
        PopulateCombos()
        InitForm()
    End Sub

    ''' <summary>
    ''' Runs at load and again after each successful SaveData, which reloads the stages from the
    ''' store and refreshes every control.
    ''' </summary>
    Private Sub InitForm()
        grd_Stages.RootTable.Columns("DeadlineDate").DefaultValue = Date.Today

        m_Task = clsTaskManager.GetInstanceOf("Event")

        m_Task = clsServiceManager.GetMatchingTaskForService(m_Service)

        'Get clientname 
        m_ClientName = General_SelectedClient.ClientName
        ' For example, code "ABC" and name "Smith Ltd" are shown as "ABC : Smith Ltd". With no
        ' code, only the name is shown.
        If Not String.IsNullOrEmpty(m_ClientCode) Then m_ClientName = m_ClientCode & " : " & m_ClientName

        m_OldComplete = m_Service.Complete

        btn_PrintService.Visible = False

        GetJobStages()

        UpdateDisplay()
    End Sub

    ''' <summary>
    ''' Uses three sources in order: existing stages (the form then counts as saved), a repair pass
    ''' followed by a reload, and finally the default stages. The last two leave m_Saved False so
    ''' the result gets persisted.
    ''' </summary>
    Private Sub GetJobStages()
        If m_Service IsNot Nothing Then
            m_JobStages = clsServiceManager.GetServiceJobStagesForClient(m_Service)
            If m_JobStages.Count <= 0 Then
                m_Saved = False
                'fix service to have a job stage header
                Dim oFixdl As New ClsUpgradefix
                oFixdl.UpdateServicesAndJobStages()
                m_JobStages = clsServiceManager.GetServiceJobStagesForClient(m_Service)
                If m_JobStages.Count <= 0 Then
                    CreateJobStagesFromDefault()
                End If
            Else
                m_Saved = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sorts the defaults by Ordinal so that index 0 is the first stage, sets only that stage's
    ''' deadline, then lets the manager derive the rest from index 0. If no defaults exist,
    ''' m_JobStages stays as the empty list that was loaded.
    ''' </summary>
    Private Sub CreateJobStagesFromDefault()
        m_ServiceItem.Load(m_Service.ServiceRefNo)
        m_DefJobStages = clsServiceManager.GetDefaultJobStages(m_ServiceItem)
        If m_DefJobStages.Count > 0 Then
            m_DefJobStages.Sort(Function(x As clsDefaultJobStage, y As clsDefaultJobStage) x.Ordinal.CompareTo(y.Ordinal))
            If m_InitialStartDate <> Nothing Then
                m_DefJobStages(0).DeadlineDate = m_InitialStartDate
            Else
                ' Payroll deadlines come from the payroll link. A frequency other than the four
                ' listed leaves the first deadline as loaded.
                If m_Service.Name.ToLower = "payroll" Then
                    m_PayrollLink.Load(m_Service.GUIDs.Pay)
                    Select Case m_Service.Frequency.ToLower
                        Case "weekly"
                            m_DefJobStages(0).DeadlineDate = m_PayrollLink.WeekDate
                        Case "fortnightly"
                            m_DefJobStages(0).DeadlineDate = m_PayrollLink.FortDate
                        Case "lunar"
                            m_DefJobStages(0).DeadlineDate = m_PayrollLink.LunaDate
                        Case "monthly"
                            m_DefJobStages(0).DeadlineDate = m_PayrollLink.MontDate
                    End Select
                Else
                    ' A non-payroll first deadline is the service start plus the stage's Days. For
                    ' example, a start of 1 March with Days 5 gives 6 March.
                    m_DefJobStages(0).DeadlineDate = DateAdd(DateInterval.Day, m_DefJobStages(0).Days, m_Service.StartDate)
                End If
            End If
            clsServiceManager.RecalculateDefaultStagesDatesAndDays(0, m_DefJobStages)
            Try
                m_JobStages = clsServiceManager.TransformDefaultJobStageToJobStage(m_Service.ClientNo, m_Service, m_DefJobStages)

            Catch ex As Exception
                ' The Close raised here reaches FormClosing with m_Saved False. Save then returns
                ' Ok because of m_Errored, so the close goes through without a prompt.
                m_Errored = True
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Default to Job Stage")
                Me.Close()

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Because m_Loading is set, ticking cb_Complete or changing cc_Start here does not run their
    ''' handlers, which would otherwise alter stages or recurse into this method.
    ''' </summary>
    Private Sub UpdateDisplay()
        m_Loading = True
        grd_Stages.DataSource = m_JobStages
        With m_Service
            'New way - top three items are read-only but clear
            lblClient.Text = m_ClientName
            ' Maps the stored codes AP and PAYROLL to readable names. Any other name is shown as
            ' it stands.
            If .Name = "AP" Then
                lblService.Text = "Accounts Production"
            ElseIf .Name = "PAYROLL" Then
                lblService.Text = "Payroll"
            Else
                lblService.Text = .Name
            End If
            lblYear.Text = .Year

            cc_Start.Value = .StartDate
            cb_Complete.Checked = .Complete
            ' The completion date picker is editable only for a completed service; otherwise it
            ' shows no date.
            If .Complete Then
                cc_Complete.Enabled = True
                cc_Complete.Value = .DateComplete
                cb_Complete.Checked = .Complete
            Else
                cc_Complete.Enabled = False
                cc_Complete.IsNullDate = True
            End If

            ' There are three display states. A service that is started, or that has an initial
            ' start date, shows the start picker and the deadline column. Otherwise only the Start
            ' button is shown. FormToClass later reads the picker's visibility as "started".
            If .StartDate = Nothing Then
                If m_InitialStartDate <> Nothing Then
                    cc_Start.Value = m_InitialStartDate
                    lblStartDate.Visible = True
                    cc_Start.Visible = True
                    grd_Stages.RootTable.Columns("DeadlineDate").Visible = True
                    grd_Stages.RootTable.Columns("DeadlineDate").CalendarNoneButtonVisible = Janus.Windows.GridEX.TriState.True
                    btn_StartService.Visible = False
                Else
                    lblStartDate.Visible = False
                    cc_Start.Visible = False
                    btn_StartService.Visible = True
                    grd_Stages.RootTable.Columns("DeadlineDate").Visible = False
                    grd_Stages.RootTable.Columns("DeadlineDate").CalendarNoneButtonVisible = Janus.Windows.GridEX.TriState.True
                End If
            Else
                lblStartDate.Visible = True
                cc_Start.Visible = True
                btn_StartService.Visible = False
                grd_Stages.RootTable.Columns("DeadlineDate").Visible = True
                grd_Stages.RootTable.Columns("DeadlineDate").CalendarNoneButtonVisible = Janus.Windows.GridEX.TriState.True
            End If

            ' Printing needs a RefNo, because the report filters on it.
            If .RefNo <> 0 Then
                btn_PrintService.Visible = True
            End If

        End With
        m_Loading = False

        CheckButtons()

    End Sub

    ''' <summary>
    ''' A hidden start picker writes Nothing, so a service that has not been started keeps an empty
    ''' start date. An unticked completion box also clears DateComplete.
    ''' </summary>
    Private Sub FormToClass()

        With m_Service
            If cc_Start.Visible Then
                .StartDate = cc_Start.Value
            Else
                .StartDate = Nothing
            End If

            .Complete = cb_Complete.Checked
            If cb_Complete.Checked Then
                .DateComplete = cc_Complete.Value
            Else
                .DateComplete = Nothing
            End If
        End With

    End Sub

    ''' <summary>
    ''' Prompt True asks Yes/No/Cancel before saving; Prompt False saves directly. The result is
    ''' Cancel when the user cancels or SaveData fails, and callers treat Cancel as a reason to
    ''' abort closing or printing.
    ''' </summary>
    Private Function Save(ByVal Prompt As Boolean) As MsgBoxResult
        Dim result As MsgBoxResult = MsgBoxResult.Ok
        If m_Errored Then
            Return result
        End If

        FormToClass()

        ' Refreshes m_ShowAllComplete before the change test, so a stage list that just became
        ' fully complete counts as a change.
        If Not m_ShowAllComplete Then
            AllJobsComplete()
        End If
        If m_Service.Dirty OrElse StagesDirty() OrElse m_Deleted.Count > 0 OrElse m_ShowAllComplete Then
            'Stages are dirty or service is dirty or have been deleted
            If Prompt Then
                Select Case MsgBox("Would you like to save your changes?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Job Workflow")
                    Case MsgBoxResult.Yes
                        If SaveData() Then
                            'good
                        Else
                            result = MsgBoxResult.Cancel

                        End If
                    ' Choosing No discards the changes for this close and leaves m_Saved False.
                    Case MsgBoxResult.No
                        result = MsgBoxResult.No
                        m_Saved = False
                    Case MsgBoxResult.Cancel
                        result = MsgBoxResult.Cancel
                    Case Else

                End Select
            Else
                'SAVE
                If SaveData() Then
                    m_Saved = True
                    result = MsgBoxResult.Ok
                Else
                    m_Saved = False
                    result = MsgBoxResult.Cancel
                End If

            End If
        Else
            ' Nothing changed, so the form counts as saved without writing.
            result = MsgBoxResult.Ok
            m_Saved = True
        End If
        If Not m_Service.RefNo = 0 Then
            btn_PrintService.Visible = True
        End If

        Return result
    End Function


    ''' <summary>
    ''' First settles two flags through prompts: proceedSave, which allows the service Start call,
    ''' and startJob, which allows the stage loop and the writes. It returns True only when the
    ''' stage loop ran to the end.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim IsComplete As Boolean = False
        Dim proceedSave As Boolean = True
        Dim startJob As Boolean = False
        Dim thisTask As absTask
        Dim newStages As New List(Of clsJobStage)
        Dim bSaveStatus As Boolean = True
        Dim lastDeadlineDate As New Date
        Dim lastEndTime As New Date
        Me.Cursor = Cursors.WaitCursor
        ' Every stage is complete but the job is not. Yes marks the service complete today. No
        ' saves the stages but skips m_Service.Start (bSaveStatus False). Cancel writes nothing.
        If m_ShowAllComplete AndAlso cb_Complete.Checked = False Then
            Select Case MsgBox("All job stages are complete. Would you like to complete the job?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Job Workflow")
                Case MsgBoxResult.Yes
                    proceedSave = True
                    startJob = True
                    m_ShowAllComplete = False
                    cb_Complete.Checked = True
                    m_Service.Complete = True
                    m_Service.DateComplete = Date.Today
                Case MsgBoxResult.No
                    proceedSave = True
                    startJob = True
                    bSaveStatus = False
                    m_ShowAllComplete = False

                Case MsgBoxResult.Cancel
                    proceedSave = False
                    startJob = False
                Case Else
            End Select
        Else
            ' The start picker is hidden, meaning the job is not started. No cancels the dialog
            ' and bypasses the closing prompt. If nothing is dirty, proceedSave stays True but
            ' startJob stays False, so only Start runs and the result is False.
            If Not cc_Start.Visible Then
                If m_Service.Dirty OrElse StagesDirty() Then
                    Select Case MsgBox("This job is not started, save and start the job now?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Job Workflow")
                        Case MsgBoxResult.Yes
                            'Save data and set the start date to today
                            startJob = True
                            proceedSave = True
                        Case MsgBoxResult.No
                            startJob = False
                            proceedSave = False
                            m_ByPassClose = True

                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Case MsgBoxResult.Cancel
                            startJob = False
                            proceedSave = False
                        Case Else
                    End Select
                End If
            Else
                'Job has started
                startJob = cc_Start.Visible
            End If
        End If


        If proceedSave Then

            ' Looks up the task again after the prompts, because the service may have just been
            ' marked complete.
            m_Task = clsServiceManager.GetMatchingTaskForService(m_Service)
            If bSaveStatus Then
                m_Service.Start(m_Task, m_Service.StartDate)
            End If

            'Need to run through all job stages
            'update and save them

            If startJob Then


                ' Stages with a non-zero RefNo are already stored and are synced to their task
                ' here. Stages with RefNo 0 were added in this session and are collected for
                ' creation after the loop.
                For Each stage As clsJobStage In m_JobStages
                    If stage.RefNo Then
                        thisTask = clsServiceManager.GetMatchingTaskForJobStage(stage)
                        If Not thisTask Is Nothing Then
                            thisTask.Staff = stage.Staff
                            thisTask.Deadline = stage.Deadline
                            ' Moves the task's end time along with its new deadline date, keeping
                            ' the whole-day gap and the time of day. For example, a deadline of 3
                            ' May with an end of 4 May 10:30 and a stage date of 10 June gives 11
                            ' June 10:30.
                            thisTask.EndTime = stage.DeadlineDate.AddDays(thisTask.EndTime.Subtract(thisTask.DeadlineDate).Days).Add(thisTask.EndTime.TimeOfDay)
                            thisTask.DeadlineDate = stage.DeadlineDate
                            thisTask.Complete = stage.Complete
                            If stage.Complete Then
                                thisTask.DateComplete = stage.DateComplete
                                thisTask.Complete = True
                            Else
                                thisTask.DateComplete = Nothing
                                thisTask.Complete = False
                            End If
                            thisTask.Status = stage.Status
                            thisTask.Save(False)
                        End If
                        ' Ties each stored stage to the service's stage header before the stage is
                        ' saved.
                        stage.JobStagesHeaderID = m_Service.JobStagesHeader.ID
                        If m_Task IsNot Nothing Then
                            clsTaskManager.CreateReminderTimes(m_Task)
                            ' Spaces the service task against the previous deadline recorded in
                            ' this loop. When both fall on the same date and this one is not
                            ' later, the task either starts at the previous end time or is reset.
                            If lastDeadlineDate <> Nothing Then
                                If (lastDeadlineDate.Date = m_Task.DeadlineDate.Date) Then
                                    If (m_Task.DeadlineDate.TimeOfDay <= lastDeadlineDate.TimeOfDay) Then
                                        ' For example, 19:40 plus 15 minutes is 19:55, which is
                                        ' past 19:45, so the deadline is set to 09:00 on the same
                                        ' date with a 15-minute end. A clash at 10:00 after
                                        ' 10:00–10:15 becomes 10:15–10:30.
                                        If (m_Task.DeadlineDate.TimeOfDay.Add(TimeSpan.Parse("00:15:00")) > TimeSpan.Parse("19:45:00")) Then
                                            'If cant put end time on task with 45 mins clash and 15 mins carry over to the next day then just put on the next day.
                                            m_Task.DeadlineDate = New Date(m_Task.DeadlineDate.Year, m_Task.DeadlineDate.Month, m_Task.DeadlineDate.Day, 9, 0, 0)
                                            m_Task.EndTime = m_Task.DeadlineDate.AddMinutes(15)

                                        Else
                                            m_Task.DeadlineDate = lastEndTime
                                            m_Task.EndTime = m_Task.DeadlineDate.AddMinutes(15)
                                        End If

                                    End If
                                End If
                            End If
                            lastDeadlineDate = m_Task.DeadlineDate
                            lastEndTime = m_Task.EndTime
                        End If
                        ' Only stages the user actually changed are written.
                        If stage.Dirty Then
                            stage.Save(False)
                        End If
                    Else
                        newStages.Add(stage)
                    End If
                Next
                ' A completed service also completes its fixed deadlines.
                If m_Service.Complete Then
                    clsServiceManager.CompleteCosecServiceFixedDeadlines(m_Service)
                End If
                ' Reloads from the store and records the last stage's RefNo as LastJobStageRefNo.
                ' The payroll locks in the grid compare stage RefNos against this value.
                GetJobStages()
                If m_JobStages.Count > 0 Then
                    m_Service.LastJobStageRefNo = m_JobStages(m_JobStages.Count - 1).RefNo
                End If
                If m_Service.Dirty Then
                    m_Service.Save()
                End If
                ' New stages are created, and queued deletions applied, only after the existing
                ' stages are saved. The delete queue is then emptied so a second save does not
                ' repeat it.
                If newStages.Count > 0 Then
                    clsServiceManager.CreateAdditionalJobStagesAndTasks(m_Service, newStages)
                End If

                If m_Deleted.Count > 0 Then
                    clsServiceManager.DeleteJobStagesAndTasks(m_Deleted)
                    m_Deleted.Clear()
                End If

                IsComplete = True

                m_Saved = True
                m_ShowAllComplete = False
                ' Syncs the main window, then InitForm reloads the stages and redraws the form in
                ' the saved state.
                MDIMain.SYNC()
                InitForm()
            End If
        End If
        Me.Cursor = Cursors.Default
        Return IsComplete

    End Function

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ticking completes every incomplete stage as of today. Unticking reverts only stages that are
    ''' Dirty, completed today and completed by the current user, so completions that were already
    ''' stored survive.
    ''' </summary>
    Private Sub cb_Complete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Complete.CheckedChanged
        If Not m_Loading Then

            If cb_Complete.Checked Then
                cc_Complete.Enabled = True
                cc_Complete.IsNullDate = False
                cc_Complete.Value = Date.Today
                SetStagesComplete()
            Else
                cc_Complete.Enabled = False
                cc_Complete.IsNullDate = True
                ResetStagesComplete()

            End If
            grd_Stages.Refetch()

        End If
    End Sub

    ''' <summary>
    ''' Saves without its own prompt, although SaveData may still ask about completing or starting
    ''' the job.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If Not m_ShowAllComplete Then
            AllJobsComplete()
        End If
        If Not m_Saved OrElse m_ShowAllComplete OrElse m_Service.Dirty OrElse StagesDirty() OrElse m_Deleted.Count > 0 OrElse m_ShowAllComplete Then
            Save(False)
        End If


    End Sub

    ''' <summary>
    ''' At least one stage must remain. For payroll, the current row must also be newer than
    ''' LastJobStageRefNo, because older stages belong to periods already closed.
    ''' </summary>
    Private Sub CheckDelete()
        If m_Service.Name.ToLower = "payroll" Then
            btn_Delete.Enabled = m_JobStages.Count > 1 AndAlso grd_Stages.CurrentRow.Cells("RefNo").Value > m_Service.LastJobStageRefNo
        Else
            btn_Delete.Enabled = m_JobStages.Count > 1
        End If
    End Sub

    ''' <summary>
    ''' No row disables both buttons, and so do locked payroll rows. The first record cannot move up
    ''' and the last cannot move down. A row that is not a record leaves the buttons as they were.
    ''' </summary>
    Private Sub CheckUpDown()
        'Check current row for id on row
        If grd_Stages.CurrentRow Is Nothing Then
            btn_Up.Enabled = False
            btn_Down.Enabled = False
        Else
            If (grd_Stages.CurrentRow.Cells("RefNo").Value <= m_Service.LastJobStageRefNo) AndAlso m_Service.Name.ToLower = "payroll" Then
                btn_Up.Enabled = False
                btn_Down.Enabled = False
            Else
                If grd_Stages.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                    If grd_Stages.CurrentRow.RowIndex = 0 Then
                        btn_Up.Enabled = False
                    Else
                        btn_Up.Enabled = True
                    End If
                    If grd_Stages.CurrentRow.RowIndex = m_JobStages.Count - 1 Then
                        btn_Down.Enabled = False
                    Else
                        btn_Down.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub CheckButtons()
        CheckUpDown()
        CheckDelete()
    End Sub

    ''' <summary>
    ''' Moves a stage by swapping its content (name, completion, staff) with its neighbour instead
    ''' of moving list items. RefNo, Days and DeadlineDate therefore stay with the position.
    ''' Ordinals are renumbered and days and dates recalculated from 0.
    ''' </summary>
    Private Sub MoveUpDown(ByVal UpDown As Boolean)

        Dim NewRowIndex As Long = 0
        Dim Mover As Long = grd_Stages.CurrentRow.RowIndex
        Dim TempItem As New clsJobStage
        ' Snapshot taken before the mover's fields are overwritten; the neighbour receives these
        ' saved values.
        TempItem.Clone(m_JobStages(Mover))

        If UpDown Then
            ' Move it up:
            NewRowIndex = grd_Stages.CurrentRow.RowIndex - 1
        Else
            ' Move it down:
            NewRowIndex = grd_Stages.CurrentRow.RowIndex + 1
        End If

        ' For payroll, the target row must be newer than LastJobStageRefNo. Otherwise nothing
        ' moves, and only focus returns to the grid.
        If Not m_Service.Name.ToLower = "payroll" OrElse m_JobStages(NewRowIndex).RefNo > m_Service.LastJobStageRefNo Then

            m_JobStages(Mover).Deadline = m_JobStages(NewRowIndex).Deadline
            m_JobStages(Mover).Complete = m_JobStages(NewRowIndex).Complete
            m_JobStages(Mover).CompletedBy = m_JobStages(NewRowIndex).CompletedBy
            m_JobStages(Mover).CompletedByName = m_JobStages(NewRowIndex).CompletedByName
            m_JobStages(Mover).Staff = m_JobStages(NewRowIndex).Staff
            m_JobStages(Mover).DateComplete = m_JobStages(NewRowIndex).DateComplete
            m_JobStages(Mover).Date_Completed = m_JobStages(NewRowIndex).Date_Completed

            m_JobStages(NewRowIndex).Deadline = TempItem.Deadline
            m_JobStages(NewRowIndex).Complete = TempItem.Complete
            m_JobStages(NewRowIndex).CompletedBy = TempItem.CompletedBy
            m_JobStages(NewRowIndex).CompletedByName = TempItem.CompletedByName
            m_JobStages(NewRowIndex).Staff = TempItem.Staff
            m_JobStages(NewRowIndex).DateComplete = TempItem.DateComplete
            m_JobStages(NewRowIndex).Date_Completed = TempItem.Date_Completed

            For N = 0 To m_JobStages.Count - 1
                m_JobStages(N).Ordinal = N
            Next

            RecalculateDays(0)

            RecalculateDates(0)

            grd_Stages.Refetch()
            grd_Stages.Row = NewRowIndex
        End If
        grd_Stages.Focus()
    End Sub


    ''' <summary>
    ''' For the Complete column, sets the row's DateComplete cell from the Complete cell's value and
    ''' commits the row with UpdateData.
    ''' </summary>
    Private Sub grd_Stages_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_Stages.CellValueChanged
        'Handles complete changes here
        If Not m_Loading Then
            Select Case e.Column.Key.ToLower
                Case "complete"
                    If grd_Stages.CurrentRow.Cells("Complete").Value = False Then
                        grd_Stages.CurrentRow.Cells("DateComplete").Value = Date.Today
                    Else
                        grd_Stages.CurrentRow.Cells("DateComplete").Value = Nothing
                    End If

                    grd_Stages.UpdateData()
            End Select
        End If
    End Sub

    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        MoveUpDown(True)
        m_Saved = False
    End Sub

    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        MoveUpDown(False)
        m_Saved = False
    End Sub

    Private Sub grd_Stages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd_Stages.Click
        CheckButtons()
    End Sub


    ''' <summary>
    ''' Used after a payroll period end. Only dates are recalculated from StartIndex before the grid
    ''' is refreshed.
    ''' </summary>
    Private Sub RecalculateDatesAndDays(ByVal StartIndex As Long)
        'Potentially required when an event is deleted from a Payroll job due to deadline switch
        clsServiceManager.RecalculateDates(m_JobStages, StartIndex)
        grd_Stages.Refetch()
    End Sub

    ''' <summary>
    ''' Days are derived from the service start date, starting at StartIndex, and then the grid is
    ''' refreshed.
    ''' </summary>
    Private Sub RecalculateDays(ByVal StartIndex As Long)
        clsServiceManager.RecalculateDays(m_Service.StartDate, m_JobStages, StartIndex) 'Pass in start index.
        grd_Stages.Refetch()
    End Sub

    Private Sub RecalculateDates(ByVal StartIndex As Long)
        clsServiceManager.RecalculateDates(m_JobStages, StartIndex)
        grd_Stages.Refetch()
    End Sub


    ''' <summary>
    ''' Staff names come from users who may view the selected client. The two status strings match
    ''' the values the Status case in UpdatingCell tests for.
    ''' </summary>
    Private Sub PopulateCombos()
        Dim DropDown As Janus.Windows.GridEX.GridEXDropDown
        Dim lstStaff As List(Of UserWhoCanViewClient)

        DropDown = grd_Stages.DropDowns("cbo_Staff")
        lstStaff = clsOptionsManager.UsersWhoCanViewClient(General_SelectedClient.RefNo)

        For Each User In lstStaff
            DropDown.AddItem(User.Name)
        Next

        DropDown = Nothing

        DropDown = grd_Stages.DropDowns("cbo_Type")
        DropDown.AddItem("In Progress")
        DropDown.AddItem("Complete")



        DropDown = Nothing

    End Sub

    ''' <summary>
    ''' Commits the pending edit when the user moves to another cell, then refreshes the button
    ''' states for the new row.
    ''' </summary>
    Private Sub grd_Stages_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Stages.CurrentCellChanged
        If Not m_Loading Then
            grd_Stages.UpdateData()
        End If

        CheckButtons()
    End Sub

    ''' <summary>
    ''' The only place grid edits reach m_JobStages, indexed by the current row. Days and deadline
    ''' edits recalculate from that row onward. Complete, DateComplete and Status are kept
    ''' consistent: completing stamps today and the current user, clearing resets all of these.
    ''' Every completion edit re-checks whether all stages are complete.
    ''' </summary>
    Private Sub grd_Stages_UpdatingCell(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles grd_Stages.UpdatingCell
        Dim DaysChanged As Boolean = False
        If Not m_Loading Then
            Select Case e.Column.Key.ToLower
                Case "days"
                    m_JobStages(grd_Stages.CurrentRow.RowIndex).Days = e.Value
                    DaysChanged = True
                Case "deadlinedate"
                    ' A deadline earlier than the previous stage's is rejected, and the cell is
                    ' restored to its initial value.
                    If ValidateNewDate(e.Value) Then
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).DeadlineDate = e.Value
                        DaysChanged = True
                    Else
                        MsgBox("The date of this workflow stage cannot be before the date of the previous workflow stage.", MsgBoxStyle.Information, "Requested Date")
                        e.Value = e.InitialValue
                        e.Cancel = True
                    End If
                Case "complete"

                    If e.Value = True Then
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = True
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).DateComplete = Date.Today
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedBy = ClsUser.SystemUser.RefNo
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedByName = ClsUser.sUserName
                    Else
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = False
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).DateComplete = Nothing
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedBy = 0
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedByName = String.Empty
                    End If
                    AllJobsComplete()
                Case "datecomplete"
                    ' An empty or MinValue completion date counts as not complete.
                    If IsDate(e.Value) AndAlso e.Value <> Date.MinValue Then
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = True
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).DateComplete = e.Value
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedBy = ClsUser.SystemUser.RefNo
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedByName = ClsUser.sUserName
                    Else
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = False
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).DateComplete = Nothing
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedBy = 0
                        m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedByName = String.Empty
                    End If
                    AllJobsComplete()
                Case "status"
                    ' Setting "Complete" keeps an existing completion date; only a stage that was
                    ' incomplete gets today and the current user.
                    If e.Value = "Complete" Then
                        If m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = False Then
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = True
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).DateComplete = Date.Today
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedBy = ClsUser.SystemUser.RefNo
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedByName = ClsUser.sUserName
                        End If
                    Else
                        If m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = True Then
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).Complete = False
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).DateComplete = Nothing
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedBy = 0
                            m_JobStages(grd_Stages.CurrentRow.RowIndex).CompletedByName = String.Empty
                        End If
                    End If
                    AllJobsComplete()
                    grd_Stages.Refresh()
            End Select

            If DaysChanged Then
                'Recalculate Stage dates from here.
                RecalculateDays(grd_Stages.CurrentRow.RowIndex)
                RecalculateDates(grd_Stages.CurrentRow.RowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only the previous stage. Equal dates pass, and the first row always passes. For
    ''' example, a previous deadline of 10 March and a new date of 9 March is invalid.
    ''' </summary>
    Private Function ValidateNewDate(ByVal TheDate As Date) As Boolean
        Dim isValid As Boolean = True
        If m_JobStages.Count > 1 Then
            If grd_Stages.CurrentRow.RowIndex > 0 Then
                If m_JobStages(grd_Stages.CurrentRow.RowIndex - 1).DeadlineDate > TheDate Then
                    isValid = False
                End If
            End If
        End If
        Return isValid
    End Function

    ''' <summary>
    ''' Returns False when the current stage's deadline is later than TheDate; an empty list always
    ''' returns True.
    ''' </summary>
    Private Function ValidateCompleteDate(ByVal TheDate As Date) As Boolean
        Dim isValid As Boolean = True
        If m_JobStages.Count > 0 Then
            If m_JobStages(grd_Stages.CurrentRow.RowIndex).DeadlineDate > TheDate Then
                isValid = False
            End If
        End If
        Return isValid
    End Function


    ''' <summary>
    ''' Stages that are already complete keep their original completion details.
    ''' </summary>
    Private Sub SetStagesComplete()
        For Each stage As clsJobStage In m_JobStages
            If Not stage.Complete Then
                stage.Complete = True
                stage.DateComplete = Date.Today
                stage.Date_Completed = Date.Today
                stage.CompletedBy = ClsUser.SystemUser.RefNo
                stage.Status = "Complete"
            End If
        Next
    End Sub

    ''' <summary>
    ''' The Dirty and today-by-this-user tests limit the reset to completions made in this session
    ''' by SetStagesComplete or by grid edits.
    ''' </summary>
    Private Sub ResetStagesComplete()
        For Each stage As clsJobStage In m_JobStages
            If stage.Complete AndAlso stage.Dirty Then
                If stage.DateComplete = Date.Today AndAlso stage.CompletedBy = ClsUser.SystemUser.RefNo Then
                    stage.Complete = False
                    stage.DateComplete = Nothing
                    stage.Date_Completed = Date.MinValue
                    stage.CompletedBy = 0
                    stage.Status = "In Progress"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends after the last stage: Ordinal plus 1, and a deadline equal to the last deadline plus
    ''' its Days. For example, 10 March plus 3 days gives 13 March. An empty list starts at Ordinal
    ''' 0 and today. RefNo stays 0, so SaveData creates the stage and its task.
    ''' </summary>
    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        Dim js As New clsJobStage
        Dim initDate As Date = Nothing

        With js
            If m_JobStages.Count > 0 Then
                .Ordinal = m_JobStages(m_JobStages.Count - 1).Ordinal + 1
                .DeadlineDate = m_JobStages(m_JobStages.Count - 1).DeadlineDate.AddDays(m_JobStages(m_JobStages.Count - 1).Days)
            Else
                .Ordinal = 0
                .DeadlineDate = Date.Today
            End If
            .ClientNo = m_Service.ClientNo
            .Days = 1
            .Deadline = "New Workflow Stage"
            .Service = m_Service.Name
            .ServiceRefNo = m_Service.RefNo
            .Type = "Job Stage"
            .Staff = ClsUser.sUserName
            .Status = "In Progress"

        End With
        If m_Service.StartDate = Nothing Then
            initDate = Date.Today
        Else
            initDate = m_Service.StartDate
        End If

        m_JobStages.Add(js)
        ' Days are recalculated from the service start date, or from today for a service that has
        ' not started.
        clsServiceManager.CalculateDays(m_JobStages, initDate)

        m_Saved = False
        grd_Stages.Refetch()
        grd_Stages.Row = m_JobStages.Count - 1
        grd_Stages.Focus()

    End Sub

    ''' <summary>
    ''' Only stored stages (non-zero RefNo) are queued for deletion. A stage added in this session
    ''' just leaves the grid.
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If MsgBox("Delete Stage : " & m_JobStages(grd_Stages.CurrentRow.RowIndex).Deadline & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Job Workflow") = MsgBoxResult.Yes Then
            Dim js As clsJobStage = m_JobStages(grd_Stages.CurrentRow.RowIndex)
            If js.RefNo Then
                m_Deleted.Add(js)
                m_Saved = False
            End If

            grd_Stages.CurrentRow.Delete()

        End If
    End Sub

    ''' <summary>
    ''' An empty stage list counts as all complete. For payroll, a full set that PeriodEndPayroll
    ''' accepts has its dates recalculated and keeps the flag. For other services, the flag is
    ''' dropped when the job box is already ticked, because there is nothing left to ask.
    ''' </summary>
    Private Sub AllJobsComplete()
        Dim blnAllComplete As Boolean = True

        For Each stage In m_JobStages
            If Not stage.Complete Then
                blnAllComplete = False
                Exit For
            End If
        Next


        If m_Service.Name.ToLower = "payroll" Then
            If blnAllComplete AndAlso clsServiceManager.PeriodEndPayroll(m_Service, m_JobStages) Then
                RecalculateDatesAndDays(0)
            End If
        ElseIf blnAllComplete AndAlso cb_Complete.Checked Then
            blnAllComplete = False

        End If
        m_ShowAllComplete = blnAllComplete
    End Sub

    ''' <summary>
    ''' True as soon as any stage reports Dirty.
    ''' </summary>
    Private Function StagesDirty() As Boolean
        Dim blnDirty As Boolean = False
        For Each stage In m_JobStages
            If stage.Dirty Then
                blnDirty = True
                Exit For
            End If
        Next
        Return blnDirty
    End Function

    ''' <summary>
    ''' Starts the job today. A non-payroll first deadline becomes today plus its Days, while a
    ''' payroll first deadline is kept. UpdateDisplay then shows the start picker, which FormToClass
    ''' reads as "started".
    ''' </summary>
    Private Sub btn_StartService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_StartService.Click
        m_Service.StartDate = Date.Today
        If m_JobStages.Count > 0 AndAlso m_Service.Name.ToLower <> "payroll" Then
            m_JobStages(0).DeadlineDate = DateAdd(DateInterval.Day, m_JobStages(0).Days, m_Service.StartDate)
        End If
        m_Saved = False
        RecalculateDates(0)
        UpdateDisplay()
        CheckButtons()

    End Sub

    Private Sub cc_Complete_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cc_Complete.ValueChanged
        If Not m_Loading Then

        End If
    End Sub

    ''' <summary>
    ''' Unlike the Start button, this handler moves the first deadline for payroll as well, then
    ''' recalculates the later dates.
    ''' </summary>
    Private Sub cc_Start_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cc_Start.ValueChanged
        If Not m_Loading Then
            m_Service.StartDate = cc_Start.Value
            If m_JobStages.Count > 0 Then
                m_JobStages(0).DeadlineDate = DateAdd(DateInterval.Day, m_JobStages(0).Days, m_Service.StartDate)
            End If

            RecalculateDates(0)
            UpdateDisplay()
            CheckButtons()
        End If
    End Sub

    ''' <summary>
    ''' For a service with no start date, Status shows "Not Started" on screen only. Payroll stages
    ''' up to LastJobStageRefNo are locked: every cell except Complete and DateComplete is disabled,
    ''' and those two are disabled as well once the stage is complete.
    ''' </summary>
    Private Sub grd_Stages_FormattingRow(ByVal sender As Object, _
                        ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) _
                        Handles grd_Stages.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If Service.StartDate.Equals(Date.MinValue) Then
                e.Row.Cells("Status").Text = "Not Started"

            End If
            If Service.Name.ToLower = "payroll" Then
                If e.Row.Cells("RefNo").Value <> 0 AndAlso e.Row.Cells("RefNo").Value <= m_Service.LastJobStageRefNo Then

                    For Each cell As Janus.Windows.GridEX.GridEXCell In e.Row.Cells
                        If cell.Column.Key = "DateComplete" OrElse cell.Column.Key = "Complete" Then
                            If e.Row.Cells("Complete").Value = True AndAlso e.Row.Cells("RefNo").Value <> 0 Then
                                cell.Enabled = False
                            End If
                        Else
                            cell.Enabled = False

                        End If
                    Next

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Edits the row's note in a modal dialog; the cell changes only when the dialog returns OK.
    ''' </summary>
    Private Sub grd_Stages_ColumnButtonClick(ByVal sender As Object, _
                                             ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) _
                                             Handles grd_Stages.ColumnButtonClick
        If e.Column.Key = "NoteButton" Then
            Dim frm As New frmNoteDialog
            frm.Note = e.Column.GridEX.CurrentRow.Cells("Note").Value
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                e.Column.GridEX.CurrentRow.Cells("Note").Value = frm.Note
            End If
            frm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Printing goes ahead when nothing is pending or when the save is not cancelled, so the report
    ''' reflects stored data. The report is filtered to this service's RefNo.
    ''' </summary>
    Private Sub btn_PrintService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PrintService.Click
        If (m_Saved AndAlso Not m_Service.Dirty AndAlso Not StagesDirty() AndAlso m_Deleted.Count <= 0 AndAlso Not m_ShowAllComplete) OrElse Save(True) <> MsgBoxResult.Cancel Then
            Dim sModuleFolder As String
            Dim sReportName As String
            Dim oReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strFormula As String
            Dim tempValues As CrystalDecisions.Shared.ParameterValues
            Dim tempValue As CrystalDecisions.Shared.ParameterDiscreteValue

            sModuleFolder = "jobstagesbyclient_practicemanager.rpt"
            sReportName = GetRegStringReportsPath() & sModuleFolder

            oReport.Load(sReportName)

            '********************************************************
            Dim strTitle As String = "Job Stages"

            'Set the parameters to the Report
            'Title
            tempValues = oReport.DataDefinition.ParameterFields("title").CurrentValues
            tempValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
            tempValue.Value = strTitle
            tempValues.Add(tempValue)
            oReport.DataDefinition.ParameterFields("title").ApplyCurrentValues(tempValues)
            oReport.SetParameterValue("title", tempValue)

            tempValues = oReport.DataDefinition.ParameterFields("usercode").CurrentValues
            tempValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
            tempValue.Value = ClsUser.sUserCode
            tempValues.Add(tempValue)
            oReport.DataDefinition.ParameterFields("usercode").ApplyCurrentValues(tempValues)
            oReport.SetParameterValue("usercode", tempValue)

            '********************************************************  

            Dim datStartDate As Date = CDate("01/01/2010")
            Dim datEndDate As Date = CDate("01/01/2999")
            'Report Start Date
            tempValues = oReport.DataDefinition.ParameterFields("StartDate").CurrentValues
            tempValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
            tempValue.Value = datStartDate
            tempValues.Add(tempValue)
            oReport.DataDefinition.ParameterFields("StartDate").ApplyCurrentValues(tempValues)
            oReport.SetParameterValue("StartDate", tempValue)

            'Report End Date
            tempValues = oReport.DataDefinition.ParameterFields("EndDate").CurrentValues
            tempValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
            tempValue.Value = datEndDate
            tempValues.Add(tempValue)
            oReport.DataDefinition.ParameterFields("EndDate").ApplyCurrentValues(tempValues)
            oReport.SetParameterValue("EndDate", tempValue)

            strFormula = "{JobStages.ServiceRefNo} = " & m_Service.RefNo.ToString
            ViewReport(oReport, strFormula)
            oReport.Close()
            oReport.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Applies the same logon details to every table of the main report and of each subreport
    ''' before setting the record filter. The viewer is shown modally and disposed when it closes.
    ''' </summary>
    Private Sub ViewReport(ByVal oReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal sFormula As String)
        Dim frmViewer As New FrmViewer
        Dim logonInfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim conInfo As CrystalDecisions.Shared.ConnectionInfo
        Dim t As CrystalDecisions.CrystalReports.Engine.Table

        logonInfo = New CrystalDecisions.Shared.TableLogOnInfo
        conInfo = New CrystalDecisions.Shared.ConnectionInfo
        conInfo.DatabaseName = "ClientDB09A.mdb"
        conInfo.Password = clsClientM.PMPassword
        conInfo.ServerName = "Lanviria Client"
        conInfo.AllowCustomConnection = True


        logonInfo.ConnectionInfo = conInfo

        'Main Report
        For Each t In oReport.Database.Tables
            t.ApplyLogOnInfo(logonInfo)

        Next

        'Sub Report
        For intLoopIndex As Integer = 0 To oReport.Subreports.Count - 1
            For Each t In oReport.Subreports.Item(intLoopIndex).Database.Tables
                t.ApplyLogOnInfo(logonInfo)
            Next
        Next

        oReport.RecordSelectionFormula = sFormula
        frmViewer.crviewer.ReportSource = oReport
        frmViewer.ShowDialog()
        frmViewer.Dispose()
    End Sub


End Class
