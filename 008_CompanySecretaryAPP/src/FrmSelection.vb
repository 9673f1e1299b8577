' Lets the user pick clients or persons from a grid, create or amend a person in a chosen role, or
' bulk-delete client data. The caller sets Mode and the other input properties before showing the
' form, because Load calls RefreshGrid, which reads Mode to choose the data source, captions and
' visible buttons. Selections made through the Select button, a double-click or Enter go through
' SelectFromGridMode, which dispatches on Mode. The caller reads results back afterwards, through
' SelectedClientRefNos, SelectClientsExtra, PersonKey, OfficerKey, SelectedShareHolder or
' AddUnknownPSCStatement. Bulk deletes snapshot the checked rows into parallel arrays, then run a
' BackgroundWorker that reports progress per row.
Imports ClientManager_BLL.CorpsecCompanies
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports ClientManager_BLL.General
Imports Janus.Windows.GridEX


Public Class FrmSelection
    Public Enum MaintainModes
        OFFICER
        SHAREHOLDER
        PERSON
        PARTNER
        CREATE_PARTNER
        CREATE_LLPMEMBER
        CREATE_TRUSTEE
        CHARITYOFFICER
        PSC
    End Enum
    ''' <summary>
    ''' RefreshGrid switches on this value to decide which data is loaded and which buttons are
    ''' shown, and SelectFromGridMode uses it to route a selection. Mode.ToString also appears in
    ''' the error messages, so renaming a member changes the text users see.
    ''' </summary>
    Public Enum Modes
        CREATE_SHAREHOLDER = 0
        CREATE_OFFICER = 1
        AMEND_PERSON = 2
        JOINT_SHAREHOLDER = 3
        CREATE_PARTNER = 4
        CREATE_LLPMEMBER = 5
        CREATE_TRUSTEE = 6
        CREATE_CHARITYOFFICER = 7
        CREATE_PSC = 8
        All = 9
        AllSingleSelect = 10
        SingleSelect = 11
        MultiExtra = 12
        DisplayOnly = 13
        DeleteData = 14
        NONE = 15
    End Enum
    ''' <summary>
    ''' Launch_PersonMaint only tests for HUMAN, which sets IsHuman on the maintenance form;
    ''' CORPORATE and UNKNOWN leave that form's own default in place.
    ''' </summary>
    Enum PersonType
        HUMAN
        CORPORATE
        UNKNOWN
    End Enum

    ''' <summary>
    ''' Holds the full data set loaded by RefreshGrid for the current Mode. ApplyMyFilter joins
    ''' against it and copies its RefNo column type.
    ''' </summary>
    Private AllDt As DataTable
    ''' <summary>
    ''' Loaded once, on the first Advanced click, and bound to grdFilter. ApplyMyFilter declares a
    ''' local of the same name, so it never touches this field.
    ''' </summary>
    Private FilterDt As DataTable

    ''' <summary>
    ''' RefNos of the chosen clients, read by the caller through SelectedClientRefNos.
    ''' AddExtraClient and btn_SelectAll fill it; GetSelected, SelectClientIDsFromGrid and
    ''' btn_SelectAll clear it first.
    ''' </summary>
    Private lst_SelectedClients As New List(Of Long)
    Private m_ClientCode As String = String.Empty
    ''' <summary>
    ''' Each AddExtraClient call appends one entry here, paired with the RefNo it adds to
    ''' lst_SelectedClients.
    ''' </summary>
    Private m_SelectedClientExtra As New List(Of stcSelectedClients)
    ''' <summary>
    ''' When True, GetSelected takes every record row whether or not its ClientSelect box is ticked.
    ''' btn_SelectAll sets it to True and bt_Select sets it to False.
    ''' </summary>
    Private m_AllSelected As Boolean = False
    ''' <summary>
    ''' Copied from LShowAll at the end of RefreshGrid and passed to getFilterTable the first time
    ''' the advanced filter opens.
    ''' </summary>
    Private m_ShowAll As Boolean = False
    ''' <summary>
    ''' Editing the ClientSelect cell toggles a row's RefNo in this list, and FormattingRow unchecks
    ''' every row whose RefNo is in it.
    ''' </summary>
    Private lstMultiClientDist As New List(Of Long)
    Private m_DistGroup As Long

    Private m_OfficerKey As Long
    Private m_PersonKey As Long

    ''' <summary>
    ''' A snapshot of the checked rows taken by SetGridArrays. Its Count bounds the DoWork loop, so
    ''' later changes to the grid do not alter a running delete.
    ''' </summary>
    Private m_arrClients() As GridEXRow
    ''' <summary>
    ''' The number of checked rows in the last snapshot. It is the progress bar maximum and the
    ''' value at which ProgressChanged resets the bar.
    ''' </summary>
    Private m_DelCount As Integer

    'bulk delete arrays
    Private m_arrRefnos() As Integer
    ''' <summary>
    ''' This array and the three after it are parallel to m_arrRefnos: index i in each holds a value
    ''' from the i-th checked row.
    ''' </summary>
    Private m_arrRepIDs() As String
    Private m_arrTypes() As String
    Private m_arrNames() As String
    Private m_arrClientIDs() As String
    Private m_iCountTotal As Integer
    ''' <summary>
    ''' True when whole clients are deleted and False when only their historical data is deleted.
    ''' The completion handler uses it to choose its message and to decide whether to reload the
    ''' grid.
    ''' </summary>
    Private m_bDelClient As Boolean
    ''' <summary>
    ''' Set by btn_BulkDelete to one day before the date picker's value, and passed as the cut-off
    ''' date to each background deletion.
    ''' </summary>
    Private m_dtDeleteFrom As Date


    ''' <summary>
    ''' The setter stores the caller's list object itself, so the toggles made while editing
    ''' ClientSelect change that same list in place.
    ''' </summary>
    Public Property AlreadyInDistributionRefNos() As List(Of Long)
        Get
            Return lstMultiClientDist
        End Get
        Set(ByVal Value As List(Of Long))
            lstMultiClientDist = Value
        End Set
    End Property

    Public ReadOnly Property ClientCode() As String
        Get
            Return m_ClientCode
        End Get
    End Property

    ''' <summary>
    ''' Read only in DisplayOnly mode, where RefreshGrid loads the clients of this distribution
    ''' group.
    ''' </summary>
    Public Property DistributionGroupRefNo() As Long
        Get
            Return m_DistGroup
        End Get
        Set(ByVal Value As Long)
            m_DistGroup = Value
        End Set
    End Property

    Private _pOfficer As AR_Officer = Nothing
    ''' <summary>
    ''' In download mode, Load reads OfficerType to decide which add button to show. The value is
    ''' also passed on unchanged to FrmPersonMaintain.
    ''' </summary>
    Public Property pOfficer() As AR_Officer
        Get
            Return _pOfficer
        End Get
        Set(ByVal Value As AR_Officer)
            _pOfficer = Value
        End Set
    End Property

    Private _PSC As DataRow
    ''' <summary>
    ''' Passed as PSCDownload in CREATE_PSC download mode. When it is Nothing, RefreshGrid lets
    ''' LogRef decide whether the unidentified-PSC button is shown.
    ''' </summary>
    Public Property PSCDetail() As DataRow
        Get
            Return _PSC
        End Get
        Set(ByVal Value As DataRow)
            _PSC = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads and writes the grid column's visibility directly, with no backing field, so it only
    ''' works once InitializeComponent has built the columns in New.
    ''' </summary>
    Public Property ShowEmailColumn() As Boolean
        Get
            Return GRDSelection.RootTable.Columns("Email1").Visible
        End Get
        Set(ByVal value As Boolean)
            GRDSelection.RootTable.Columns("Email1").Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Copied from the person maintenance form after its dialog closes; it stays 0 until
    ''' Launch_PersonMaint has run.
    ''' </summary>
    Public ReadOnly Property OfficerKey() As Long
        Get
            Return m_OfficerKey
        End Get
    End Property

    Public ReadOnly Property PersonKey() As Long
        Get
            Return m_PersonKey
        End Get
    End Property

    Private _Mode As Modes = FrmSelection.Modes.NONE
    ''' <summary>
    ''' Must be set before the form loads, because Load calls RefreshGrid. With the default NONE, no
    ''' case matches, and the grid is bound to whatever AllDt already holds, which is Nothing on
    ''' first load.
    ''' </summary>
    Public Property Mode() As Modes
        Get
            Return _Mode
        End Get
        Set(ByVal Value As Modes)
            _Mode = Value
        End Set
    End Property

    Private _Is_LLP As Boolean = False
    Public Property Is_LLP() As Boolean
        Get
            Return _Is_LLP
        End Get
        Set(ByVal Value As Boolean)
            _Is_LLP = Value
        End Set
    End Property

    Private _Is_Download As Boolean = False
    Public Property Is_Download() As Boolean
        Get
            Return _Is_Download
        End Get
        Set(ByVal Value As Boolean)
            _Is_Download = Value
        End Set
    End Property

    Private _Is_Guarantee As Boolean
    Public Property Is_Guarantee() As Boolean
        Get
            Return _Is_Guarantee
        End Get
        Set(ByVal Value As Boolean)
            _Is_Guarantee = Value
        End Set
    End Property

    Private _AllPersons As Boolean = False
    Public Property AllPersons() As Boolean
        Get
            Return _AllPersons
        End Get
        Set(ByVal Value As Boolean)
            _AllPersons = Value
        End Set
    End Property

    Private _FilterText As String = Nothing
    ''' <summary>
    ''' In CREATE_OFFICER and CREATE_PSC the value is compared with "". VB treats the default
    ''' Nothing as equal to "", so an unset filter takes the empty-filter branch.
    ''' </summary>
    Public Property FilterText() As String
        Get
            Return _FilterText
        End Get
        Set(ByVal Value As String)
            _FilterText = Value
        End Set
    End Property


    Private _TargetType As String = ""
    Public Property TargetType() As String
        Get
            Return _TargetType
        End Get
        Set(ByVal Value As String)
            _TargetType = Value
        End Set
    End Property

    'Return the details of the joint share holder selected:
    Private m_SelectedSH As JointShareHolder = Nothing
    ''' <summary>
    ''' Set only by SelectJointShareHolderFromGrid, in JOINT_SHAREHOLDER mode; otherwise it stays
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property SelectedShareHolder() As JointShareHolder
        Get
            Return m_SelectedSH
        End Get
    End Property

    Private m_ExcludeJSH As String = String.Empty
    ''' <summary>
    ''' A comma-separated RefNo list. RefreshGrid puts the current client's RefNo in front: with
    ''' ExcludeSH "12, 15" and client 7, the list passed on becomes "7, 12, 15".
    ''' </summary>
    Public Property ExcludeSH() As String
        Get
            Return m_ExcludeJSH
        End Get
        Set(ByVal Value As String)
            m_ExcludeJSH = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list rather than a copy, so later selections in the same form instance
    ''' change what the caller already holds.
    ''' </summary>
    Public ReadOnly Property SelectedClientRefNos() As List(Of Long)
        Get
            Return lst_SelectedClients
        End Get
    End Property

    Public ReadOnly Property SelectClientsExtra() As List(Of stcSelectedClients)

        Get
            Return m_SelectedClientExtra
        End Get
    End Property

    Private _WithCSJob As Boolean
    ''' <summary>
    ''' Passed on to FrmPersonMaintain as HasCSJob.
    ''' </summary>
    Public Property WithCSJob() As Boolean
        Get
            Return _WithCSJob
        End Get
        Set(ByVal Value As Boolean)
            _WithCSJob = Value
        End Set
    End Property
    Private _AllSelected As Boolean
    ''' <summary>
    ''' Recomputed at the end of every Select click by comparing checked rows with all rows, and set
    ''' to True by btn_SelectAll outside MultiExtra. It is separate from m_AllSelected, which drives
    ''' GetSelected.
    ''' </summary>
    Public Property AllSelected() As Boolean
        Get
            Return _AllSelected
        End Get
        Set(ByVal Value As Boolean)
            _AllSelected = Value
        End Set
    End Property

    Private _ViewArchived As Boolean
    ''' <summary>
    ''' Records the archive flag used by the most recent RefreshGrid call.
    ''' </summary>
    Public Property ViewArchived() As Boolean
        Get
            Return _ViewArchived
        End Get
        Set(ByVal Value As Boolean)
            _ViewArchived = Value
        End Set
    End Property

    Private m_UnknownPSC As Boolean = False
    ''' <summary>
    ''' Becomes True only after the user confirms the unidentified-PSC prompt.
    ''' </summary>
    Public ReadOnly Property AddUnknownPSCStatement() As Boolean
        Get
            Return m_UnknownPSC
        End Get
    End Property
    Private m_Logref As Long = 0
    ''' <summary>
    ''' A nonzero value makes Launch_PersonMaint withdraw that log entry and save a manual PSC
    ''' statement. It also hides the unidentified-PSC button when PSCDetail is Nothing.
    ''' </summary>
    Public Property LogRef() As Long
        Get
            Return m_Logref
        End Get
        Set(ByVal value As Long)
            m_Logref = value
        End Set
    End Property
    Private _DownloadDifferences As List(Of DownloadDifference)
    Public Property DownloadDifferences() As List(Of DownloadDifference)
        Get
            Return _DownloadDifferences
        End Get
        Set(ByVal Value As List(Of DownloadDifference))
            _DownloadDifferences = Value
        End Set
    End Property
    Private _BreakDown As CHDownloadBreakdown
    ''' <summary>
    ''' Launch_PersonMaint wraps this value in a one-item list for the maintenance form's
    ''' OfficerDownloadBreakdown.
    ''' </summary>
    Public Property BreakDown() As CHDownloadBreakdown
        Get
            Return _BreakDown
        End Get
        Set(ByVal Value As CHDownloadBreakdown)
            _BreakDown = Value
        End Set
    End Property

    ''' <summary>
    ''' One instance serves every data load in this form, including RefreshGrid and the filter
    ''' table.
    ''' </summary>
    Private oClientStore As New ClientStoreBLL

    'Add a new Person - this can be a HUMAN or a CORPORATE Person:
    Private Sub bt_AddHumanPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_AddHumanPerson.Click
        ' A refno of 0 tells Launch_PersonMaint to open a blank person rather than an existing
        ' one. The form closes once that dialog returns, so the caller can read PersonKey and
        ' OfficerKey.
        Launch_PersonMaint(PersonType.HUMAN, 0, "Individual") 'Shareholder Of An Individual Client
        Me.Close()
    End Sub

    Private Sub bt_AddCorporatePerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_AddCorporatePerson.Click
        ' The entity type passed here is a fixed literal, whereas grid-launched persons pass the
        ' TYPE cell of their row.
        Launch_PersonMaint(PersonType.CORPORATE, 0, "Private Company Limited by Shares") 'Shareholder of a Corporate Client 
        Me.Close()
    End Sub

    ''' <summary>
    ''' Configures a FrmPersonMaintain from this form's properties, maps Mode to that form's mode,
    ''' and shows it modally. Afterwards it may save a PSC statement, then copies back the person
    ''' and officer keys. Lrefno 0 opens a blank person; any other value opens that existing record.
    ''' </summary>
    Public Sub Launch_PersonMaint(ByVal PersonTypeIn As PersonType, ByVal Lrefno As Long, ByVal sEntityType As String)
        Dim formPerMaint As New FrmPersonMaintain
        Dim LExceptions As New List(Of General.CompSec_Errors)
        Try


            'Load the client as a Shareholder given we know the mode is create shareholder - otherwise we are creating an officer for this client:
            With formPerMaint
                .HasCSJob = _WithCSJob 'set value ensure that the check box is not checked automatically
                .EntityType = sEntityType

                ' Only HUMAN sets the flag, and nothing here sets it to False.
                If PersonTypeIn = PersonType.HUMAN Then
                    .IsHuman = True
                End If

                .Is_Guarantee = Is_Guarantee
                .Is_Download = Is_Download

                ' A new person gets RefNoIn 0 and its new-record tabs hidden. AMEND_PERSON maps to
                ' OFFICER here but to ALLROLES for an existing person. Modes with no case here,
                ' such as JOINT_SHAREHOLDER or All, leave MyMode at the form's default.
                If Lrefno = 0 Then
                    .RefNoIn = 0
                    .OfficerKey = 0
                    .HideNewTabs()
                    Select Case Mode

                        Case Modes.CREATE_SHAREHOLDER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.SHAREHOLDER

                        Case FrmSelection.Modes.AMEND_PERSON
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.OFFICER

                        Case Modes.CREATE_OFFICER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.OFFICER

                        Case Modes.CREATE_PARTNER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.PARTNERSHIPMEMBER

                        Case Modes.CREATE_LLPMEMBER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.LLPMEMBER

                        Case Modes.CREATE_TRUSTEE
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.TRUSTEE

                        Case Modes.CREATE_CHARITYOFFICER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.CHARITYOFFICER

                        Case Modes.CREATE_PSC
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.PSC
                            ' For a new PSC, PSCDownload is assigned even when PSCDetail is
                            ' Nothing. The existing-person branch below adds a null check first.
                            If Is_Download Then
                                .PSCDownload = PSCDetail
                            End If

                    End Select
                Else
                    .RefNoIn = Lrefno
                    .OfficerKey = 0

                    Select Case Mode
                        Case Modes.CREATE_SHAREHOLDER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.SHAREHOLDER

                        Case Modes.CREATE_OFFICER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.OFFICER

                        ' An existing person opened to amend gets every role, rather than the
                        ' single role a create mode gives.
                        Case Modes.AMEND_PERSON
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.ALLROLES

                        Case Modes.CREATE_PARTNER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.PARTNERSHIPMEMBER

                        Case Modes.CREATE_LLPMEMBER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.LLPMEMBER

                        Case Modes.CREATE_TRUSTEE
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.TRUSTEE

                        Case Modes.CREATE_CHARITYOFFICER
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.CHARITYOFFICER

                        Case Modes.CREATE_PSC
                            .MyMode = CompanySecretary_APP.FrmPersonMaintain.Modes.PSC
                            If Is_Download Then
                                If PSCDetail IsNot Nothing Then
                                    .PSCDownload = PSCDetail
                                End If
                            End If
                    End Select
                End If

                .Is_LLP = Is_LLP
                .pOfficer = Me.pOfficer

                ' The list always gets exactly one entry, the current BreakDown value, which is
                ' Nothing if the caller never set it.
                Dim LOfficerDownloads As New List(Of CHDownloadBreakdown)
                If LOfficerDownloads IsNot Nothing Then
                    LOfficerDownloads.Add(_BreakDown)
                    .OfficerDownloadBreakdown = LOfficerDownloads
                End If

                ' Blocks until the maintenance form closes. Everything after this line reads that
                ' form's results.
                .ShowDialog()

                'Mark the statement as stale (willl be replaced in the resolve screen):
                If .Person_Key <> 0 AndAlso .OfficerKey <> 0 Then
                    ' Runs only when the dialog produced both a person key and an officer key, a
                    ' log entry was supplied, and the mode is CREATE_PSC.
                    If Me.m_Logref <> 0 Then
                        If Me.Mode = Modes.CREATE_PSC Then

                            'remove reference to log entry so other users have a chance to see the changes
                            clsConditionManager.WithdrawStatementInLog(m_Logref, 0)

                            'add PSC statement to live data
                            Dim PSCs As DataTable = (New ClientStoreBLL).bo_Get_PSCsCheckData(.Person_Key, .OfficerKey, General_SelectedClient.RefNo, True)
                            ' Only the first returned row is used. A null table or an empty result
                            ' skips the statement silently.
                            If PSCs IsNot Nothing Then
                                Dim PSCRow As DataRow = PSCs.AsEnumerable.ElementAtOrDefault(0)
                                If PSCRow IsNot Nothing Then
                                    Dim LPSC As New clsPSCChangeRow(PSCRow)
                                    LPSC.PSCRowType = PSCChangeRowType.ManualStatement
                                    LPSC.NotificationRow = False
                                    LPSC.StatementType = "Statement"
                                    ' The status comes from TranslateStatement_OrdinalToRefNo with
                                    ' the literal arguments shown, and the short statement text is
                                    ' looked up from that status, so the two stay consistent.
                                    LPSC.Status = clsConditionManager.TranslateStatement_OrdinalToRefNo(PSCType.REGISTER, ConditionType.PSCStatement, 6, 1)
                                    LPSC.Statement = clsConditionManager.GetCHShortStatement(LPSC.Status, True)
                                    LPSC.DateChanged = Date.Today
                                    ' The saved statement row carries PersonKey 0, not the key of
                                    ' the person just created.
                                    LPSC.PersonKey = 0
                                    LPSC.Save()
                                End If
                            End If
                        End If
                    End If
                End If

                ' Copied even if the user cancelled, so the caller gets whatever keys the
                ' maintenance form holds, possibly 0.
                m_PersonKey = .Person_Key
                m_OfficerKey = .OfficerKey

            End With

        Catch ex As Exception
            ' Any failure is reported with the current Mode name. The Finally block still disposes
            ' the maintenance form.
            General.Helpers.LoadSysErrors(LExceptions, ex)
            MsgBox("SYSTEM ERROR:  " & Mode.ToString & vbCrLf & vbCrLf & General.Helpers.DisplayErrors(LExceptions, vbCrLf))
        Finally
            formPerMaint.Dispose()
        End Try

    End Sub

    Private Sub bt_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Select.Click

        Dim selectedRow As Janus.Windows.GridEX.GridEXRow
        Dim allRows As New List(Of Janus.Windows.GridEX.GridEXRow)
        Dim selectedRows As New List(Of Janus.Windows.GridEX.GridEXRow)

        Try

            ' MultiExtra ignores the current-row checks below. GetSelected gathers the ticked
            ' rows, plus the current row when at most one is ticked.
            If Me.Mode = Modes.MultiExtra Then
                m_AllSelected = False
                GetSelected()
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            ElseIf Not GRDSelection.CurrentRow Is Nothing Then

                ' When the cursor sits on a group total row, every checked row is taken instead of
                ' a single record. Setting DialogResult on a modal form also closes it.
                If GRDSelection.CurrentRow.RowType = RowType.GroupTotalRow Then
                    Dim selectedRows2 As GridEXRow() = GRDSelection.GetCheckedRows
                    If selectedRows2.Count > 0 Then
                        For Each checkedRow As GridEXRow In selectedRows2
                            AddExtraClient(checkedRow)
                        Next

                        DialogResult = Windows.Forms.DialogResult.OK
                    End If

                ElseIf GRDSelection.Row >= 0 Then
                    selectedRow = GRDSelection.GetRow(GRDSelection.Row)

                    If selectedRow.RowType = RowType.Record Then
                        SelectFromGridMode(selectedRow)
                        DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If

                End If

            End If

            ' Runs after every branch, including those that already closed the form. For example,
            ' 8 unchecked and 2 checked rows give 10 against 2, so AllSelected becomes False.
            allRows.AddRange(GRDSelection.GetUncheckedRows())
            allRows.AddRange(GRDSelection.GetCheckedRows())
            selectedRows.AddRange(GRDSelection.GetCheckedRows())

            If allRows.Count = selectedRows.Count Then AllSelected = True Else AllSelected = False

        Catch ex As Exception
            MsgBox("frmSelection : bt_select_click()" & vbCrLf & ex.Message & vbCrLf & If(ex.InnerException IsNot Nothing, ex.InnerException.ToString, ""), MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub FrmSelection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the background delete runs, because the worker still reads this
        ' form's arrays and controls.
        If bwkr_BulkDelete.IsBusy Then
            MessageBox.Show("Please wait for delete process to end before closing the form", "Delete Client Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        Me.SplitContainer1.Panel2Collapsed = True


        ' LIs_CorpOfficer is always False here, so only Is_Download and pOfficer decide which add
        ' buttons appear.
        Dim LIs_CorpOfficer = False
        If Is_Download And Not LIs_CorpOfficer Then
            If Not pOfficer Is Nothing Then
                ' Contains is case-sensitive, so only an OfficerType holding "Corporate" with that
                ' capitalisation hides the individual button.
                If pOfficer.OfficerType.Contains("Corporate") Then
                    Me.bt_AddHumanPerson.Visible = False
                    Me.bt_AddCorporatePerson.Visible = True
                    Me.bt_Select.Location = New Point(921, 18)


                Else

                    Me.bt_AddHumanPerson.Visible = True
                    Me.bt_AddCorporatePerson.Visible = False
                    Me.bt_Select.Location = New Point(921, 18)
                    Me.bt_AddHumanPerson.Location = New Point(684, 18)
                End If
            End If
        Else


            Me.bt_AddHumanPerson.Visible = True
            Me.bt_AddCorporatePerson.Visible = True
        End If

        ' Must run after the button setup above, because several modes hide the add buttons again
        ' inside RefreshGrid.
        RefreshGrid(False)

        ' DeleteData swaps the selection buttons for the bulk-delete controls. Cancel starts
        ' disabled and is enabled only by DeleteControlsInUse while a delete runs.
        If Mode = Modes.DeleteData Then

            btn_BulkDelete.Visible = True
            cc_DeleteHistoricalDataFrom.Visible = True
            lbl_HistoricalData.Visible = True
            btn_CancelDelete.Visible = True
            btn_CancelDelete.Enabled = False
            btn_DeleteBulkClient.Visible = True
            bt_Select.Visible = False
            btn_SelectAll.Visible = False
        Else
            btn_BulkDelete.Visible = False
            cc_DeleteHistoricalDataFrom.Visible = False
            lbl_HistoricalData.Visible = False
            btn_DeleteBulkClient.Visible = False
            btn_CancelDelete.Visible = False
        End If

        ' Outside DeleteData the status strip is hidden and the form is shortened by 22 so no
        ' empty band is left.
        If Mode = Modes.DeleteData Then
            StatusStrip1.Visible = True
            lbl_BulkDelete.Text = ""
        Else
            StatusStrip1.Visible = False
            Me.Height -= 22
        End If

    End Sub


    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        'This form is always modal:
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also reached by Enter through the KeyDown handler. DisplayOnly and DeleteData never select
    ''' from the grid.
    ''' </summary>
    Private Sub GRDSelection_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRDSelection.DoubleClick
        If Mode = Modes.DisplayOnly Or Mode = Modes.DeleteData Then Exit Sub
        Dim LExceptions As New List(Of General.CompSec_Errors)
        Try
            If Not GRDSelection.CurrentRow Is Nothing And GRDSelection.Row >= 0 Then

                Dim selectedRow As Janus.Windows.GridEX.GridEXRow
                selectedRow = GRDSelection.CurrentRow

                If selectedRow.RowType = RowType.Record Then
                    ' Only a positive Refno is selected. A record with Refno 0 or less closes the
                    ' form with no DialogResult.
                    If selectedRow.Cells("Refno").Value > 0 Then

                        SelectFromGridMode(selectedRow)

                        DialogResult = Windows.Forms.DialogResult.OK

                    Else


                        Me.Close()
                    End If

                End If

            Else

                MsgBox("Please select a client!", MsgBoxStyle.Information, "Client Selection")

            End If

        Catch ex As Exception
            General.Helpers.LoadSysErrors(LExceptions, ex)
            MsgBox("SYSTEM ERROR:  " & Mode.ToString & vbCrLf & vbCrLf & General.Helpers.DisplayErrors(LExceptions, vbCrLf))
            ' After an error the form closes rather than leaving a half-set selection open.
            Me.Close()
        End Try

    End Sub

    Private Sub btreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btreset.Click
        ' Clears the column filters and grouping on both grids, then rebuilds the main grid from
        ' grdFilter's unfiltered rows through ApplyMyFilter.
        GRDSelection.RemoveFilters()

        ' Groups are removed from the highest index down, so each RemoveAt leaves the lower
        ' indexes unchanged.
        For i As System.Int32 = GRDSelection.RootTable.Groups.Count - 1 To 0 Step -1
            GRDSelection.RootTable.Groups.RemoveAt(i)
        Next

        FilterEditor1.FilterCondition = Nothing
        grdFilter.RemoveFilters()

        ApplyMyFilter()
        Me.SplitContainer1.Panel2Collapsed = True
        Me.btn_AdvancedFilter.Text = "Advanced"
    End Sub

    ''' <summary>
    ''' Rebinds the main grid to the rows of AllDt whose RefNo appears among the rows grdFilter
    ''' currently shows. Example: AllDt holds 1, 2, 3 and grdFilter shows 2, 3, 3; the join yields
    ''' 2, 3, 3 and Distinct, which compares the same AllDt row objects, leaves 2, 3. When grdFilter
    ''' shows no rows, the main grid is unbound and empty. When grdFilter has rows but none of their
    ''' RefNos is in AllDt, the main grid is bound to an empty copy of AllDt.
    ''' </summary>
    Private Sub ApplyMyFilter()
        ' The RefNo column copies AllDt's type because the join compares boxed values with Equals,
        ' and a Long never equals an Integer of the same number.
        Dim FilterDt As New DataTable
        'Column 
        Dim FilterDc As New DataColumn
        FilterDc.DataType = Me.AllDt.Columns.Item("RefNo").DataType
        FilterDc.ColumnName = "RefNo"
        FilterDt.Columns.Add(FilterDc)

        FilterDt.TableName = "FilterR"
        Me.AllDt.TableName = "AllRecs"

        'Add rows to table
        If Me.grdFilter.RowCount = 0 Then
            Me.GRDSelection.DataSource = Nothing
        Else
            For Each Dcx In Me.grdFilter.GetRows
                FilterDt.Rows.Add(New Object() {Dcx.Cells.Item("Refno").Value})
            Next Dcx
            Dim myRows As IEnumerable(Of DataRow) = (From All In Me.AllDt Join Fil In FilterDt On All("RefNo") Equals Fil("RefNo") Select All).Distinct()
            Dim myDataTable As DataTable
            If myRows.Any() Then
                ' CopyToDataTable throws on an empty sequence, which is why an empty match falls
                ' back to a schema-only Clone of AllDt.
                myDataTable = myRows.CopyToDataTable
            Else
                myDataTable = Me.AllDt.Clone()
            End If
            Me.GRDSelection.DataSource = myDataTable
        End If
        ' Refetch makes the grid reread the source it was just given.
        Me.GRDSelection.Refetch()
    End Sub


    Private Sub FilterEditor1_FilterConditionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterEditor1.FilterConditionChanged
        ' Each change to the filter condition rebuilds the main grid from the rows grdFilter then
        ' shows.
        ApplyMyFilter()
    End Sub


    Private Sub btn_AdvancedFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AdvancedFilter.Click
        ' The filter table is fetched only once per form. DeleteData passes True as the second
        ' argument and every other mode passes False, together with the m_ShowAll saved by
        ' RefreshGrid.
        If FilterDt Is Nothing Then
            If Mode = Modes.DeleteData Then
                FilterDt = oClientStore.getFilterTable(m_ShowAll, True)
            Else
                FilterDt = oClientStore.getFilterTable(m_ShowAll, False)
            End If
            grdFilter.DataSource = FilterDt
        End If

        ' The button caption and the collapsed filter panel toggle together, so the caption always
        ' names the view a click will switch to.
        If Me.btn_AdvancedFilter.Text = "Advanced" Then
            Me.btn_AdvancedFilter.Text = "Basic"
        Else
            Me.btn_AdvancedFilter.Text = "Advanced"
        End If
        Me.SplitContainer1.Panel2Collapsed = Not Me.SplitContainer1.Panel2Collapsed

    End Sub

    Private Sub btn_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectAll.Click
        ' Grouping is removed first so GetRows returns only the bound record rows and no group
        ' headers.
        For i As System.Int64 = GRDSelection.RootTable.Groups.Count - 1 To 0 Step -1
            GRDSelection.RootTable.Groups.RemoveAt(CType(i, Integer))
        Next

        ' MultiExtra collects full client details and closes through DialogResult. Other modes
        ' fill only the RefNo list, not SelectClientsExtra, and Hide the form so its lists stay
        ' readable.
        If Me.Mode = Modes.MultiExtra Then
            m_AllSelected = True
            GetSelected()
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.lst_SelectedClients.Clear()
            ' Capacity is set to the row count up front so the list never grows while filling.
            Me.lst_SelectedClients.Capacity = GRDSelection.GetRows.Count
            For Each DRow In GRDSelection.GetRows
                lst_SelectedClients.Add(CType(DRow.Cells("RefNo").Value, Long))
            Next DRow
            Me.AllSelected = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lst_SelectedClients from the ticked rows, or from every record row when
    ''' m_AllSelected is set. The current row is added if it is missing and at most one row was
    ''' taken. For example, nothing ticked with current row 42 gives [42], while ticked 17 with
    ''' current 42 gives [17, 42].
    ''' </summary>
    Private Sub GetSelected()
        Dim RecCount As Long = 0
        Me.lst_SelectedClients.Clear()
        ' Grouping is removed so GetRows yields record rows rather than group rows.
        For i As System.Int64 = GRDSelection.RootTable.Groups.Count - 1 To 0 Step -1
            GRDSelection.RootTable.Groups.RemoveAt(CType(i, Integer))
        Next

        For Each DRow In GRDSelection.GetRows

            If m_AllSelected OrElse DRow.Cells("ClientSelect").Value = True Then
                AddExtraClient(DRow)
                RecCount = RecCount + 1
            End If

        Next DRow

        If GRDSelection.CurrentRow IsNot Nothing Then
            If Not lst_SelectedClients.Contains(GRDSelection.CurrentRow.Cells("RefNo").Value) AndAlso RecCount <= 1 Then
                AddExtraClient(GRDSelection.CurrentRow)
            End If
        End If

    End Sub

    Private Sub AddExtraClient(ByVal Drow As GridEXRow)
        ' Group and total rows carry no client, so they are skipped.
        If Not Drow.RowType = RowType.Record Then Exit Sub

        Dim SSClients As New stcSelectedClients
        lst_SelectedClients.Add(CType(Drow.Cells("RefNo").Value, Long))
        SSClients.Refno = Drow.Cells("RefNo").Value
        SSClients.ClientID = NzString(Drow.Cells("Client ID").Value, "")
        ' Trim drops the joining space when either part is empty; for example "" and "ACME LTD"
        ' give "ACME LTD".
        SSClients.ClientName = Trim(NzString(Drow.Cells("Forename").Value, "") & " " & NzString(Drow.Cells("Name").Value, ""))
        SSClients.Type = NzString(Drow.Cells("TYPE").Value, "")
        SSClients.RepID = NzString(Drow.Cells("RepID").Value, "")
        SSClients.OSUsername = NzString(Drow.Cells("OpenspaceUsername").Value, "")
        SSClients.Email1 = NzString(Drow.Cells("Email1").Value, "")
        SSClients.Email2 = NzString(Drow.Cells("Email2").Value, "")
        SSClients.Email3 = NzString(Drow.Cells("Email3").Value, "")

        SSClients.Salutation1 = NzString(Drow.Cells("Salutation1").Value, "")
        SSClients.Salutation2 = NzString(Drow.Cells("Salutation2").Value, "")
        SSClients.Salutation3 = NzString(Drow.Cells("Salutation3").Value, "")

        m_SelectedClientExtra.Add(SSClients)
    End Sub

    ''' <summary>
    ''' The row passed in is replaced by the grid's current row before use. JOINT_SHAREHOLDER builds
    ''' a shareholder, the client-picking modes record client IDs, and every other mode opens person
    ''' maintenance.
    ''' </summary>
    Private Sub SelectFromGridMode(ByVal Drow As GridEXRow)
        Try

            Drow = GRDSelection.GetRow(GRDSelection.Row)

            'Assumes that the modes in the grid : Officer, Shareholder, Allrecords are the only modes in which
            'a client is selected off the grid. For the rest of the modes(Create Shareholder/officer/partnergroup and person)
            'the maintenance form is launched automatically clear the contents of the current row.
            If Drow.RowType = RowType.Record Then

                Select Case Mode
                    Case Modes.JOINT_SHAREHOLDER
                        SelectJointShareHolderFromGrid(Drow)
                    Case Modes.All, Modes.AllSingleSelect, Modes.SingleSelect, Modes.MultiExtra
                        DialogResult = Windows.Forms.DialogResult.OK
                        SelectClientIDsFromGrid(Drow)
                    Case Else
                        SelectPersonFromGrid(Drow)
                End Select

            End If

        Catch ex As Exception
            MsgBox("frmSelection : SelectFromGrid()" & vbCrLf & ex.Message & vbCrLf & If(ex.InnerException IsNot Nothing, ex.InnerException.ToString, ""), MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub SelectJointShareHolderFromGrid(ByVal DRow As GridEXRow)
        Dim blnIsCorporate As Boolean = False
        ' The type test is case-insensitive. Only individual and sole trader count as
        ' non-corporate; any other type, including an empty one, is treated as corporate.
        Dim stype As String = (DRow.Cells("TYPE").Value).ToString.ToLower
        If stype = "individual" OrElse stype = "sole trader" Then
            blnIsCorporate = False
        Else
            blnIsCorporate = True
        End If
        ' The officer key is read from the default FrmPersonMaintain instance, not from a form
        ' created by Launch_PersonMaint. DBNull names become "" and a DBNull Refno becomes 0.
        m_SelectedSH = New JointShareHolder(0, General_SelectedClient.RefNo, My.Forms.FrmPersonMaintain.OfficerKey, IIf(IsDBNull(DRow.Cells("Forename").Value) = True, "", DRow.Cells("Forename").Value), IIf(IsDBNull(DRow.Cells("Name").Value) = True, "", DRow.Cells("Name").Value), blnIsCorporate, IIf(IsDBNull(DRow.Cells("Refno").Value) = True, 0, DRow.Cells("Refno").Value), IIf(IsDBNull(DRow.Cells("Name").Value) = True, "", DRow.Cells("Name").Value), IIf(IsDBNull(DRow.Cells("Forename").Value) = True, "", DRow.Cells("Forename").Value), IIf(IsDBNull(DRow.Cells("Name").Value) = True, "", DRow.Cells("Name").Value), blnIsCorporate)
        ' Hide rather than Close keeps the form alive so the caller can read SelectedShareHolder.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Records the row's displayed Client ID text as ClientCode, then rebuilds the selection lists
    ''' through GetSelected. The form is hidden so the caller can still read both.
    ''' </summary>
    Private Sub SelectClientIDsFromGrid(ByVal Drow As GridEXRow)
        lst_SelectedClients.Clear()
        m_ClientCode = String.Empty
        If Not String.IsNullOrEmpty(Drow.Cells("Client ID").Text) Then
            m_ClientCode = Drow.Cells("Client ID").Text
        End If

        GetSelected()
        Me.Hide()
    End Sub

    Private Sub SelectPersonFromGrid(ByVal Drow As GridEXRow)
        ' Lrefno is a String here and is converted back to Long when passed to Launch_PersonMaint.
        Dim Lrefno As String = Drow.Cells("Refno").Value
        Dim LEntityType As String = CStr(Drow.Cells("TYPE").Value)

        ' Rows with Refno 0 or less launch nothing but still close the form.
        If Drow.Cells("Refno").Value > 0 Then
            If LCase(LEntityType) = "individual" OrElse LCase(LEntityType) = "sole trader" Then
                Launch_PersonMaint(PersonType.HUMAN, Lrefno, LEntityType) 'shareholder of an individual client 
            Else
                Launch_PersonMaint(PersonType.CORPORATE, Lrefno, LEntityType) 'Shareholder of a Corporate Client
            End If
        End If
        Me.Close()
    End Sub

    Private Sub GRDSelection_EditingCell(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.EditingCellEventArgs) Handles GRDSelection.EditingCell
        ' The toggle happens when editing of the ClientSelect cell starts, not when its value
        ' changes. For example, with list [5], editing row 5 removes it and editing row 8 gives
        ' [5, 8].
        If GRDSelection.CurrentColumn.Key.ToLower = "clientselect" Then
            UpdateAlreadyInDistributionRefNos(GRDSelection.GetValue("refno"))
        End If

    End Sub
    Private Sub GRDSelection_FormattingRow1(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles GRDSelection.FormattingRow
        If e.Row.RowType = RowType.Record Then

            If lstMultiClientDist.Count > 0 Then
                ' Find returns 0, the default Long, when no match exists, so only a nonzero match
                ' unchecks the row.
                If lstMultiClientDist.Find(Function(x) x = e.Row.Cells("RefNo").Value) <> 0 Then
                    e.Row.CheckState = RowCheckState.Unchecked
                End If
            End If
            ' Only the displayed text of the third cell is uppercased; the bound data is
            ' unchanged.
            e.Row.Cells(2).Text = StrConv(e.Row.Cells(2).Text, VbStrConv.Uppercase)

        End If

    End Sub

    Private Sub GRDSelection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GRDSelection.KeyDown
        If GRDSelection.CurrentRow IsNot Nothing AndAlso GRDSelection.CurrentRow.RowType = RowType.Record Then
            ' Enter on a record row behaves exactly like a double-click.
            If e.KeyCode = Keys.Enter Then GRDSelection_DoubleClick(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' For the current Mode it sets captions, tooltips and button layout, loads AllDt from the
    ''' matching ClientStoreBLL query, and binds it to the grid. It then restores the value lists,
    ''' saves the show-all flag and moves to the first row. DeleteData reloads through here after
    ''' whole clients are deleted.
    ''' </summary>
    Private Sub RefreshGrid(ByVal bArchive As Boolean)
        Me.ViewArchived = bArchive
        GRDSelection.RootTable.Columns("name").DataMember = "name"

        Dim LClientRefno As Integer
        Dim LShowAll As Boolean

        Select Case Me.Mode
            Case Modes.CREATE_SHAREHOLDER
                Me.Text = "Add a New Shareholder"
                Me.bt_AddCorporatePerson.Text = "Create a new Corporate Shareholder"
                Me.bt_AddHumanPerson.Text = "Create a new Shareholder"

                ToolTip1.SetToolTip(Me.bt_AddCorporatePerson, "Add a new corporate shareholder to this Client")
                ToolTip1.SetToolTip(Me.bt_AddHumanPerson, "Add a new individual as a shareholder of this Client")
                Me.btn_SelectAll.Visible = False
                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                ' The create-role modes hide the tick column and Select All, because they pick one
                ' person and hand it to person maintenance.
                Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelectedAllowOfficerMany(General_SelectedClient.RefNo, "")

                LShowAll = False


            Case Modes.CREATE_LLPMEMBER
                Me.Text = "Add a New Member"
                Me.bt_AddCorporatePerson.Text = "Create a new Corporate Member"
                Me.bt_AddHumanPerson.Text = "Create a new Member"

                ToolTip1.SetToolTip(Me.bt_AddCorporatePerson, "Add a new corporate member to this Client")
                ToolTip1.SetToolTip(Me.bt_AddHumanPerson, "Add a new individual as a mener of this Client")
                Me.btn_SelectAll.Visible = False
                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelectedAllowOfficerMany(General_SelectedClient.RefNo, "")

                LShowAll = False

            Case Modes.CREATE_PARTNER
                Me.Text = "Add a New Partner"

                Me.bt_AddCorporatePerson.Text = "Create a new Corporate Partner"
                Me.bt_AddHumanPerson.Text = "Create a new Partner"

                ToolTip1.SetToolTip(Me.bt_AddCorporatePerson, "Add a new corporate partner to this Client")
                ToolTip1.SetToolTip(Me.bt_AddHumanPerson, "Add a new individual as a partner of this Client")
                Me.btn_SelectAll.Visible = False
                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelectedAllowOfficerMany(General_SelectedClient.RefNo, "")

                LShowAll = False

            Case Modes.CREATE_TRUSTEE
                Me.Text = "Add a New Trustee"

                Me.bt_AddCorporatePerson.Text = "Create a new Corporate Trustee"
                Me.bt_AddHumanPerson.Text = "Create a new Trustee"

                ToolTip1.SetToolTip(Me.bt_AddCorporatePerson, "Add a new Trustee to this Client")
                ToolTip1.SetToolTip(Me.bt_AddHumanPerson, "Add a new individual as a Trustee of this Client")
                Me.btn_SelectAll.Visible = False
                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelectedAllowOfficerMany(General_SelectedClient.RefNo, "")

                LShowAll = False

            Case Modes.CREATE_OFFICER
                Me.Text = "Add a New Officer"

                Me.bt_AddCorporatePerson.Text = "Create a new Corporate Officer"
                Me.bt_AddHumanPerson.Text = "Create a new Officer"
                Me.btn_SelectAll.Visible = False
                ToolTip1.SetToolTip(Me.bt_AddCorporatePerson, "Add a new corporate Officer to this Client")
                ToolTip1.SetToolTip(Me.bt_AddHumanPerson, "Add a new individual as an Officer of this Client")
                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                If LClientRefno <> 0 Then
                    Me.AllDt = Me.oClientStore.bo_GetAll_Persons(LClientRefno)
                Else

                    If Me.FilterText = "" Then
                        Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelectedAllowOfficerMany(General_SelectedClient.RefNo, "")
                    Else
                        Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelectedAllowOfficerMany(General_SelectedClient.RefNo, Me.FilterText)
                    End If

                End If
                LShowAll = False

            Case Modes.CREATE_CHARITYOFFICER
                Me.Text = "Add a New Charity Officer"

                ' The corporate button moves to the unidentified-PSC button's left edge, and the
                ' individual button sits 4 pixels to its right. With Left 300 and width 210, the
                ' individual button lands at 514.
                With Me.bt_AddCorporatePerson
                    .Text = "Create a new Corporate Charity Officer"
                    .Left = Me.bt_OutstandingForms.Left
                    .Width = 210
                End With
                With Me.bt_AddHumanPerson
                    .Text = "Create a new individual Charity Officer"
                    .Left = Me.bt_AddCorporatePerson.Left + Me.bt_AddCorporatePerson.Width + 4
                    .Width = 210
                End With
                Me.btn_SelectAll.Visible = False
                ToolTip1.SetToolTip(Me.bt_AddCorporatePerson, "Add a new corporate charity Officer to this Client")
                ToolTip1.SetToolTip(Me.bt_AddHumanPerson, "Add a new individual as an charity Officer of this Client")
                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                If LClientRefno <> 0 Then
                    Me.AllDt = Me.oClientStore.bo_GetAll_Persons(LClientRefno)
                Else

                    Me.AllDt = Me.oClientStore.bo_GetAllClientStoreData(Me.FilterText, bArchive, (General_SelectedClient.RefNo), False)

                End If

                LShowAll = False

            Case Modes.AMEND_PERSON
                Me.Text = "All Officers & Shareholders"

                Me.bt_AddCorporatePerson.Visible = False
                Me.bt_AddHumanPerson.Visible = False

                ' AMEND_PERSON hides both add buttons and moves Select into the corporate button's
                ' place.
                Me.bt_Select.Left = Me.bt_AddCorporatePerson.Left
                Me.bt_Select.Text = "Select"

                Me.btn_SelectAll.Visible = False
                ToolTip1.SetToolTip(Me.bt_Select, "Select the highlighted Person from the list of Officers above to view or amend their details")

                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False


                Me.AllDt = Me.oClientStore.bo_GetAll_Persons_WhoAreOfficers()

                LShowAll = False


            Case Modes.JOINT_SHAREHOLDER
                Me.Text = "All Officers & Shareholders"

                Me.bt_AddCorporatePerson.Visible = False
                Me.bt_AddHumanPerson.Visible = False 'Don't need these on here
                Me.bt_OutstandingForms.Visible = False

                Me.bt_Select.Location = New Point(668, 18)
                Me.bt_Select.Text = "Select"
                Me.btn_SelectAll.Visible = False
                ToolTip1.SetToolTip(Me.bt_Select, "Select the highlighted Person from the list of Officers above to use as a Joint Shareholder")
                ' The current client is always excluded, with or without an existing exclusion
                ' list.
                If m_ExcludeJSH <> "" Then
                    m_ExcludeJSH = General_SelectedClient.RefNo.ToString & ", " & m_ExcludeJSH
                Else
                    m_ExcludeJSH = General_SelectedClient.RefNo.ToString
                End If

                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False

                Me.AllDt = Me.oClientStore.GetAllPersonsExludingSelectedAndJointShareHolders(m_ExcludeJSH)
                LShowAll = False

            ' The multi-select modes show the ClientSelect tick column and set show-all for the
            ' filter table. DeleteData loads with a different set of arguments and keeps Select
            ' All hidden.
            Case Modes.All, Modes.MultiExtra, Modes.DeleteData
                GRDSelection.RootTable.Columns("name").DataMember = "name"

                Me.Text = "Select Clients"

                Me.bt_AddCorporatePerson.Visible = False
                Me.bt_AddHumanPerson.Visible = False
                Me.bt_OutstandingForms.Visible = False

                If Mode = Modes.DeleteData Then
                    Me.btn_SelectAll.Visible = False
                Else
                    Me.bt_Select.Location = New Point(921, 18)
                    Me.bt_Select.Text = "Select"
                    Me.btn_SelectAll.Visible = True
                    Me.btn_SelectAll.Location = New Point(854, 18)
                End If


                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = True
                If Mode = Modes.DeleteData Then
                    Me.AllDt = Me.oClientStore.bo_GetAllClientStoreData(Me.FilterText, True, Nothing, True)
                Else
                    Me.AllDt = Me.oClientStore.bo_GetAllClientStoreData(Me.FilterText, bArchive, 0, False)
                End If

                LShowAll = True

            Case Modes.AllSingleSelect
                GRDSelection.RootTable.Columns("name").DataMember = "name"

                Me.Text = "Select Client"

                Me.bt_AddCorporatePerson.Visible = False
                Me.bt_AddHumanPerson.Visible = False
                Me.bt_OutstandingForms.Visible = False
                Me.bt_Select.Location = New Point(921, 18)
                Me.bt_Select.Text = "Select"
                Me.btn_SelectAll.Visible = False

                Me.btn_SelectAll.Location = New Point(854, 18)

                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                Me.AllDt = Me.oClientStore.bo_GetAllClientStoreData(Me.FilterText, bArchive, 0, False)

                ' Single-select modes turn off grid selection, so the current row alone identifies
                ' the client.
                Me.GRDSelection.SelectionMode = SelectionMode.None


                LShowAll = True

            Case Modes.SingleSelect
                Me.Text = "Select Client"

                Me.bt_AddCorporatePerson.Visible = False
                Me.bt_AddHumanPerson.Visible = False
                Me.bt_OutstandingForms.Visible = False
                Me.bt_Select.Location = New Point(921, 18)
                Me.bt_Select.Text = "Select"
                Me.btn_SelectAll.Visible = False

                Me.btn_SelectAll.Location = New Point(854, 18)

                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                Me.AllDt = Me.oClientStore.bo_GetAllClientStoreData(Me.FilterText, bArchive, General_SelectedClient.RefNo, False)


                Me.GRDSelection.SelectionMode = SelectionMode.None

                LShowAll = False

            Case Modes.DisplayOnly
                Me.Text = "Clients"
                Me.bt_AddCorporatePerson.Visible = False
                Me.bt_AddHumanPerson.Visible = False
                Me.bt_OutstandingForms.Visible = False
                Me.bt_Select.Location = New Point(921, 18)
                Me.bt_Select.Visible = False
                Me.btn_SelectAll.Visible = False
                Me.btn_AdvancedFilter.Visible = False
                Me.btreset.Visible = False

                Me.btn_SelectAll.Location = New Point(854, 18)

                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                ' DisplayOnly lists the members of m_DistGroup and hides Select, Advanced and
                ' Reset.
                Me.AllDt = Me.oClientStore.bo_GetAllClientStoreDataForThisDistributionGroup(Me.m_DistGroup, String.Empty, bArchive)

                Me.GRDSelection.SelectionMode = SelectionMode.None

                LShowAll = False

            Case Modes.CREATE_PSC
                Me.Text = "Add a New PSC"

                Me.bt_AddCorporatePerson.Text = "Create a new Corporate PSC"
                Me.bt_AddHumanPerson.Text = "Create a new PSC"
                ' When PSCDetail is set the button keeps its designer visibility. Otherwise it
                ' shows only when no log entry was given.
                If Me.PSCDetail Is Nothing Then
                    Me.bt_OutstandingForms.Visible = (Me.m_Logref = 0)
                End If
                Me.bt_OutstandingForms.Text = "Create a new unidentified PSC"
                Me.btn_SelectAll.Visible = False
                ToolTip1.SetToolTip(Me.bt_AddCorporatePerson, "Add a new corporate PSC to this Client")
                ToolTip1.SetToolTip(Me.bt_AddHumanPerson, "Add a new individual PSC to this Client")
                ToolTip1.SetToolTip(Me.bt_OutstandingForms, "Add a unidentified PSC to this Client")
                Me.GRDSelection.RootTable.Columns("ClientSelect").Visible = False
                If LClientRefno <> 0 Then
                    Me.AllDt = Me.oClientStore.bo_GetAll_Persons(LClientRefno)
                Else
                    If Me.FilterText = "" Then
                        Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelected(General_SelectedClient.RefNo, 9, "")
                    Else
                        Me.AllDt = Me.oClientStore.GetAllPersionsExludingSelected(General_SelectedClient.RefNo, 9, Me.FilterText)
                    End If
                End If

                LShowAll = False

        End Select

        ' Binding happens after the Select Case, so a mode with no case rebinds the AllDt already
        ' held.
        Me.GRDSelection.DataSource = Me.AllDt

        SetClientTypes()
        ' Saved here so the first Advanced click loads the filter table with the same show-all
        ' setting.
        Me.m_ShowAll = LShowAll
        Me.GRDSelection.MoveFirst()
        Me.GRDSelection.Focus()

    End Sub

    ''' <summary>
    ''' Both grids receive the same type list, so a value chosen in the filter grid always matches
    ''' the main grid. The order added is the order users see.
    ''' </summary>
    Private Sub SetClientTypes()
        'Set the client type list as the permitted values.
        Dim ovListA As Janus.Windows.GridEX.GridEXValueListItemCollection = GRDSelection.RootTable.Columns("type").ValueList
        Dim ovListB As Janus.Windows.GridEX.GridEXValueListItemCollection = grdFilter.RootTable.Columns("type").ValueList
        Dim sType As New List(Of String)

        sType.Add("Individual")
        sType.Add("Company limited by shares")
        sType.Add("Company limited by guarantee")
        sType.Add("Charity Incorporated")
        sType.Add("Charity Unincorporated")
        sType.Add("Charitable Trust")
        sType.Add("Partnership")
        sType.Add("LLP")
        sType.Add("Trust")
        sType.Add("Sole Trader")
        sType.Add("Other")


        ovListA.PopulateValueList(sType)
        ovListB.PopulateValueList(sType)
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub bt_OutstandingForms_Click(sender As Object, e As EventArgs) Handles bt_OutstandingForms.Click
        ' Answering No leaves everything unchanged. Yes closes without setting DialogResult, so
        ' the caller learns of the choice only through AddUnknownPSCStatement.
        If MsgBox("Add an Unidentified PSC to the register?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton1, "") = MsgBoxResult.No Then Exit Sub
        m_UnknownPSC = True
        Me.Close()
    End Sub

    Private Sub UpdateAlreadyInDistributionRefNos(ByVal lRefNo As Object)
        ' Adds a RefNo that is missing and removes one that is present, so editing the same row
        ' twice restores the list.
        If lstMultiClientDist.Contains(lRefNo) Then
            lstMultiClientDist.Remove(lRefNo)
        Else
            lstMultiClientDist.Add(lRefNo)
        End If
    End Sub

    Private Sub BulkDeleteWarning()
        ' The flag lives in the per-user VB settings store under "CM+", with a default of 0 until
        ' the user ticks the box on the warning form. The warning's result does not stop the
        ' delete; the confirmation asked afterwards does.
        Dim stemp As String = GetSetting("CM+", "Controls", "BulkDeleteWarning", 0)
        If CDbl(stemp) = 0 Then
            Dim wf As New frmShowWarning
            If wf.ShowDialog = DialogResult.OK Then
                If wf.CheckBox1.Checked Then
                    SaveSetting("CM+", "Controls", "BulkDeleteWarning", 1)
                End If
            End If
        End If
    End Sub

    Private Sub btn_BulkDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BulkDelete.Click
        Dim strMsg As String
        ' Marks this as a historical-data delete, then snapshots the checked rows before asking,
        ' so the worker deletes exactly what was checked when confirmed.
        m_bDelClient = False

        SetGridArrays()

        ' The cut-off handed to the worker is the day before the picked date, while the prompt
        ' shows the picked date itself.
        m_dtDeleteFrom = cc_DeleteHistoricalDataFrom.Value.AddDays(-1)
        strMsg = "Do you want to delete data for selected clients prior to " & cc_DeleteHistoricalDataFrom.Value.ToShortDateString & "?"

        If m_arrRefnos IsNot Nothing AndAlso m_arrRefnos.Count > 0 Then
            BulkDeleteWarning()
            If MessageBox.Show(strMsg, "Delete Historical Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                lbl_BulkDelete.Text = "Deleting historical data - please wait.."

                Try
                    ' Controls are locked before the worker starts so the grid and arrays cannot
                    ' change mid-run. A failure to start is shown and leaves the controls locked.
                    DeleteControlsInUse(True)
                    bwkr_BulkDelete.RunWorkerAsync()
                Catch myex As Exception
                    MessageBox.Show(myex.Message)
                End Try

            End If
        Else
            MessageBox.Show("No Clients have been selected.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

    ''' <summary>
    ''' Blocks the calling thread until the started process exits. Any failure to start shows a
    ''' message instead of raising an error, and arguments are set only when non-empty.
    ''' </summary>
    Public Sub ShellandWait(ByVal ProcessPath As String, Optional ByVal sarguments As String = "")
        Try
            Dim oProcess As New Process
            With oProcess
                .StartInfo.FileName = ProcessPath
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                If sarguments <> "" Then .StartInfo.Arguments = sarguments

                .Start()
                .WaitForExit()
                .Close()
            End With
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Joins a folder and a file name with exactly one backslash, so "C:\App" and "\PMBackup.exe"
    ''' give "C:\App\PMBackup.exe". An empty folder leaves sBuffer Nothing, which Trim turns into
    ''' "", so only the file name is returned. sFile must be non-empty because AscW raises an error
    ''' on an empty string.
    ''' </summary>
    Private Function sCatPath(ByVal spath As String, ByVal sFile As String) As String
        Dim sBuffer As String
        If spath.Length > 0 Then
            If Strings.Right(spath, 1) <> "\" Then
                sBuffer = Trim(spath) & "\"
            Else : sBuffer = Trim(spath)
            End If
        End If
        If AscW(sFile) = 92 Then
            sFile = Strings.Right(sFile, Len(Trim(sFile)) - 1)
        End If
        Dim retval As String
        retval = Trim(sBuffer) & Trim(sFile)
        Return retval
    End Function

    Public Function Launchbackup(ByVal itype As Integer) As Boolean
        Dim ofil As String
        Dim oClientStore1 As New ClientStoreBLL
        Dim bretval As Boolean
        Try
            ' The permanent connection is closed and a collection forced before the external
            ' program starts, and the call waits for that program to exit.
            oClientStore1.ClosePermconnection()

            System.GC.Collect()

            ofil = sCatPath(GetSetting("CM+", "Controls", "exePath", ""), "PMBackup.exe")
            Call ShellandWait(ofil, CStr(itype))

            ' ShellandWait reports its own start failures with a message, so False is returned
            ' only when an earlier step throws.
            bretval = True
        Catch myEx As Exception
            bretval = False
        End Try
        Return bretval

    End Function

    ''' <summary>
    ''' Deletes the grid's checked rows one by one on the calling thread, using the picker's date
    ''' without the one-day shift the worker path applies. A failing row is reported and the loop
    ''' moves on; the successes are counted for the final message.
    ''' </summary>
    Public Sub BulkDelete(ByVal irefno As Integer, ByVal bClient As Boolean)
        Dim Drow As GridEXRow
        Dim oBLLEmail As New ClientStoreBLL
        Dim oTax As New clsProgramTAX
        Dim arrRefnos As GridEXRow()
        Dim nTotal As Integer
        Dim bok As Boolean
        Dim LNames As String = ""
        Dim arrNames As New List(Of String)
        Dim LError As String
        Dim npos As Integer

        fClientManager.ErrorMessage = ""
        arrRefnos = GRDSelection.GetCheckedRows
        Cursor = Cursors.WaitCursor
        nTotal = 0
        For Each Drow In arrRefnos
            If Not IsDBNull(Drow.Cells.Item("client id").Value) Then
                LError = CStr(Drow.Cells.Item("client id").Value)
            End If
            bok = False
            Try
                bok = fClientManager.DeleteClientData(Drow.Cells("Refno").Value, Drow.Cells("RepID").Value.ToString, Drow.Cells("TYPE").Value.ToString, Drow.Cells("Name").Value.ToString, Me.cc_DeleteHistoricalDataFrom.Value, bClient)
            Catch e As Exception
                MessageBox.Show(e.Message)

            End Try
            If bok Then

                If npos = arrRefnos.Count - 1 Then
                    LNames = LNames & Drow.Cells("Name").Value.ToString
                Else
                    LNames = LNames & Drow.Cells("Name").Value.ToString & ", "
                End If
                arrNames.Add(Drow.Cells("Name").Value.ToString)
                nTotal = nTotal + 1
            End If
        Next

        Cursor = Cursors.Arrow
        If fClientManager.ErrorMessage.Length > 0 Then
            MessageBox.Show(fClientManager.ErrorMessage, "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The summary message depends on whether any deletion succeeded, judged by whether any
        ' name was collected.
        If LNames.Length > 0 Then
            If bClient Then
                MessageBox.Show(nTotal.ToString & " clients deleted.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(nTotal.ToString & " client's historical data deleted.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else
            MessageBox.Show("No records deleted.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
        Dim OfrmViewData As New frm_ViewData
    End Sub

    ''' <summary>
    ''' Copies the checked rows' refno, repid, type, name and client id into the parallel arrays the
    ''' worker reads, and sets the progress maximum. With no rows checked, m_arrRefnos becomes
    ''' Nothing, which both delete buttons test for.
    ''' </summary>
    Private Sub SetGridArrays()
        Dim arrRefnos As GridEXRow()
        Dim LNames As String
        Dim npos As Integer

        arrRefnos = GRDSelection.GetCheckedRows
        m_arrClients = GRDSelection.GetCheckedRows

        If arrRefnos.Count > 0 Then
            m_DelCount = arrRefnos.Count

            pb_BulkDelete.Maximum = m_DelCount

            ' ReDim takes an upper bound, so 3 checked rows give indexes 0 to 3, of which only 0
            ' to 2 are filled below.
            ReDim Preserve m_arrRefnos(m_DelCount)
            ReDim Preserve m_arrRepIDs(m_DelCount)
            ReDim Preserve m_arrTypes(m_DelCount)
            ReDim Preserve m_arrNames(m_DelCount)
            ReDim Preserve m_arrClientIDs(m_DelCount)

            npos = 0
            For Each checkedRow As GridEXRow In arrRefnos
                If npos = arrRefnos.Count - 1 Then
                    LNames += checkedRow.Cells.Item("name").Value
                Else
                    LNames += checkedRow.Cells.Item("name").Value + ", "
                End If

                m_arrRefnos(npos) = CType(checkedRow.Cells.Item("refno").Value, Integer)
                m_arrRepIDs(npos) = checkedRow.Cells.Item("repid").Value.ToString
                m_arrTypes(npos) = checkedRow.Cells.Item("type").Value.ToString
                m_arrNames(npos) = checkedRow.Cells.Item("name").Value.ToString
                m_arrClientIDs(npos) = checkedRow.Cells.Item("client id").Value.ToString
                npos = npos + 1
            Next
        Else
            m_arrRefnos = Nothing
        End If

    End Sub

    Private Sub btn_DeleteBulkClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeleteBulkClient.Click

        ' Marks this as a whole-client delete, which makes the completion handler reload the grid.
        m_bDelClient = True
        SetGridArrays()

        If m_arrRefnos IsNot Nothing AndAlso m_arrRefnos.Count > 0 Then
            BulkDeleteWarning()
            If MessageBox.Show("Do you want to delete the selected clients?", "Delete Client Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                lbl_BulkDelete.Text = "Deleting Clients - please wait.."
                Try
                    DeleteControlsInUse(True)
                    bwkr_BulkDelete.RunWorkerAsync()
                Catch myex As Exception
                    MessageBox.Show(myex.Message)
                End Try

            End If
        Else
            MessageBox.Show("No Clients have been selected.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread against the snapshot arrays, not the grid. Once cancellation is
    ''' requested, later rows skip the delete call but are still counted and reported, so the loop
    ''' always reaches the end.
    ''' </summary>
    Private Sub bwkr_BulkDelete_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwkr_BulkDelete.DoWork
        Dim blnResult As Boolean
        fClientManager.ErrorMessage = ""
        fClientManager.DeleteCount = 0
        m_iCountTotal = 0

        m_DelCount = m_arrClients.Count


        For lngRow As Integer = 0 To m_arrClients.Count - 1
            Try
                If Not bwkr_BulkDelete.CancellationPending Then
                    blnResult = fClientManager.DeleteClientData(m_arrRefnos(lngRow), m_arrRepIDs(lngRow).ToString, m_arrTypes(lngRow).ToString, m_arrNames(lngRow).ToString, m_dtDeleteFrom, m_bDelClient)
                End If
            Catch myEx As Exception
                ' A failure on one client is recorded under its client ID and the loop continues
                ' with the next.
                fClientManager.ErrorMessage &= m_arrClientIDs(lngRow) & ": " & myEx.Message & vbCrLf
            End Try

            m_iCountTotal += 1
            bwkr_BulkDelete.ReportProgress(m_iCountTotal)
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread when the worker finishes, reports the count kept by fClientManager,
    ''' and shows any accumulated errors. Controls are unlocked after the Try block so they are
    ''' re-enabled even when reporting fails.
    ''' </summary>
    Private Sub bwkr_BulkDelete_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwkr_BulkDelete.RunWorkerCompleted
        'reset controls to original state
        Try


            ' After whole-client deletes the grid is reloaded so the removed clients disappear.
            If m_bDelClient Then
                MessageBox.Show(fClientManager.DeleteCount.ToString & " clients deleted.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)

                'refresh clients grid
                RefreshGrid(False)
            Else

                MessageBox.Show(fClientManager.DeleteCount.ToString & " client's historical data deleted.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            If fClientManager.ErrorMessage.Length > 0 Then
                MessageBox.Show(fClientManager.ErrorMessage, "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            lbl_BulkDelete.Text = ""
            Me.pb_BulkDelete.Value = 0
        Catch ex As Exception
            If bwkr_BulkDelete.CancellationPending Then
                If m_bDelClient Then
                    MessageBox.Show(fClientManager.DeleteCount.ToString & " clients deleted.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(fClientManager.DeleteCount.ToString & " client's historical data deleted.", "Client Data Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End Try
        DeleteControlsInUse(False)
    End Sub

    Private Sub bwkr_BulkDelete_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwkr_BulkDelete.ProgressChanged
        Try
            ' ProgressPercentage carries the row count, not a percentage. With 4 clients the bar
            ' shows 1, 2 and 3, and the final report of 4 resets it to 0.
            If e.ProgressPercentage >= m_DelCount Then
                pb_BulkDelete.Value = 0
            Else
                pb_BulkDelete.Value = e.ProgressPercentage
            End If
        Catch myEx As Exception

        End Try

    End Sub

    Private Sub DeleteControlsInUse(ByVal bState As Boolean)
        ' True locks every control that could change the grid, the arrays or the form while a
        ' delete runs, and enables Cancel; False reverses each setting.
        btn_BulkDelete.Enabled = Not bState
        btn_DeleteBulkClient.Enabled = Not bState
        cc_DeleteHistoricalDataFrom.Enabled = Not bState
        bt_Close.Enabled = Not bState
        btreset.Enabled = Not bState
        btn_AdvancedFilter.Enabled = Not bState
        grdFilter.Enabled = Not bState
        FilterEditor1.Enabled = Not bState
        GRDSelection.Enabled = Not bState
        btn_CancelDelete.Enabled = bState

    End Sub

    Private Sub btn_CancelDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CancelDelete.Click
        If bwkr_BulkDelete.IsBusy Then
            ' CancelAsync only requests a stop. DoWork checks CancellationPending before each row,
            ' so the row in progress finishes first.
            bwkr_BulkDelete.CancelAsync()
        End If

    End Sub
End Class
