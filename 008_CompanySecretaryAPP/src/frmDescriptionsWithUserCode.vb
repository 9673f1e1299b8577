Imports ClientManager_BLL

''' <summary>
''' The logged-in user's own timesheet descriptions.
''' </summary>
Public Class frmDescriptionsWithUserCode
    Inherits frmListMaintenance

    Protected Overrides Function GetItems() As IList
        Return clsOptionsManager.GetTimesheetUserDescriptionList(ClsUser.SystemUser)
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "Description"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Dim oDescription As New clsTimesheetUserDescription
        oDescription.UserCode = ClsUser.SystemUser.Code
        Return EditDescription(oDescription)
    End Function

    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Return EditDescription(CType(pItem, clsTimesheetUserDescription))
    End Function

    Private Function EditDescription(ByVal oDescription As clsTimesheetUserDescription) As Boolean
        Using frmEdit As New frmValueDialog
            frmEdit.Text = ValueCaption
            frmEdit.LabelDisplay = LabelCaption
            frmEdit.ValidationType = eValidationType.TimeSheetDescription
            frmEdit.RefNo = oDescription.RefNo
            frmEdit.ReturnValue = oDescription.Description
            frmEdit.ShowDialog()
            If String.IsNullOrEmpty(frmEdit.ReturnValue) OrElse frmEdit.ReturnValue = oDescription.Description Then Return False
            oDescription.Description = frmEdit.ReturnValue
            Return oDescription.Save()
        End Using
    End Function

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        If MsgBox("Delete " & ItemText(pItem) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Return clsOptionsManager.DeleteTimesheetUserDescriptionFromDatabase(CType(pItem, clsTimesheetUserDescription))
    End Function

End Class
