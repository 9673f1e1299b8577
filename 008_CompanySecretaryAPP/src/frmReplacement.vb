' Shows a dialog for choosing a replacement user from the simple users list, leaving out the user
' whose code was set in RemoveCodeFromList. That property must be set before the form loads,
' because Load reads it when filtering. Replace stores the chosen value and display text, then
' closes the form, so the caller reads ReplacementCode and ReplacementName afterwards. Both stay
' Nothing if the dialog is closed any other way.
Imports ClientManager_BLL
Imports System.Windows.Forms

Public Class frmReplacement
    Private m_RemoveCode As String
    Private m_ReplacementCode As String
    Private m_ReplacementName As String
    Private m_Userlist As List(Of AssignedToItem)

    Public Property RemoveCodeFromList() As String
        Get
            Return m_RemoveCode
        End Get
        Set(ByVal value As String)
            m_RemoveCode = value
        End Set
    End Property

    Public ReadOnly Property ReplacementCode() As String
        Get
            Return m_ReplacementCode
        End Get
    End Property

    Public ReadOnly Property ReplacementName() As String
        Get
            Return m_ReplacementName
        End Get
    End Property

    Private Sub frmReplacement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_Userlist = clsOptionsManager.GetSimpleUsersList()
        If m_Userlist IsNot Nothing Then
            ' Removes every entry whose Code matches the stored code, so that user cannot be
            ' chosen.
            m_Userlist.RemoveAll(Function(x) x.Code = m_RemoveCode)
            ' If the filter leaves nothing, the combo is left unbound and no user is preselected.
            If m_Userlist.Count > 0 Then
                cbo_Users.DataSource = m_Userlist
                cbo_Users.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub btn_Replace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Replace.Click
        ' With no selected value the form stays open and both replacement properties keep their
        ' previous values.
        If cbo_Users.Value Is Nothing Then Exit Sub
        m_ReplacementCode = cbo_Users.Value.ToString
        m_ReplacementName = cbo_Users.Text
        Me.Close()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub 
End Class
