Imports ClientManager_BLL

Public Class frmAP
    Private m_Refno As Long
    ''' <summary>
    ''' Keeps "N/A" until Save succeeds.
    ''' </summary>
    Private m_NewGUID As String = "N/A"
    Private m_ServiceRefno As Long
    Private m_StartNow As Boolean
    Private m_IsCharity As Boolean = False
    Private m_Name As String = String.Empty
    Private m_Type As String = String.Empty
    Private m_LastMadeUpTo As String = String.Empty
    Private m_NextMadeUpTo As String = String.Empty
    Private m_YearEnd As String = String.Empty

#Region " Properties "
    Public Property RefNo() As Long
        Get
            Return m_Refno
        End Get
        Set(ByVal value As Long)
            m_Refno = value
        End Set
    End Property

    ''' <summary>
    ''' Decides which licence is checked: Accounts Production or Accounts Production (Charities).
    ''' </summary>
    Public Property IsCharity() As Boolean
        Get
            Return m_IsCharity
        End Get
        Set(ByVal value As Boolean)
            m_IsCharity = value
        End Set
    End Property

    Public Property DisplayName() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property DisplayType() As String
        Get
            Return m_Type
        End Get
        Set(ByVal value As String)
            m_Type = value
        End Set
    End Property

    ''' <summary>
    ''' The register's date texts (dd/MM/yyyy); the year end is day and month only (dd/MM).
    ''' </summary>
    Public Property LastAccountsMadeUpTo() As String
        Get
            Return m_LastMadeUpTo
        End Get
        Set(ByVal value As String)
            m_LastMadeUpTo = value
        End Set
    End Property

    Public Property NextAccountsMadeUpTo() As String
        Get
            Return m_NextMadeUpTo
        End Get
        Set(ByVal value As String)
            m_NextMadeUpTo = value
        End Set
    End Property

    Public Property YearEnd() As String
        Get
            Return m_YearEnd
        End Get
        Set(ByVal value As String)
            m_YearEnd = value
        End Set
    End Property

    Public ReadOnly Property GUID() As String
        Get
            Return m_NewGUID
        End Get
    End Property

    Public ReadOnly Property ServiceRefNo() As Long
        Get
            Return m_ServiceRefno
        End Get
    End Property

    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return m_StartNow
        End Get
    End Property
#End Region

#Region " Form Management & Initialisation "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmAP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Init()
        lblName.Text = m_Name
        lblType.Text = m_Type
        SetDefaultPeriod(m_LastMadeUpTo, m_NextMadeUpTo, m_YearEnd, dtp_Start, dtp_End)
        ' Without an active licence only Start is offered, so StartServiceNow is always True.
        btn_Defer.Visible = CM_License.Active
    End Sub

    ''' <summary>
    ''' Shared with frmCT600: the accounting period the register's dates give.
    ''' </summary>
    Friend Shared Sub SetDefaultPeriod(ByVal pLastMadeUpTo As String, ByVal pNextMadeUpTo As String, ByVal pYearEnd As String, _
                                       ByVal dtpStart As Janus.Windows.CalendarCombo.CalendarCombo, ByVal dtpEnd As Janus.Windows.CalendarCombo.CalendarCombo)
        Dim periodEnd As Date = Nothing

        ' The period ends at the next accounts made-up-to date; without one, a year after the last;
        ' without that, at the next year end from today, or today. It starts the day after the
        ' last made-up-to date, or a year before its end.
        If IsDate(pNextMadeUpTo) Then
            periodEnd = CDate(pNextMadeUpTo)
        ElseIf IsDate(pLastMadeUpTo) Then
            periodEnd = CDate(pLastMadeUpTo).AddYears(1)
        ElseIf IsDate(pYearEnd & "/" & Date.Today.Year) Then
            periodEnd = CDate(pYearEnd & "/" & Date.Today.Year)
            If periodEnd < Date.Today Then periodEnd = periodEnd.AddYears(1)
        Else
            periodEnd = Date.Today
        End If
        dtpEnd.Value = periodEnd
        If IsDate(pLastMadeUpTo) AndAlso CDate(pLastMadeUpTo) < periodEnd Then
            dtpStart.Value = CDate(pLastMadeUpTo).AddDays(1)
        Else
            dtpStart.Value = periodEnd.AddYears(-1).AddDays(1)
        End If
    End Sub
#End Region

    Private Function PartCreate() As Long
        ' Stays 0 on every licence or save failure; only AddServiceNEW sets a job reference.
        PartCreate = 0
        Dim objAP As New ClientManager_BLL.clsProgramAP
        Dim objClientStore As New ClientManager_BLL.ClientStoreBLL
        Dim objJobManager As New JobStages.JobStage
        Dim strPeriod As String
        Dim lngLicenseLimit As Long
        Dim blnLimitReached As Boolean

        If clsClientM.CheckLicense(objAP, lngLicenseLimit, blnLimitReached, "", m_IsCharity) Then
            With objAP
                .PeriodFrom = dtp_Start.Value.Date
                .PeriodTo = dtp_End.Value.Date
                .Status = 0
                If .Save(m_Refno, "") Then
                    m_NewGUID = .REPID
                    objClientStore.UpdateGUID(m_Refno, "GUIDAP", m_NewGUID)
                    Dim _OtherGUIDs As ClientManager_BLL.clsOTHERGUIDs = objClientStore.getClientGUIDValues(m_Refno, False)
                    ' Links the new company's GUID to the client's other records.
                    clsReflection.UpdateTablesContainingGUIDs(m_NewGUID, "GUIDASSAP", "GUIDAP", _OtherGUIDs.TAX, .OldREPID, _
                    _OtherGUIDs.CT, _OtherGUIDs.Pay, _OtherGUIDs.Trusts, _OtherGUIDs.P11D, m_Refno.ToString())
                    _OtherGUIDs = Nothing

                    ' The period as the accounts database gives it: dd/MM/yyyy-dd/MM/yyyy.
                    strPeriod = Format(.PeriodFrom, "dd/MM/yyyy") & "-" & Format(.PeriodTo, "dd/MM/yyyy")
                    objJobManager.OpenDBs()
                    PartCreate = objJobManager.AddServiceNEW("AP", m_NewGUID, strPeriod)
                    objJobManager.CloseDBs()
                End If
            End With
        Else
            If blnLimitReached Then
                ' A reached limit other than 0 shows no message here.
                If lngLicenseLimit = 0 Then
                    Dim frmLimit As New frmLicenseLimitReached
                    frmLimit.Product = If(m_IsCharity, "Accounts Production (Charities)", "Accounts Production")
                    frmLimit.ShowDialog()
                    frmLimit.Dispose()
                End If
            Else
                MsgBox("Accounts Production is not registered")
            End If
        End If

        objJobManager = Nothing
        objAP = Nothing
    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If Valid() Then
            m_StartNow = True
            Finish()
        End If
    End Sub

    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        If Valid() Then
            m_StartNow = False
            Finish()
        End If
    End Sub

    Private Sub Finish()
        ' OK is returned even when no job was added; the caller checks ServiceRefNo.
        m_ServiceRefno = PartCreate()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Function Valid() As Boolean
        If dtp_End.Value < dtp_Start.Value Then
            MessageBox.Show("The period end cannot be before its start.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
End Class
