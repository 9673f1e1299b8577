Imports ClientManager_BLL
Public Class frmWorkflow

    Public Property Task() As absTask
        Get
            Return m_Task
        End Get
        Set(ByVal value As absTask)
            m_Task = value
        End Set
    End Property
    Private m_Task As absTask

    Public Property Service() As clsService
        Get
            Return m_Service
        End Get
        Set(ByVal value As clsService)
            m_Service = value
        End Set
    End Property
    Private m_Service As clsService
    Private m_DefaultStages As List(Of clsDefaultJobStage)
    Private oCS As New ClientStoreBLL
    Private m_Loading As Boolean = False
    Private m_ServiceItem As New clsServiceItem
    ''' <summary>The stages deleted from a job's default workflow, which Save deletes from the database.</summary>
    Private m_Removed As New List(Of clsDefaultJobStage)

    Public Property InitialStartDate() As Date
    Get
        Return m_InitialStartDate
    End Get
    Set(ByVal Value As Date)
        m_InitialStartDate = Value
    End Set
End Property
Private m_InitialStartDate As Date
    Private Sub frmWorkflow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Init()

    End Sub

#Region "Initialisation"
    Private Sub Init()
        ' Suppresses the cell-update handler while the grid is bound and filled, so loading never
        ' triggers a recalculation.
        m_Loading = True
        If Me.m_Task IsNot Nothing Then
            ' A supplied task takes precedence over any Service set by the caller.
            m_Service = clsServiceManager.GetMatchingServiceForTask(Me.m_Task)
        End If
        If Me.m_Service IsNot Nothing Then
            ' get the default workflow stages for the service that is currently being scheduled
            m_DefaultStages = clsServiceManager.GetDefaultJobStages(m_Service.ServiceRefNo)
            If m_DefaultStages.Count > 0 Then
                ' Row index must equal list index in ordinal order, because the move, validate,
                ' delete and add code index m_DefaultStages by grid row.
                m_DefaultStages.Sort(Function(x, y) x.Ordinal.CompareTo(y.Ordinal))
                ' set the date for the initial workflow stage
                If Me.m_InitialStartDate = CDate("01/01/0001") Then
                    m_DefaultStages(0).DeadlineDate = Date.Today
                Else
                    m_DefaultStages(0).DeadlineDate = Me.m_InitialStartDate
                End If
            End If
        End If
        ' the deadlines & days deadline from workflow stage are calculated from the initial start date
        Me.RecalculateDatesAndDays()
        Me.PopulateCombos()
        Me.DisplayService()

        Me.m_ServiceItem.Load(Me.m_Service.ServiceRefNo)

        Me.cbo_Frequency.Visible = Not Me.m_ServiceItem.Lanviria
        Me.nud_Years.Visible = Not Me.m_ServiceItem.Lanviria
        Me.lblFrequency.Visible = Not Me.m_ServiceItem.Lanviria
        Me.lblOverYears.Visible = Not Me.m_ServiceItem.Lanviria

        Me.m_Loading = False
    End Sub
#End Region

#Region "Display"
    Private Sub DisplayService()
        Me.tb_ClientID.Text = Me.oCS.GetClientID(Me.m_Service.ClientNo)
        Me.tb_Service.Text = Me.m_Service.Name
        ' The grid is bound straight to the list, so every change made to the list needs a Refetch
        ' before the grid shows it.
        Me.grd_Stages.DataSource = Me.m_DefaultStages
        Me.grd_Stages.Refetch()
        Me.CheckButtons()
    End Sub

    Private Sub PopulateCombos()
        ' users for the staff column
        Dim oDD As Janus.Windows.GridEX.GridEXDropDown = Me.grd_Stages.DropDowns("cbo_Staff")
        Dim assignedtos As List(Of AssignedToItem) = clsOptionsManager.GetSimpleUsersList()
        For Each assignedto In assignedtos
            oDD.AddItem(assignedto.Name)
        Next
        oDD = Nothing

        ' types for the type column
        oDD = Me.grd_Stages.DropDowns("cbo_Type")
        With oDD
            .AddItem("Event")
            .AddItem("Job Stage")
            .AddItem("Meeting")
        End With

        Dim dt As New DataTable
        Dim dc As New DataColumn
        dc.ColumnName = "Frequency"
        dc.DataType = GetType(String)
        dt.Columns.Add(dc)
        With dt.Rows
            .Add("Once")
            .Add("Daily")
            .Add("Weekly")
            .Add("Fortnightly")
            .Add("4 Weekly")
            .Add("Monthly")
            .Add("Bi-Monthly")
            .Add("Quarterly")
        End With

        With Me.cbo_Frequency
            .DataSource = dt
            .ValueMember = "Frequency"
            .DisplayMember = "Frequency"
            .SelectedIndex = 0
        End With
    End Sub
#End Region

#Region "Buttons"
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
    Private Sub grd_Stages_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Stages.GotFocus
        Me.CheckButtons()
    End Sub
#Region "Up Down buttons"
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        Me.MoveUpDown(True)
    End Sub
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        Me.MoveUpDown(False)
    End Sub
    Private Sub grd_Stages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Stages.Click
        Me.CheckButtons()
    End Sub
    Private Sub CheckUpDown()
        If Me.m_DefaultStages.Count > 0 Then ' check if have any records yet
            ' Up is disabled on the first row and Down on the last, so MoveUpDown never indexes
            ' outside the list.
            If Me.grd_Stages.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                If Me.grd_Stages.CurrentRow.RowIndex = 0 Then
                    Me.btn_Up.Enabled = False
                Else
                    Me.btn_Up.Enabled = True
                End If
                If Me.grd_Stages.CurrentRow.RowIndex = Me.m_DefaultStages.Count - 1 Then
                    Me.btn_Down.Enabled = False
                Else
                    Me.btn_Down.Enabled = True
                End If
            End If
        Else
            Me.btn_Up.Enabled = False
            Me.btn_Down.Enabled = False
        End If
    End Sub
#End Region
#Region "Delete button"
    Private Sub CheckDelete()
        ' At least one stage always remains.
        Me.btn_Delete.Enabled = (Me.m_DefaultStages.Count > 1)
    End Sub
#End Region
    Private Sub CheckButtons()
        Me.CheckUpDown()
        Me.CheckDelete()
    End Sub
    Private Sub MoveUpDown(ByVal UpDown As Boolean)
        Dim iOtherRowIndex As Long = 0
        Dim iCurrentRowIndex As Long = Me.grd_Stages.CurrentRow.RowIndex
        Dim lCurrentOrdinal As Long = Me.m_DefaultStages(iCurrentRowIndex).Ordinal
        Dim dCurrentDeadline As Date = Me.m_DefaultStages(iCurrentRowIndex).DeadlineDate
        Dim lCurrentDays As Long = Me.m_DefaultStages(iCurrentRowIndex).Days
        If UpDown Then
            ' we are moving the current row up by one so find the previous row
            iOtherRowIndex = Me.grd_Stages.CurrentRow.RowIndex - 1
        Else ' move down
            iOtherRowIndex = Me.grd_Stages.CurrentRow.RowIndex + 1
        End If
        ' switch the ordinals of the other row and the current row
        With Me.m_DefaultStages
            ' Ordinal, date and days are swapped together, so dates and day counts stay with their
            ' position and only the stage's name, type and staff move. Example: A (0, 1 Jan, 5
            ' days) and B (1, 6 Jan, 3 days); moving B up gives B (0, 1 Jan, 5 days) and A (1, 6
            ' Jan, 3 days).
            .Item(iCurrentRowIndex).Ordinal = .Item(iOtherRowIndex).Ordinal
            .Item(iCurrentRowIndex).DeadlineDate = .Item(iOtherRowIndex).DeadlineDate
            .Item(iCurrentRowIndex).Days = .Item(iOtherRowIndex).Days

            .Item(iOtherRowIndex).Ordinal = lCurrentOrdinal
            .Item(iOtherRowIndex).DeadlineDate = dCurrentDeadline
            .Item(iOtherRowIndex).Days = lCurrentDays
            .Sort(Function(x, y) x.Ordinal.CompareTo(y.Ordinal))
        End With
        With Me.grd_Stages
            ' refresh so that sort shows immediately
            .Refetch()
            ' The moved stage now sits at the other index, so the selection follows it.
            .Row = iOtherRowIndex
            .Focus()
        End With
    End Sub
    Private Sub RecalculateDatesAndDays(Optional ByVal StartIndex As Long = 0)
        clsServiceManager.RecalculateDefaultStagesDatesAndDays(StartIndex, Me.m_DefaultStages)
        Me.grd_Stages.Refetch()
    End Sub

#End Region

    Private Sub grd_Stages_UpdatingCell(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles grd_Stages.UpdatingCell
        Dim bChanged As Boolean = False
        If Not Me.m_Loading Then
            If e.Column.Key = "Days" Then
                ' update the days deadline and lock deadline date
                Me.m_DefaultStages(Me.grd_Stages.CurrentRow.RowIndex).Days = CLng(e.Value)
                bChanged = True
            ElseIf e.Column.Key = "DeadlineDate" Then
                If ValidateNewDate(CDate(e.Value)) Then
                    Me.m_DefaultStages(Me.grd_Stages.CurrentRow.RowIndex).DeadlineDate = CDate(e.Value)
                    bChanged = True
                Else
                    MsgBox("The date of this workflow stage cannot be before the date of the previous workflow stage.", MsgBoxStyle.Information, "Requested Date")
                    ' Cancelling and restoring the initial value leaves both the grid and the list
                    ' unchanged.
                    e.Value = e.InitialValue
                    e.Cancel = True
                End If
            End If
            If bChanged Then
                ' Recalculation starts at the edited row.
                Me.RecalculateDatesAndDays(Me.grd_Stages.CurrentRow.RowIndex)
            End If
        End If
    End Sub

    Private Function ValidateNewDate(ByVal TheDate As Date) As Boolean
        ValidateNewDate = True

        If Me.m_DefaultStages.Count > 1 Then
            ' the date must not be before the previous stages date
            If Me.grd_Stages.CurrentRow.RowIndex > 0 Then
                ' Only the previous stage is checked, not the next one. An equal date is allowed,
                ' and the first row is always valid.
                If Me.m_DefaultStages(Me.grd_Stages.CurrentRow.RowIndex - 1).DeadlineDate > TheDate Then
                    ' this date is not valid
                    ValidateNewDate = False
                End If
            End If
        End If
    End Function

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If MsgBox("Delete " & Me.m_DefaultStages(Me.grd_Stages.CurrentRow.RowIndex).Type & " - " & Me.m_DefaultStages(Me.grd_Stages.CurrentRow.RowIndex).DeadLine & vbCrLf & _
                  "from the workflow stages?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Workflow Stage") = MsgBoxResult.Yes Then
            Dim lCounter As Long = 0
            Me.m_Removed.Add(Me.m_DefaultStages(Me.grd_Stages.CurrentRow.RowIndex))
            Me.grd_Stages.CurrentRow.Delete()
            ' Ordinals are renumbered from zero so they stay contiguous and match row indexes.
            ' Example: after deleting ordinal 1 from 0,1,2,3, the list is renumbered 0,1,2.
            Me.m_DefaultStages.Sort(Function(x, y) x.Ordinal.CompareTo(y.Ordinal))
            ' update the ordinals
            For Each action In Me.m_DefaultStages
                action.Ordinal = lCounter
                lCounter += 1
            Next
            Me.RecalculateDatesAndDays()
            Me.CheckButtons()
        End If
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        ' add another record at the end
        ' have has ordinal of 1 higher then last ordinal
        ' days deadline date is that + days of last one
        Dim oNew As New clsDefaultJobStage
        ' A job with no stages yet (a new default workflow) starts from a stage of its own, today.
        Dim oLast As clsDefaultJobStage = If(Me.m_DefaultStages.Count > 0, Me.m_DefaultStages((Me.m_DefaultStages.Count - 1)), New clsDefaultJobStage With {.Ordinal = -1, .Service = Me.m_Service.ServiceRefNo})
        With oNew
            .Ordinal = oLast.Ordinal + 1
            .Days = 0
            .DeadLine = "New Workflow Stage"
            ' Example: if the last stage is due 10 March with 14 days, the new stage is due 24
            ' March.
            .DeadlineDate = oLast.DeadlineDate.AddDays(oLast.Days)
            .Service = oLast.Service
            ' This must match an item in the cbo_Type drop-down for the grid to show it.
            .Type = "Job Stage"
            .Staff = ClsUser.sUserName
            .Status = "Unassigned"
        End With
        Me.m_DefaultStages.Add(oNew)
        Me.grd_Stages.Refetch()
        ' put the focus on the new record
        With Me.grd_Stages
            .Row = Me.m_DefaultStages.Count - 1
            .Focus()
        End With
    End Sub

    Private Sub btn_Save_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If Me.m_Service.ClientNo = 0 AndAlso Me.m_Task Is Nothing Then
            ' No client: the job's default workflow (Options > Jobs and Workflow), stored as it stands.
            For Each oStage As clsDefaultJobStage In Me.m_Removed
                clsServiceManager.DeleteDefaultJobStageFromDatabase(oStage)
            Next
            For Each oStage As clsDefaultJobStage In Me.m_DefaultStages
                oStage.Save()
            Next
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If
        ' The stages are created before the service is marked started and saved.
        clsServiceManager.CreateInitialJobStagesAndTasks(Me.m_Service, Me.m_DefaultStages)

        'We will assume that starting a workflow marks the start of the service
        Me.m_Service.StartDate = Date.Today

        Me.m_Service.Save()

        'task may be nothing as could run manually
        If Me.m_Task Is Nothing Then
            'get the matching task
            Me.m_Task = clsServiceManager.GetMatchingTaskForService(m_Service)
        End If

        If Me.m_Task IsNot Nothing Then
            'Mark the task as complete
            Me.m_Task.Complete = True
            Me.m_Task.DateComplete = Date.Today
            Me.m_Task.Save(False)

            ' OK is set only when a task was completed. Otherwise Close on a modal form leaves the
            ' result as Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        ' make sure the staff dashboard is updated
        MDIMain.SYNC()
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        'set the form status bar icon
        Me.Icon = My.Resources.PracticeManager

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
