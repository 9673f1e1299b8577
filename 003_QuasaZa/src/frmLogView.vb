' Shows the stored log entries for one client, or for all clients, in a grid and highlights the
' entries that a refresh from BRAROZO OpenSpace added or changed. On load and on Update, InitRead
' first keeps a snapshot of the stored entries, takes or waits on the osr lock, and runs the
' background worker. The worker asks clsOpenspaceManager for file status, and its completion
' handler either closes the form or reloads the grid. Row formatting then compares each bound
' entry with the snapshot to pick its colour.
Imports ClientManager_BLL
Imports System.IO
Imports Janus.Windows.GridEX

Public Class frmLogView

#Region "Declarations & Constructors"

    ''' <summary>
    ''' Entries currently bound to the grid, rebuilt by RefreshData after each worker run.
    ''' </summary>
    Private m_List As List(Of clsLogEntry)
    ''' <summary>
    ''' Snapshot taken before the worker runs; FormattingRow compares against it, so it must be
    ''' filled before the grid binds.
    ''' </summary>
    Private m_OrgList As List(Of clsLogEntry)
    Private m_ClientDetail As clsClientDetail
    Private m_FileInfo As clsFileInfo
    Private m_PartnerUsername As String = String.Empty
    Private m_PartnerPassword As String = String.Empty
    Private m_Usercode As String = String.Empty

    Private m_MultiClient As Boolean = False
    ''' <summary>
    ''' Lock stream opened by OpenLock in InitRead and released by CloseLock in the worker.
    ''' </summary>
    Private m_Stream As StreamReader
    Private m_JustLoop As Boolean = False
    Private m_RowStyleYellow As New GridEXFormatStyle
    Private m_RowStyleNormal As New GridEXFormatStyle
    ''' <summary>
    ''' Stays True unless GetFileStatus returns False, so when the worker skips the OpenSpace call
    ''' the form still reloads from stored entries.
    ''' </summary>
    Private m_NoClose As Boolean = True
    Private m_ErrorResult As Long = 0
    Private m_Product As Long = 0

    Public Sub New(ByVal pFileInfo As clsFileInfo, ByVal pPartnerUsername As String, ByVal pPartnerPassword As String, ByVal Usercode As String, ByVal pProduct As Long, ByVal pErrorResult As Long)

        ' This call is required by the designer.
        InitializeComponent()
        Me.m_FileInfo = pFileInfo
        ' pFileInfo is dereferenced here, so it must not be Nothing; Client itself may be.
        Me.m_ClientDetail = pFileInfo.Client
        Me.m_PartnerUsername = pPartnerUsername
        Me.m_PartnerPassword = pPartnerPassword
        Me.m_Usercode = Usercode
        Me.m_Product = pProduct
        Me.m_ErrorResult = pErrorResult

    End Sub

#End Region

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        ' Closing while the worker runs would leave its completion handler touching a disposed
        ' form.
        WaitForBWK()
        Me.Close()
    End Sub

#Region "Load and Button Click code"
    Private Sub btn_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Update.Click


        ' Update is disabled during the read so a second click cannot start the worker while it is
        ' busy.
        Me.Cursor = Cursors.WaitCursor
        btn_Update.Enabled = False

        InitRead()

        btn_Update.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmLogView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor
        SetErrorMessage()
        Me.Panel1.Dock = DockStyle.Fill
        m_RowStyleYellow.BackColor = Color.Yellow
        m_RowStyleNormal.BackColor = Color.White

        SetUserList()
        SetStatusList()
        InitRead()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' A non-zero m_ErrorResult shows a banner and disables Update, and the worker then makes no
    ''' OpenSpace call.
    ''' </summary>
    Private Sub SetErrorMessage()
        If m_ErrorResult > 0 Then
            Dim dtLastRun As Date = clsSystemManager.ReadTimeStamp(eTimeStampColumn.OpenspaceRead)
            Dim strLastRun As String = String.Empty

            If dtLastRun <> Date.MinValue Then
                ' The escaped letters print literally as "at" between the date and the time.
                strLastRun = " Log was last updated on " & Format(dtLastRun, "dd/MM/yyyy \a\t HH:mm")
            End If

            ' The even test comes first, so 3 is reached only among odd codes: 4 gives invalid
            ' credentials, 3 gives no credentials, and 1 or 5 gives the contact message.
            If m_ErrorResult Mod 2 = 0 Then
                Me.Label1.Text = "Your BRAROZO OpenSpace credentials are invalid. To update your details please go to File, My Settings in Practice Manager." & strLastRun
            ElseIf m_ErrorResult = 3 Then
                Me.Label1.Text = "You do not have any BRAROZO OpenSpace credentials. To enter your details please go to File, My Settings in Practice Manager." & strLastRun
            Else
                Me.Label1.Text = "BRAROZO OpenSpace could not be contacted. Please check you network or internet connection." & strLastRun
            End If

            Me.pnlMessage.Visible = True
            Me.btn_Update.Enabled = False
        Else
            Me.pnlMessage.Visible = False
            Me.btn_Update.Enabled = True
        End If
    End Sub

