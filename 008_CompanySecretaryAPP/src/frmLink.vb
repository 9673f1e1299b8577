' Dialog for creating or editing a relationship link between one client and another client. The
' caller sets ClientRefNo, ClientID and ClientName, plus Link for an existing link, before showing
' the form. On Load the relationship list is filled. When Link has a nonzero RefNo, Load also
' loads the counterpart link and preselects the matching relationship. Saving runs FormToClass to
' copy the combo and note into both link objects, then Valid to check them and mark errors, then
' SaveData to write them. Closing the form without a completed save prompts to save when the link
' reports changes.
Imports ClientManager_BLL
Public Class frmLink
    Private m_Loading As Boolean = False
    ''' <summary>
    ''' Set only after a successful save from the Save button; while true, FormClosing skips its
    ''' save prompt.
    ''' </summary>
    Private m_Saved As Boolean = False
    ''' <summary>
    ''' Identity of the client this form was opened for, supplied through the public properties; a
    ''' zero value fails Valid.
    ''' </summary>
    Private m_ClientRefNo As Long = 0
    Private m_ClientID As String = String.Empty
    Private m_ClientName As String = String.Empty
    ''' <summary>
    ''' The 'with' client, filled from the search dialog or, for an existing link, from Link's
    ''' associate fields.
    ''' </summary>
    Private m_OtherClientRefNo As Long = 0
    Private m_OtherClientID As String = String.Empty
    Private m_OtherClientName As String = String.Empty
    Private m_CMAssoc As New CMDBAssociation.Association
    ''' <summary>
    ''' Clients returned by the search; Valid requires at least one entry, and only the first is
    ''' used.
    ''' </summary>
    Private m_Selected As List(Of stcSelectedClients)
    Private m_Dirty As Boolean = False
    Private m_link As New clsLink
    ''' <summary>
    ''' Counterpart record for an existing link, loaded by LinkedRefno and given the counter
    ''' relationship name when the form is copied to the class.
    ''' </summary>
    Private m_OtherLink As New clsLink
    ''' <summary>
    ''' Relationship choices bound to the combo; Init looks up the index of the link's description
    ''' in this list.
    ''' </summary>
    Private m_Rels As List(Of clsRelationship)
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Property ClientRefNo() As Long
        Get
            Return m_ClientRefNo
        End Get
        Set(ByVal value As Long)
            m_ClientRefNo = value
        End Set
    End Property

    Public Property ClientID() As String
        Get
            Return m_ClientID
        End Get
        Set(ByVal value As String)
            m_ClientID = value
        End Set
    End Property

    Public Property ClientName() As String
        Get
            Return m_ClientName
        End Get
        Set(ByVal value As String)
            m_ClientName = value
        End Set
    End Property

    Public Property Link() As clsLink
        Get
            Return m_link
        End Get
        Set(ByVal value As clsLink)
            m_link = value
        End Set
    End Property

    ''' <summary>
    ''' FormToClass runs before Dirty is read so edits still on screen count as changes; only a
    ''' Cancel answer keeps the form open.
    ''' </summary>
    Private Sub frmRelationship_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not m_Saved Then
            FormToClass()
            If m_link.Dirty Then
                If Save(True) = MsgBoxResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub frmRelationship_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub
    Private Sub Init()
        PopulateCombos()
        ' A nonzero RefNo means an existing link, so the search list is seeded with its associate
        ' and Valid passes without a new search.
        If m_link.RefNo <> 0 Then
            m_Selected = New List(Of stcSelectedClients)
            Dim SelectedClient As stcSelectedClients
            SelectedClient.Refno = m_link.AssociateClientRefNo
            SelectedClient.ClientID = m_link.AssociateClientID
            SelectedClient.ClientName = m_link.AssociateClientName
            m_OtherClientRefNo = m_link.AssociateClientRefNo
            m_OtherClientID = m_link.AssociateClientID
            m_OtherClientName = m_link.AssociateClientName
            m_Selected.Add(SelectedClient)
            m_OtherLink.Load(m_link.LinkedRefno)
            ' PopulateCombos must have run first because it binds m_Rels. Names are compared
            ' trimmed; if none matches, FindIndex gives -1 and nothing is selected.
            cbo_Relationships.SelectedIndex = m_Rels.FindIndex(Function(x As clsRelationship) x.Name.Trim = m_link.Description.Trim)
        Else
            cbo_Relationships.SelectedIndex = -1
        End If
        UpdateDisplay()
    End Sub


    Private Sub PopulateCombos()
        m_Rels = clsOptionsManager.GetSingleSidedRelationships
        If Not m_Rels Is Nothing Then
            Me.cbo_Relationships.DataSource = m_Rels
        End If
    End Sub
    ''' <summary>
    ''' Each label reads 'Name - ID', or just the name when the ID is empty, so name Alpha with ID
    ''' A01 shows 'Alpha - A01'.
    ''' </summary>
    Private Sub UpdateDisplay()
        Dim Str As String
        If m_link.RefNo = 0 Then
            Str = m_ClientName
            If Not String.IsNullOrEmpty(m_ClientID) Then
                Str += " - " + m_ClientID
            End If
            Me.lblThis.Text = Str
            Str = Me.m_OtherClientName
            If Not String.IsNullOrEmpty(Me.m_OtherClientID) Then
                Str += " - " + Me.m_OtherClientID
            End If
            lblOther.Text = Str
            btn_SearchClients.Visible = True
        Else
            Str = m_link.ClientName
            If Not String.IsNullOrEmpty(m_link.ClientID) Then
                Str += " - " + m_link.ClientID
            End If
            lblThis.Text = Str
            Str = m_link.AssociateClientName
            If Not String.IsNullOrEmpty(m_link.AssociateClientID) Then
                Str += " - " + m_link.AssociateClientID
            End If
            Me.lblOther.Text = Str
            Me.tb_Note.Text = m_link.Note
            btn_SearchClients.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Returns Ok only after an unprompted successful save, which is what btn_Save_Click needs
    ''' before it closes. Cancel means keep the form open. No covers unchanged data, a declined
    ''' prompt, a successful prompted save and a failed unprompted save.
    ''' </summary>
    Private Function Save(ByVal Prompt As Boolean) As MsgBoxResult
        Dim Result As MsgBoxResult = MsgBoxResult.No
        FormToClass()
        If m_link.Dirty Then
            If Prompt Then
                ' OkCancel (1) plus AbortRetryIgnore (2) gives 3, the YesNoCancel button set, so
                ' the box offers the Yes, No and Cancel answers handled below.
                Select Case MsgBox("Would you like to save your changes?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Relationship")
                    Case MsgBoxResult.Yes
                        ' A successful save leaves Result at No so the close goes ahead; a failed
                        ' one returns Cancel to keep the form open.
                        If SaveData() Then
                        Else
                            Result = MsgBoxResult.Cancel
                        End If
                    Case MsgBoxResult.No
                        Result = MsgBoxResult.No
                    Case MsgBoxResult.Cancel
                        Result = MsgBoxResult.Cancel
                End Select
            Else
                If SaveData() Then
                    m_Saved = True
                    Result = MsgBoxResult.Ok
                Else
                    m_Saved = False
                    Result = MsgBoxResult.No
                End If
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Returns True only when validation passes, the link is dirty and each save called succeeds;
    ''' exceptions are rethrown to the caller after Rtn is cleared.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim Rtn As Boolean = False
        Try
            If Valid() Then
                If m_link.Dirty Then
                    ' A new link is registered through the association object with the counter
                    ' relationship name, then only m_link is saved. An existing link saves m_link
                    ' and, if that works, m_OtherLink.
                    If m_link.RefNo = 0 Then
                        ' Need to create a link between the client and this person.
                        m_CMAssoc.AddCVOfficerToLinkManagement(m_link.AssociateClientRefNo, m_link.Description, m_link.ClientRefNo, 0, CType(cbo_Relationships.SelectedItem, clsRelationship).CounterRelationshipName)

                        Rtn = m_link.Save
                    Else
                        Rtn = m_link.Save
                        If Rtn Then
                            Rtn = m_OtherLink.Save
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Rtn = False
            Throw
        End Try
        Return Rtn
    End Function

    ''' <summary>
    ''' With no relationship selected nothing is copied, so the link's Dirty state is left as it
    ''' was.
    ''' </summary>
    Private Sub FormToClass()
        Dim SelectedRel As clsRelationship = CType(cbo_Relationships.SelectedItem, clsRelationship)
        If SelectedRel IsNot Nothing Then
            With m_link
                .ClientRefNo = m_ClientRefNo
                .ClientID = m_ClientID
                .AssociateClientRefNo = m_OtherClientRefNo
                .Description = SelectedRel.Name
                .Note = tb_Note.Text
            End With
            With m_OtherLink
                .Description = SelectedRel.CounterRelationshipName
                .Note = tb_Note.Text
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clears earlier error marks, then checks each rule rather than stopping at the first failure,
    ''' so all problems are flagged together.
    ''' </summary>
    Private Function Valid() As Boolean
        Dim Rtn As Boolean = True
        ClearErrors()
        If m_ClientRefNo = 0 Then
            Rtn = False
            Me.ep_Relationship.SetError(lblThis, "No client selected")
        End If
        If m_Selected Is Nothing OrElse m_Selected.Count = 0 Then
            Rtn = False
            Me.ep_Relationship.SetError(lblOther, "Please select a 'with' client")
        End If
        If Me.cbo_Relationships.SelectedIndex = -1 OrElse String.IsNullOrEmpty(Me.cbo_Relationships.Text) Then
            Rtn = False
            Me.ep_Relationship.SetError(cbo_Relationships, "Please select the relationship with")
        End If
        If m_link.RefNo = 0 Then
            ' Only new links are checked for duplicates, using m_link as already filled by
            ' FormToClass.
            If clsSystemManager.LinkBetweenClientsExists(m_link) Then
                Rtn = False
                Me.ep_Relationship.SetError(cbo_Relationships, "This relationship exists")
            End If
        End If
        Return Rtn
    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If Me.Save(False) = MsgBoxResult.Ok Then Me.Close()
    End Sub
    Private Sub ClearErrors()
        With Me.ep_Relationship
            .SetError(lblThis, String.Empty)
            .SetError(Me.lblOther, String.Empty)
            .SetError(Me.cbo_Relationships, String.Empty)
        End With
    End Sub

    Private Sub btn_SearchClients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SearchClients.Click
        Dim frm As New FrmSelection
        frm.Is_Download = False
        frm.Is_Guarantee = False
        frm.Is_LLP = False
        frm.Mode = FrmSelection.Modes.SingleSelect
        frm.ShowDialog()
        ' The result replaces the list even when it is empty or Nothing. ShowOtherClientDetails
        ' then keeps the previous other-client fields, but Valid will fail on the empty list.
        m_Selected = frm.SelectClientsExtra

        frm.Dispose()
        frm = Nothing

        ShowOtherClientDetails()
        GC.Collect()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub ShowOtherClientDetails()
        If Me.m_Selected IsNot Nothing AndAlso Me.m_Selected.Count > 0 Then
            ' Single-select mode means the first entry is the chosen client.
            Me.m_OtherClientRefNo = Me.m_Selected(0).Refno
            Me.m_OtherClientID = Me.m_Selected(0).ClientID
            Me.m_OtherClientName = Me.m_Selected(0).ClientName
            Me.UpdateDisplay()
        End If
    End Sub
End Class
