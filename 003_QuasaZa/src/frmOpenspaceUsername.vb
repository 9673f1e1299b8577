' Dialog that collects a client username and closes with OK only when the username box is
' non-empty. The constructor's file info, partner credentials, button flags and sync flag are kept
' only to be passed on to frmClientsOnOpenspace, which the Search button opens; a client picked
' there fills the username box. When the form loads with an empty box, that search opens at once.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.ServiceModel

Public Class frmOpenspaceUsername

    Dim m_PartnerUsername As String = String.Empty
    Dim m_PartnerPassword As String = String.Empty
    Dim m_Buttons As Long = 0
    Dim m_Fileinfo As clsFileInfo
    Dim m_Client As clsClientDetail
    Dim m_ListsSynced As Boolean = False

    Public Sub New(ByRef pFileInfo As clsFileInfo, _
                   ByVal pPartnerUsername As String, ByVal pPartnerPassword As String, _
                   ByVal pButtons As Long, ByVal pListsSynced As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_PartnerUsername = pPartnerUsername
        m_PartnerPassword = pPartnerPassword
        m_Buttons = pButtons
        m_Fileinfo = pFileInfo
        m_Client = pFileInfo.Client
        m_ListsSynced = pListsSynced

    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' With an empty username the dialog stays open, so OK does nothing until text is entered.
        If String.IsNullOrEmpty(tb_Username.Text) = False Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tb_Username_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tb_Username.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes through the OK button so the same non-empty check applies.
                Me.btn_OK.PerformClick()
        End Select
    End Sub

    Private Sub btn_Search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Search.Click
        Dim frmClients As New frmClientsOnOpenspace(m_Fileinfo, m_PartnerUsername, m_PartnerPassword, m_Buttons, m_ListsSynced)

        frmClients.ShowDialog()
        ' A search that returns no name leaves any text already typed in place.
        If Not String.IsNullOrEmpty(frmClients.ClientName) Then
            Me.tb_Username.Text = frmClients.ClientName
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmClients.Dispose()
        frmClients = Nothing

    End Sub


    Private Sub frmOpenspaceUsername_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If String.IsNullOrEmpty(Me.tb_Username.Text) Then
            ' Load runs before this form is visible, so the search dialog appears first.
            btn_Search_Click(Me.btn_Search, EventArgs.Empty)
        End If
    End Sub
End Class
