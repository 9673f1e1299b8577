Imports ClientManager_BLL

Public Class frmCoSec
    Private m_Refno As Long
    Private m_ServiceRefno As Long
    Private m_StartNow As Boolean
    Private m_NextARMadeUpTo As Date = Nothing
    Private m_NextARDue As Date = Nothing
    Private m_IncorporationDate As Date = Nothing

    Public Property RefNo() As Long
        Get
            Return m_Refno
        End Get
        Set(ByVal value As Long)
            m_Refno = value
        End Set
    End Property

    Public Property NextAnnualReturnMadeUptoDate() As Date
        Get
            Return m_NextARMadeUpTo
        End Get
        Set(ByVal value As Date)
            m_NextARMadeUpTo = value
        End Set
    End Property

    Public Property NextAnnualReturnDueDate() As Date
        Get
            Return m_NextARDue
        End Get
        Set(ByVal value As Date)
            m_NextARDue = value
        End Set
    End Property

    Public Property IncorporationDate() As Date
        Get
            Return m_IncorporationDate
        End Get
        Set(ByVal value As Date)
            m_IncorporationDate = value
        End Set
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

    Private Sub frmCoSec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Init()
        ' The job's period is the next made-up-to date of the confirmation statement; a company
        ' without one takes the first anniversary of its incorporation.
        If m_NextARMadeUpTo <> Nothing Then
            dtp_MadeUpTo.Value = m_NextARMadeUpTo
        ElseIf m_IncorporationDate <> Nothing Then
            dtp_MadeUpTo.Value = m_IncorporationDate.AddYears(1)
        Else
            dtp_MadeUpTo.Value = Date.Today
        End If
        If m_NextARDue <> Nothing Then lblDue.Text = m_NextARDue.ToShortDateString
        ' Without an active licence only Start is offered, so StartServiceNow is always True.
        btn_Defer.Visible = CM_License.Active
    End Sub
#End Region

    Private Function PartCreate() As Long
        Dim objJobManager As New JobStages.JobStage

        ' As the register does after a filed return: the Cosec job of the client's REPID, dated
        ' at the made-up-to date.
        objJobManager.OpenDBs()
        PartCreate = objJobManager.AddServiceNEW("Cosec", General_SelectedClient.RepID, dtp_MadeUpTo.Value.ToShortDateString)
        objJobManager.CloseDBs()

        objJobManager = Nothing
    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        m_StartNow = True
        Finish()
    End Sub

    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        m_StartNow = False
        Finish()
    End Sub

    Private Sub Finish()
        ' OK is returned even when no job was added; the caller checks ServiceRefNo.
        m_ServiceRefno = PartCreate()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