#End Region


    Private Sub InitRead()
        'Need the orglist for highlighting new entries
        GetOrgList()

        clsSystemManager.RemoveAllLocks(eLockType.osr)

        ' When another lock is still present this run only waits for it to be removed rather than
        ' opening its own.
        If clsSystemManager.LockExistsForOpenspaceRead() = True Then
            'Dont create a new one just loop
            m_JustLoop = True
        Else
            m_JustLoop = False
            clsSystemManager.OpenLock(m_Stream, eLockType.osr)
        End If

        bwk_GetStaus.RunWorkerAsync()
        ' Blocks the caller until the worker and its completion handler have finished, so callers
        ' see the refreshed grid.
        WaitForBWK()

    End Sub

    Private Sub RefreshData()
        WaitForBWK()
        Me.grd_Log.DataSource = Nothing

        ' Branches in order: client GUID and product give entries for that product; GUID alone
        ' gives all of the client's entries; no GUID but a RepID gives an empty list; otherwise
        ' every client's entries in multi-client mode.
        If (Not (Me.m_ClientDetail Is Nothing) AndAlso (Not (String.IsNullOrEmpty(Me.m_ClientDetail.ClientCompanyGUID)))) AndAlso (Not Me.m_Product = 0) Then
            Me.m_MultiClient = False
            Me.m_List = clsLogManager.ReadAllEntries(m_ClientDetail.ClientCompanyGUID, m_Product)
        ElseIf (Not (Me.m_ClientDetail Is Nothing) AndAlso (Not (String.IsNullOrEmpty(Me.m_ClientDetail.ClientCompanyGUID)))) AndAlso (Me.m_Product = 0) Then
            Me.m_MultiClient = False
            Me.m_List = clsLogManager.ReadAllEntries(m_ClientDetail.ClientCompanyGUID)
        ElseIf Not (String.IsNullOrEmpty(m_FileInfo.RepID)) Then
            Me.m_MultiClient = False
            Me.m_List = New List(Of clsLogEntry)()
        Else
            Me.m_MultiClient = True
            Me.m_List = clsLogManager.ReadAllEntries()
        End If
        Me.grd_Log.DataSource = Me.m_List
    End Sub

    Private Sub GetOrgList()
        ' A client with RefNo 0 compares against every client's entries.
        If (Not (Me.m_ClientDetail Is Nothing) AndAlso (Not (Me.m_ClientDetail.RefNo) = 0)) Then
            Me.m_MultiClient = False
            If Not String.IsNullOrEmpty(Me.m_ClientDetail.ClientCompanyGUID) Then
                Me.m_OrgList = clsLogManager.ReadAllEntries(Me.m_ClientDetail.ClientCompanyGUID)
            Else
                Me.m_OrgList = clsLogManager.ReadAllEntries()
            End If
        Else
            Me.m_MultiClient = True
            Me.m_OrgList = clsLogManager.ReadAllEntries()
        End If
    End Sub

#Region "Log file add and view"
    Private Sub btn_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_View.Click

        ' Waits for any running update so the row is read from the list the update leaves bound.
        WaitForBWK()

        Me.btn_View.Enabled = False

        ViewLogEntry()

        Me.btn_View.Enabled = True


    End Sub

    Private Sub grd_Log_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Log.DoubleClick

        WaitForBWK()
        Me.btn_View.Enabled = False

        ViewLogEntry()

        Me.btn_View.Enabled = True


    End Sub

    Private Sub ViewLogEntry()
        ' With no current row nothing happens; a group or other non-record row gets a prompt
        ' instead.
        If (Not (Me.grd_Log.CurrentRow Is Nothing)) Then
            If (Me.grd_Log.CurrentRow.RowType = RowType.Record) Then
                Dim clientInterface As New frmViewLogEntry(CType(Me.grd_Log.CurrentRow.DataRow, clsLogEntry))
                clientInterface.ShowDialog()
            Else
                MsgBox("Please select a log entry to view.", MsgBoxStyle.Information, "View Log Entry")
                Return
            End If
        End If
    End Sub

