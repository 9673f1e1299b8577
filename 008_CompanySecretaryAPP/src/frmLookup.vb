' Fills the shared list dialog with look-up values of one type. Add and edit both run through
' EditLookup: AddItem builds a new record stamped with LookupType, and EditItem casts the selected
' row. EditLookup saves only when the returned text is both non-empty and different. Delete asks
' first and then hands the record to the options manager. The base form reloads the list after any
' True result.
Imports ClientManager_BLL

''' <summary>
''' One list of look-up values (sys_LookUp rows of LookupType: statuses, types, subjects ...).
''' </summary>
Public Class frmLookup
    Inherits frmListMaintenance

    ''' <summary>
    ''' Must be set before the form loads, because the base Load handler calls GetItems with it.
    ''' </summary>
    Public Property LookupType As String = String.Empty

    Protected Overrides Function GetItems() As IList
        Return clsOptionsManager.GetLookupList(LookupType)
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "Description"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Dim oLookup As New clsLookup
        oLookup.Type = LookupType
        Return EditLookup(oLookup)
    End Function

    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Return EditLookup(CType(pItem, clsLookup))
    End Function

    Private Function EditLookup(ByVal oLookup As clsLookup) As Boolean
        Using frmEdit As New frmValueDialog
            frmEdit.Text = ValueCaption
            frmEdit.LabelDisplay = LabelCaption
            frmEdit.ValidationType = eValidationType.Lookups
            frmEdit.LookupType = LookupType
            frmEdit.RefNo = oLookup.RefNo
            frmEdit.ReturnValue = oLookup.Description
            frmEdit.ShowDialog()
            ' Cancelling, blanking the text or leaving it unchanged returns False, so nothing is
            ' saved and the base form skips the reload; for example, "Open" returned as "Open"
            ' gives False.
            If String.IsNullOrEmpty(frmEdit.ReturnValue) OrElse frmEdit.ReturnValue = oLookup.Description Then Return False
            oLookup.Description = frmEdit.ReturnValue
            ' The result of Save decides whether the base form refreshes the list.
            Return oLookup.Save()
        End Using
    End Function

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        If MsgBox("Delete " & ItemText(pItem) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Return clsOptionsManager.DeleteLookupFromDatabase(CType(pItem, clsLookup))
    End Function

End Class
