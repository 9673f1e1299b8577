' Maintains the list of security groups. It shows groups from the options manager except one named
' "admin", and lets the user add, rename or delete them. Add and Edit collect the name through
' frmValueDialog and save a clsGroup. Delete first checks GroupInUse and then asks for
' confirmation. After each change UpdateDisplay reloads and rebinds the list and re-evaluates the
' Delete button. The selection handler keeps the Edit and Delete buttons and SelectedGroup in
' step, and blocks any change to the group named "default".
Imports ClientManager_BLL
Imports System.Windows.Forms

Public Class frmSecurityGroups
    Private m_Type As String
    Private m_LabelCaption As String
    Private m_ValueCaption As String
    Private m_SelectedGroup As clsGroupItem

    Public Property LabelCaption() As String
        Get
            Return m_LabelCaption
        End Get
        Set(ByVal value As String)
            m_LabelCaption = value
        End Set
    End Property

    Public Property ValueCaption() As String
        Get
            Return m_ValueCaption
        End Get
        Set(ByVal value As String)
            m_ValueCaption = value
        End Set
    End Property

    ReadOnly Property SelectedGroup() As clsGroupItem
        Get
            Return m_SelectedGroup
        End Get
    End Property

    Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        Dim frmEdit As New frmValueDialog
        Dim newGroup As New clsGroup

        With frmEdit
            .Text = "Add Security Group"
            .LabelDisplay = "Group Name"
            .RefNo = 0
            .ValidationType = eValidationType.SecurityGroups
            .ShowDialog()
            ' An empty ReturnValue is treated as a cancelled dialog, so no group is created.
            If Not String.IsNullOrEmpty(.ReturnValue) Then
                newGroup.Name = .ReturnValue
                newGroup.Priority = 0
                newGroup.Save()
                UpdateDisplay()
                ' Selects the last entry of the freshly rebound list.
                lstDisplay.SelectedIndex = lstDisplay.Items.Count - 1
            End If
        End With
        frmEdit.Dispose()
    End Sub

    Private Sub frmDescriptionsWithUserCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateDisplay()
    End Sub

    Private Sub btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Edit.Click
        Dim frmEdit As New frmValueDialog
        Dim originalName As String = String.Empty
        Dim iGroup As New clsGroup

        If lstDisplay.SelectedItem Is Nothing = False Then
            iGroup.Load(CType(lstDisplay.SelectedItem, clsGroupItem).RefNo)
            With frmEdit
                .ReturnValue = iGroup.Name
                .Text = "Edit Security Group"
                .LabelDisplay = "Group Name"
                .ValidationType = eValidationType.SecurityGroups
                .RefNo = iGroup.RefNo
                .ShowDialog()
                ' Saves only when the name really changed, ignoring case, so renaming "Sales" to
                ' "SALES" is not saved.
                If Not String.IsNullOrEmpty(.ReturnValue) AndAlso iGroup.Name.ToLower <> .ReturnValue.ToLower Then
                    iGroup.Name = .ReturnValue
                    iGroup.Save()
                    UpdateDisplay()
                End If
            End With
            frmEdit.Dispose()
        End If
    End Sub

    Public Sub UpdateDisplay()
        Me.SuspendLayout()
        Dim lstGroups As List(Of clsGroupItem) = clsOptionsManager.GetSimpleGroupsList

        If Not lstGroups Is Nothing Then
            ' FindIndex returns -1 when no group matches. The match ignores case, and only the
            ' first "admin" entry is removed.
            Dim locAdminGroup As Int64 = lstGroups.FindIndex(Function(x) x.Name.ToLower = "admin")
            If locAdminGroup >= 0 Then lstGroups.RemoveAt(locAdminGroup)
            ' The source is cleared first so the new list binds with Name displayed and RefNo as
            ' the value.
            lstDisplay.DataSource = Nothing
            lstDisplay.DisplayMember = "Name"
            lstDisplay.ValueMember = "RefNo"
            lstDisplay.DataSource = lstGroups
            lstDisplay.Refresh()
            ' Runs after binding so the Delete state reflects the new list and its selection.
            CheckDelete()
        End If

        Me.ResumeLayout()
    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Dim delGroup As New clsGroup

        If lstDisplay.SelectedItem Is Nothing = False Then
            delGroup.Load(CType(lstDisplay.SelectedItem, clsGroupItem).RefNo)
            ' Groups still in use only get an information message and are never offered for
            ' deletion.
            If Not clsOptionsManager.GroupInUse(delGroup) Then
                If MsgBox("Delete " & delGroup.Name & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    clsOptionsManager.DeleteGroupFromDatabase(delGroup)
                    UpdateDisplay()
                End If
            Else
                MsgBox("You cannot delete " & delGroup.Name & ", it is in use.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            End If
        End If
    End Sub

    Private Sub CheckDelete()
        ' Delete is enabled only when more than one group is listed and the selection is not
        ' "default". For example, a list holding only "default" and "Sales" with "Sales" selected
        ' enables it, but a single remaining group never does.
        btn_Delete.Enabled = (lstDisplay.Items.Count > 1 AndAlso CType(lstDisplay.SelectedItem, clsGroupItem).Name.ToLower <> "default")
    End Sub

    Private Sub lstDisplay_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDisplay.SelectedValueChanged
        ' When nothing is selected, the buttons and SelectedGroup keep their previous state.
        If lstDisplay.SelectedItem Is Nothing = False Then
            ' The "default" group can be neither renamed nor deleted, and callers reading
            ' SelectedGroup get Nothing for it.
            If CType(lstDisplay.SelectedItem, clsGroupItem).Name.ToLower = "default" Then
                btn_Delete.Enabled = False
                btn_Edit.Enabled = False
                m_SelectedGroup = Nothing
            Else
                btn_Edit.Enabled = True
                CheckDelete()
                ' SelectedGroup holds the bound clsGroupItem itself, not a reloaded clsGroup.
                m_SelectedGroup = lstDisplay.SelectedItem
            End If
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

End Class
