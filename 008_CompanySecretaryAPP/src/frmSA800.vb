' Creates a personal tax (SA800) record for one client and registers it as a job service. The
' caller sets RefNo and shows the form, and the user picks a period year. Save and Defer both run
' Finish, which calls PartCreate, keeps the returned service number and closes with OK. Afterwards
' the caller reads GUID, ServiceRefNo and StartServiceNow.
Imports ClientManager_BLL

Public Class frmSA800

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmSA800_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub
    Private m_Refno As Long


    Public Property RefNo() As Long
        Get
            Return m_Refno
        End Get
        Set(ByVal value As Long)
            m_Refno = value
        End Set
    End Property

    ''' <summary>
    ''' Stays "N/A" unless a Save succeeds, after which it holds the saved program's REPID.
    ''' </summary>
    Private m_NewGUID As String = "N/A"

    Public ReadOnly Property GUID() As String
        Get
            Return m_NewGUID
        End Get
    End Property

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Init()
        Call Me.PopulateCombos()
        ' Defer is offered only while the license is active, so without it the user can only save
        ' and start.
        btn_Defer.Visible = CM_License.Active

    End Sub


    Private Sub PopulateCombos()

        Dim tblYear As New DataTable
        Dim c As New DataColumn()

        c.ColumnName = "Year"
        c.DataType = GetType(Integer)
        tblYear.Columns.Add(c)

        ' Years run from 2008 to TAXVersion + 1 inclusive, so a TAXVersion of 2023 gives rows 2008
        ' to 2024 (17 rows).
        Dim iTaxVersion As Integer = CInt(clsClientM.TAXVersion)
        Dim earliest As Integer = 2008

        For index = earliest To iTaxVersion + 1
            tblYear.Rows.Add(index)
        Next

        Dim counter As Integer = GetDefaultYearRowAdjustment()

        With Me.cbo_Year
            .DataSource = tblYear
            .ValueMember = "Year"
            .DisplayMember = "Year"
            ' The default is counted back from the last row: an adjustment of 1 selects 2024 in
            ' that example, and 2 selects 2023.
            .SelectedIndex = tblYear.Rows.Count - counter
        End With
    End Sub

    Private m_Assesment As String = "800"

    Private Function PartCreate() As Long

        Dim ServiceRefNo As Long = 0
        Dim p As New clsProgramTAX
        Dim clientStore As New ClientStoreBLL
        Dim client As New ContactBLL

        Dim jobStage As New JobStages.JobStage

        p.SetClientData(m_Refno)
        ' If validation fails, p.ErrorMessage is shown and nothing is created, so 0 is returned.
        If p.ValidationOfTRN1Params() Then
            p.Assessment = m_Assesment
            Dim status As Long, licensed As Boolean, message As String = ""

            ' CheckLicense fills status, licensed and message by reference, and the branches below
            ' read them.
            If clsClientM.CheckLicense(CType(p, absProgram), status, licensed, message, False) Then
                With p
                    .Period = Me.cbo_Year.Text
                    .Status = 1
                    ' The GUID, client store, related tables and job service are updated only
                    ' after a successful Save; otherwise ServiceRefNo stays 0.
                    If .Save(m_Refno, "") Then
                        Dim tmpDesc As String = .Period
                        m_NewGUID = .REPID
                        clientStore.UpdateGUID(m_Refno, "GUIDTAX", m_NewGUID)

                        'update any related tables that contain the Program GUID
                        Dim otherGuids = New clsOTHERGUIDs
                        otherGuids = clientStore.getClientGUIDValues(m_Refno, False)
                        ' Passes the new GUID and the program's previous REPID, along with the
                        ' client's other program GUIDs, so that related tables can be matched.
                        clsReflection.UpdateTablesContainingGUIDs(m_NewGUID, "GUIDASSTAX", _
                                                                   "GUIDTAX", p.OldREPID, _
                                                                   otherGuids.AP, otherGuids.CT, _
                                                                   otherGuids.Pay, otherGuids.Trusts, _
                                                                   otherGuids.P11D, m_Refno.ToString)
                        otherGuids = Nothing

                        ' The job-stage databases are opened just around AddServiceNEW and closed
                        ' right after it.
                        jobStage.OpenDBs()
                        ServiceRefNo = jobStage.AddServiceNEW("SA800", m_NewGUID, tmpDesc, Nothing, False)
                        jobStage.CloseDBs()
                    End If
                End With
            ElseIf licensed Then
                ' When licensed but the check fails, only status 0 shows the limit dialog; any
                ' other status returns 0 with no message.
                If status = 0 Then
                    Dim f As New frmLicenseLimitReached
                    f.Product = "Personal Tax"
                    f.ShowDialog()
                    f.Dispose()
                End If
            Else
                MsgBox("Personal Tax is not registered")
            End If
        Else
            MessageBox.Show(p.ErrorMessage, "Tax Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        jobStage = Nothing
        p = Nothing
        Return ServiceRefNo
    End Function

    Private m_ServiceRefNo As Long = 0

    Public ReadOnly Property ServiceRefNo() As Long
        Get
            Return m_ServiceRefNo
        End Get
    End Property

    Private m_StartNow As Boolean = False

    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return m_StartNow
        End Get
    End Property

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' Save asks the caller to start the service at once; Defer clears the flag.
        m_StartNow = True
        Call Finish()
    End Sub

    Private Sub btn_Defer_Click(sender As System.Object, e As System.EventArgs) Handles btn_Defer.Click
        m_StartNow = False
        Call Finish()
    End Sub


    Private Sub Finish()

        ' The dialog closes with OK even when creation failed, so callers should check for a
        ' ServiceRefNo of 0.
        m_ServiceRefNo = PartCreate()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


End Class
