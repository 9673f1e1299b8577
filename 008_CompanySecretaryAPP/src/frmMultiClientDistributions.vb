' Adds a caller's clients to one chosen distribution group. The caller fills ClientIDs, the ids
' that are written, and ClientsExtra, whose id and name are only displayed. Load fills the group
' combo and the client list. New Group saves a group and reloads the combo with that group
' selected. OK passes the chosen group and ClientIDs to the system manager and closes with OK only
' when no error comes back.
Imports ClientManager_BLL

''' <summary>
''' Adds the clients of a data-mining result to a distribution group, chosen from the existing
''' groups or made here. Clients already in the group are left as they are.
''' </summary>
Public Class frmMultiClientDistributions

    ''' <summary>
    ''' Only ClientIDs reaches the save, while the list the user sees comes from ClientsExtra;
    ''' nothing here checks that the two lists match.
    ''' </summary>
    Public Property ClientIDs As New List(Of Long)
    Public Property ClientsExtra As New List(Of stcSelectedClients)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmMultiClientDistributions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillGroups(0)
        lst_Clients.Items.Clear()
        For Each client As stcSelectedClients In ClientsExtra
            lst_Clients.Items.Add(client.ClientID & "  " & client.ClientName)
        Next
    End Sub

    Private Sub FillGroups(ByVal pSelectRefNo As Long)
        Dim lstGroups As List(Of clsDistributionGroup) = clsOptionsManager.GetDistributionGroupList
        ' The combo is unbound before DisplayMember and ValueMember are set, so it rebinds to the
        ' freshly read group list.
        cbo_Group.DataSource = Nothing
        cbo_Group.DisplayMember = "Name"
        cbo_Group.ValueMember = "RefNo"
        cbo_Group.DataSource = lstGroups
        ' Zero means no group to select, leaving whatever item the binding picks; this is the case
        ' on Load.
        If pSelectRefNo <> 0 Then cbo_Group.SelectedValue = pSelectRefNo
    End Sub

    Private Sub btn_NewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NewGroup.Click
        Using frmEdit As New frmValueDialog
            frmEdit.Text = "Add Distribution Group"
            frmEdit.LabelDisplay = "Group Name"
            frmEdit.ValidationType = eValidationType.DistributionGroups
            frmEdit.ShowDialog()
            ' A cancelled dialog or an empty name leaves the groups as they were.
            If Not String.IsNullOrEmpty(frmEdit.ReturnValue) Then
                Dim newGroup As New clsDistributionGroup
                newGroup.Name = frmEdit.ReturnValue
                newGroup.Save(Utility.Distributions.MainCategory)
                ' RefNo is read after Save, so the reloaded combo selects the new group; if RefNo
                ' is still 0, no selection is forced.
                FillGroups(newGroup.RefNo)
            End If
        End Using
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' TryCast yields Nothing when the combo has no groups, so the user gets a message instead
        ' of an exception.
        Dim oGroup As clsDistributionGroup = TryCast(cbo_Group.SelectedItem, clsDistributionGroup)
        If oGroup Is Nothing Then
            MessageBox.Show("Please choose a distribution group.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim bError As Boolean = False
        clsSystemManager.AddClientsToDistributionGroup(oGroup, ClientIDs, bError)
        ' bError is checked after the call; on failure the form stays open, so the user can retry
        ' or pick another group.
        If bError Then
            MessageBox.Show("The clients could not be added to " & oGroup.Name & ".", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
