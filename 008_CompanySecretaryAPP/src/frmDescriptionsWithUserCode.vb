' Lets the current system user add, rename and delete their own timesheet descriptions in a list
' view. UpdateDisplay reloads the list from clsOptionsManager after each successful change and
' stores each description object in its item's Tag, where SelectedDescription reads it back. Edit
' and Delete stay enabled only while an item is selected. Adding and editing both go through
' EditDescription, which shows frmValueDialog with the captions the caller sets.
Imports ClientManager_BLL

''' <summary>
''' The logged-in user's own timesheet descriptions.
''' </summary>
Public Class frmDescriptionsWithUserCode

    ''' <summary>
    ''' Both captions start empty and become the edit dialog's title and label, so set them before
    ''' the form is shown.
    ''' </summary>
    Public Property LabelCaption As String = String.Empty
    Public Property ValueCaption As String = String.Empty

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmDescriptionsWithUserCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        UpdateDisplay()
    End Sub

    Private Sub UpdateDisplay()
        lv_Descriptions.Items.Clear()
        For Each oDescription As clsTimesheetUserDescription In clsOptionsManager.GetTimesheetUserDescriptionList(ClsUser.SystemUser)
            lv_Descriptions.Items.Add(oDescription.Description).Tag = oDescription
        Next
        ' Reloading the list clears the selection, so the buttons stay disabled until
        ' SelectedIndexChanged fires again.
        btn_Edit.Enabled = False
        btn_Delete.Enabled = False
    End Sub

    Private ReadOnly Property SelectedDescription() As clsTimesheetUserDescription
        Get
            If lv_Descriptions.SelectedItems.Count = 0 Then Return Nothing
            Return CType(lv_Descriptions.SelectedItems(0).Tag, clsTimesheetUserDescription)
        End Get
    End Property

    Private Sub lv_Descriptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv_Descriptions.SelectedIndexChanged
        btn_Edit.Enabled = SelectedDescription IsNot Nothing
        btn_Delete.Enabled = SelectedDescription IsNot Nothing
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        Dim oDescription As New clsTimesheetUserDescription
        ' The new description is tied to the logged-in user's code before saving, so it appears in
        ' this user's list on reload.
        oDescription.UserCode = ClsUser.SystemUser.Code
        If EditDescription(oDescription) Then UpdateDisplay()
    End Sub

    ''' <summary>
    ''' A double-click on the list edits the selected description just as the Edit button does.
    ''' </summary>
    Private Sub btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Edit.Click, lv_Descriptions.DoubleClick
        If SelectedDescription IsNot Nothing AndAlso EditDescription(SelectedDescription) Then UpdateDisplay()
    End Sub

    Private Function EditDescription(ByVal oDescription As clsTimesheetUserDescription) As Boolean
        Using frmEdit As New frmValueDialog
            frmEdit.Text = ValueCaption
            frmEdit.LabelDisplay = LabelCaption
            frmEdit.ValidationType = eValidationType.TimeSheetDescription
            frmEdit.RefNo = oDescription.RefNo
            frmEdit.ReturnValue = oDescription.Description
            frmEdit.ShowDialog()
            ' An empty or cancelled dialog and unchanged text both return False, so nothing is
            ' saved or reloaded. Otherwise the result of Save decides whether the caller
            ' refreshes.
            If String.IsNullOrEmpty(frmEdit.ReturnValue) OrElse frmEdit.ReturnValue = oDescription.Description Then Return False
            oDescription.Description = frmEdit.ReturnValue
            Return oDescription.Save()
        End Using
    End Function

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Dim oDescription As clsTimesheetUserDescription = SelectedDescription
        If oDescription Is Nothing Then Return
        ' After Yes the description is deleted at once. The list is then rebuilt from the store
        ' rather than having the item removed locally.
        If MsgBox("Delete " & oDescription.Description & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
            clsOptionsManager.DeleteTimesheetUserDescriptionFromDatabase(oDescription)
            UpdateDisplay()
        End If
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
