' Collects a start and end date for a service item, checks that the end is not before the start,
' and creates the service for the selected client. The caller must set ServiceItem before showing
' the form, because Load reads its name for the title. After an OK result the caller reads
' ServiceRefNo and StartServiceNow. Save and Defer both validate and create the record, and differ
' only in the StartServiceNow flag they leave.
Imports ClientManager_BLL

Public Class frmNonLanviriaPeriod

#Region "Variables"
    Private m_ServiceName As String
    Private m_RefNo As Long
    ''' <summary>
    ''' Stays 0 unless Finish runs, so closing without saving reports 0.
    ''' </summary>
    Private m_ServiceRefNo As Long = 0
    Private m_ServiceItem As clsServiceItem
    ''' <summary>
    ''' Save sets this True and Defer sets it False, just before the service is created.
    ''' </summary>
    Private m_StartNow As Boolean = False
#End Region

#Region "Properties"
    Public Property RefNo() As Long
        Get
            Return Me.m_RefNo
        End Get
        Set(ByVal value As Long)
            Me.m_RefNo = value
        End Set
    End Property

    Public Property ServiceName() As String
        Get
            Return Me.m_ServiceName
        End Get
        Set(ByVal value As String)
            Me.m_ServiceName = value
        End Set
    End Property

    Public ReadOnly Property ServiceRefNo() As Long
        Get
            Return Me.m_ServiceRefNo
        End Get
    End Property

    Public Property ServiceItem() As clsServiceItem
        Get
            Return Me.m_ServiceItem
        End Get
        Set(ByVal value As clsServiceItem)
            Me.m_ServiceItem = value
        End Set
    End Property

    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return Me.m_StartNow
        End Get
    End Property
#End Region

#Region "Form Handling"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmNonLanviria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '   Form Load

        Call Init()

    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        '   Close without saving
        Me.Close()
    End Sub
#End Region

    Private Sub Init()
        Me.Text = Me.m_ServiceItem.ServiceName
        ' When the licence is inactive, Save is the only way to create the service, and it always
        ' starts it now.
        Me.btn_Defer.Visible = CM_License.Active
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        '   Save 

        If Valid() Then
            Me.m_StartNow = True
            Finish()
        End If

    End Sub

    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        '   Save 

        If Valid() Then
            Me.m_StartNow = False
            Finish()
        End If
    End Sub

    Private Sub Finish()
        Me.m_ServiceRefNo = PartCreate()
        ' OK is set only here, so the Close button never returns an OK result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Function PartCreate() As Long
        ' Each date is formatted as day/month/year, and the two are joined by a hyphen.
        Dim strPeriod As String = Format(Me.dtp_Start.Value, "dd/MM/yyyy") & "-" & Format(Me.dtp_End.Value, "dd/MM/yyyy")
        ' Uses the selected client's RefNo and RepID, not this form's RefNo property.
        Return clsServiceManager.AddNonLanviriaService(General_SelectedClient.RefNo, General_SelectedClient.RepID, strPeriod, m_ServiceItem)
    End Function
#Region "Field Validation"
    Public Function Valid() As Boolean
        Dim blnOK As Boolean = True

        ' Equal dates pass, and only an end date strictly before the start fails.
        If Me.dtp_End.Value < Me.dtp_Start.Value Then
            blnOK = False
            Me.ep_NonLanviria.SetError(Me.dtp_End, "Cannot be before Start Date.")
        End If

        Return blnOK
    End Function
#End Region

End Class