#End Region

#Region "Background Worker"

    Private Sub bwk_GetStaus_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwk_GetStaus.DoWork

        ' A stored error code skips the OpenSpace call entirely, leaving m_NoClose True.
        If m_ErrorResult = 0 Then

            If Not m_JustLoop Then

                'Call internal method to check Repid
                'in OS - Method only calls series of methods in clsOS Manager
                If Not m_ClientDetail Is Nothing Then
                    ' An empty GUID is passed when there is no client, which is the all-clients
                    ' case.
                    m_NoClose = clsOpenspaceManager.GetFileStatus(m_ClientDetail.ClientCompanyGUID, m_PartnerUsername, m_PartnerPassword, m_Usercode, m_MultiClient)
                Else
                    m_NoClose = clsOpenspaceManager.GetFileStatus(String.Empty, m_PartnerUsername, m_PartnerPassword, m_Usercode, m_MultiClient)
                End If

                ' Releases the lock opened in InitRead once the status call returns.
                clsSystemManager.CloseLock(m_Stream, eLockType.osr)
            Else

                ' Retries removing the osr locks until RemoveAllLocks reports NoError.
                While clsSystemManager.RemoveAllLocks(eLockType.osr) <> enumSystemManager.NoError
                    Application.DoEvents()
                End While
            End If
        End If

    End Sub

    Private Sub bwk_GetStaus_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwk_GetStaus.RunWorkerCompleted
        ' An exception from DoWork arrives here; the grid still reloads from the stored entries
        ' below.
        If Not e.Error Is Nothing Then
            MsgBox("The log could not be updated from BRAROZO OpenSpace. The entries shown are the last stored ones." & vbCrLf & e.Error.Message, MsgBoxStyle.Exclamation, "Update Log")
        End If
        ' GetFileStatus returning False closes the form instead of reloading it.
        If Not m_NoClose Then
            Me.Close()
            Return
        Else
            grd_Log.DataSource = Nothing
            RefreshData()
            If Not m_List Is Nothing Then
                Me.grd_Log.DataSource = Me.m_List

            End If
        End If

    End Sub
    ''' <summary>
    ''' BackgroundWorker delivers its completion through the UI message queue, so pumping messages
    ''' here is what lets IsBusy turn False and RunWorkerCompleted run; a plain wait would never
    ''' end.
    ''' </summary>
    Private Sub WaitForBWK()

        While bwk_GetStaus.IsBusy
            Application.DoEvents()
        End While
    End Sub

#End Region


    Private Sub grd_Log_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_Log.FormattingRow

        If e.Row.RowType = RowType.Record Then


            Dim LogEntry As clsLogEntry = CType(e.Row.DataRow, clsLogEntry)
            'Highlight entry if file is not present in the org table
            Dim x As clsLogEntry
            ' An entry is highlighted when its BRAROZOFileGUID is missing from the snapshot or when
            ' Equals finds it differs from the snapshot entry.
            x = CType(m_OrgList.Find(Function(entry) entry.BRAROZOFileGUID = LogEntry.BRAROZOFileGUID), clsLogEntry)
            ' Find returns the first entry with the same file GUID, or Nothing; an entry missing
            ' from the snapshot is yellow, as is one that Equals finds different.
            If x Is Nothing OrElse Not x.Equals(LogEntry) Then
                e.Row.RowStyle = m_RowStyleYellow
            Else
                e.Row.RowStyle = m_RowStyleNormal
            End If
        End If

    End Sub


#Region "Combo filling"

    Private Sub SetUserList()

        ' Fills the Staff column's value list through modMain.
        modMain.AddUserValueListToGridEXColumn(Me.grd_Log.RootTable.Columns("Staff"))

    End Sub

    Private Sub SetStatusList()
        With Me.grd_Log.RootTable.Columns("Status")
            .HasValueList = True

            With .ValueList
                .Clear()

                ' The first argument is the stored status value and the second is the text shown;
                ' LimitToList below allows only these three values.
                .Add("ApprovalRequested", "Approval Requested")
                .Add("Approved", "Approved")
                .Add("Rejected", "Rejected")
            End With
            .LimitToList = True

        End With
    End Sub

#End Region
End Class
