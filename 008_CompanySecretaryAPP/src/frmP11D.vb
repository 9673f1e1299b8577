' Collects a client's P11D setup and creates the P11D record plus its service job when the user
' chooses Save or Defer. The caller sets RefNo and DisplayName before showing the form, and Load
' then displays the name. Both buttons set whether the service starts immediately and then call
' Finish. Finish runs PartCreate and stores its service reference before returning OK. Afterwards
' the caller reads GUID, ServiceRefNo and StartServiceNow.
Option Explicit On
Imports ClientManager_BLL

Public Class frmP11D

    Private m_Name As String
    Private m_RefNo As Long
    Private m_NewGUID As String
    Private m_ServiceRefNo As Long
    ''' <summary>
    ''' Set by whichever button was pressed and passed to AddServiceNEW as its start flag.
    ''' </summary>
    Private m_StartNow As Boolean = False

#Region "Properties"
    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal Value As Long)
            m_RefNo = Value
        End Set
    End Property

    Public Property DisplayName() As String
        Get
            Return Me.m_Name
        End Get
        Set(value As String)
            Me.m_Name = value
        End Set
    End Property

    ''' <summary>
    ''' Empty until PartCreate saves a P11D record.
    ''' </summary>
    Public ReadOnly Property GUID()
        Get
            Return m_NewGUID
        End Get
    End Property
    ''' <summary>
    ''' Stays 0 when the licence check or the save fails, even though the dialog still returns OK.
    ''' </summary>
    Public ReadOnly Property ServiceRefNo() As Long
        Get
            Return m_ServiceRefNo
        End Get
    End Property

    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return m_StartNow
        End Get
    End Property

#End Region

#Region "Form"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Icon = My.Resources.PracticeManager

    End Sub
    Private Sub frmP11D_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Init()

    End Sub
    Private Sub btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
#End Region

#Region "My Functions"

    Private Sub Init()


        Me.lblName.Text = m_Name
        ' The Defer button is offered only while CM_License.Active is true.
        Me.btn_Defer.Visible = CM_License.Active

    End Sub

    ''' <summary>
    ''' Saves a P11D record for client m_RefNo and stores its new REPID as the client's P11D GUID.
    ''' It hands that GUID to the tables linked through the client's other GUIDs, then adds a P11D
    ''' service job. Returns that job's reference, or 0 if either the licence check or the save
    ''' fails.
    ''' </summary>
    Function PartCreate() As Long
        Dim ServRef As Long = 0
        Dim P11D As New ClientManager_BLL.clsProgramP11D
        Dim blStore As New ClientManager_BLL.ClientStoreBLL
        Dim ContactDB As New ClientManager_BLL.ContactBLL
        Dim j As New JobStages.JobStage
        Dim lLicenseLimit As Long
        Dim bLicensed As Boolean
        Dim strERROR As String = ""
        If ClientManager_BLL.clsClientM.CheckLicense(P11D, lLicenseLimit, bLicensed, strERROR, False) Then
            With P11D
                If .Save(m_RefNo, "") Then
                    Dim sERT As String = ""
                    ' An unset P11D version (0) leaves the version text empty for
                    ' the job.
                    If ClientManager_BLL.clsClientM.P11DVersion <> 0 Then sERT = ClientManager_BLL.clsClientM.P11DVersion.ToString
                    m_NewGUID = .REPID
                    blStore.UpdateGUID(m_RefNo, "GUIDP11D", m_NewGUID)
                    Dim dr As New ClientManager_BLL.clsOTHERGUIDs
                    dr = blStore.getClientGUIDValues(m_RefNo, False)

                    ClientManager_BLL.clsReflection.UpdateTablesContainingGUIDs(m_NewGUID, "GUIDASSP11D", "GUIDP11D", dr.TAX, dr.AP, dr.CT, dr.Pay, dr.Trusts, P11D.OldREPID, m_RefNo.ToString)
                    dr = Nothing
                    ' The job databases are open only for the AddServiceNEW call.
                    j.OpenDBs()
                    ServRef = j.AddServiceNEW("P11D", m_NewGUID, sERT, Nothing, m_StartNow)
                    j.CloseDBs()
                End If
            End With
        Else
            ' A licensed product at a zero limit shows the limit dialog, while any other licensed
            ' failure shows nothing.
            If bLicensed Then
                If lLicenseLimit = 0 Then
                    Dim frm As New frmLicenseLimitReached
                    frm.Product = "P11D"
                    frm.ShowDialog()
                    frm.Dispose()
                End If
            Else
                MsgBox("P11D is not registered")
            End If
        End If

        j = Nothing
        P11D = Nothing
        Return ServRef
    End Function

    Private Sub btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles btn_Save.Click
        Me.m_StartNow = True
        Me.Finish()
    End Sub
    Private Sub btn_Defer_Click(sender As System.Object, e As System.EventArgs) Handles btn_Defer.Click
        Me.m_StartNow = False
        Me.Finish()
    End Sub

    Private Sub Finish()
        ' Runs before DialogResult is set, so ServiceRefNo is already filled when the caller reads
        ' it.
        m_ServiceRefNo = Me.PartCreate
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class
