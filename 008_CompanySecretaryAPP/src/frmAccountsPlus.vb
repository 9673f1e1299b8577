Imports ClientManager_BLL

Public Class frmAccountsPlus
    Private m_Refno As Long
    ''' <summary>
    ''' Keeps "N/A" until Save succeeds.
    ''' </summary>
    Private m_NewGUID As String = "N/A"
    Private m_ServiceRefno As Long
    Private m_StartNow As Boolean
    Private m_ClientID As String = String.Empty

    Public Property RefNo() As Long
        Get
            Return m_Refno
        End Get
        Set(ByVal value As Long)
            m_Refno = value
        End Set
    End Property

    ''' <summary>
    ''' The client's reference; Accounts Plus names the client's folder after it.
    ''' </summary>
    Public Property ClientID() As String
        Get
            Return m_ClientID
        End Get
        Set(ByVal value As String)
            m_ClientID = value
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

#Region " Form Management & Initialisation "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmAccountsPlus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Init()
        ' The folder name Accounts Plus accepts: letters and digits only, at most 8 of them.
        tb_ClientID.Text = New ClientManager_BLL.clsProgramCompac().CheckClientIDForCompac(m_ClientID)
        dtp_YearEnd.Value = Date.Today
        ' Without an active licence only Start is offered, so StartServiceNow is always True.
        btn_Defer.Visible = CM_License.Active
    End Sub
#End Region

    Private Function PartCreate() As Long
        ' Stays 0 on every licence or save failure; only AddServiceNEW sets a job reference.
        PartCreate = 0
        Dim objCompac As New ClientManager_BLL.clsProgramCompac
        Dim objClientStore As New ClientManager_BLL.ClientStoreBLL
        Dim objJobManager As New JobStages.JobStage
        Dim lngLicenseLimit As Long
        Dim blnLimitReached As Boolean

        If clsClientM.CheckLicense(objCompac, lngLicenseLimit, blnLimitReached, "", False) Then
            With objCompac
                .ValidClientID = tb_ClientID.Text
                If .Save(m_Refno, "") Then
                    m_NewGUID = .REPID
                    objClientStore.UpdateGUID(m_Refno, "GUIDAccountsPlus", m_NewGUID)
                    objClientStore.UpdateAccountsPlusCreated(m_Refno)
                    objClientStore.UpdateAccountsPlusYearEnd(m_Refno, dtp_YearEnd.Value.Date)

                    objJobManager.OpenDBs()
                    PartCreate = objJobManager.AddServiceNEW("Accounts Plus", m_NewGUID, Format(dtp_YearEnd.Value, "dd/MM/yyyy"))
                    objJobManager.CloseDBs()
                End If
            End With
        Else
            If blnLimitReached Then
                ' A reached limit other than 0 shows no message here.
                If lngLicenseLimit = 0 Then
                    Dim frmLimit As New frmLicenseLimitReached
                    frmLimit.Product = "Accounts Plus"
                    frmLimit.ShowDialog()
                    frmLimit.Dispose()
                End If
            Else
                MsgBox("Accounts Plus is not registered")
            End If
        End If

        objJobManager = Nothing
        objCompac = Nothing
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
        tb_ClientID.Text = New ClientManager_BLL.clsProgramCompac().CheckClientIDForCompac(tb_ClientID.Text)
        If tb_ClientID.Text.Length = 0 Then
            MessageBox.Show("A client ID of letters and digits is required.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
End Class
