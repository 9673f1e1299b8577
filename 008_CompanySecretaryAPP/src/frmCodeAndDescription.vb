' Overrides the list-maintenance hooks so that listing, adding, editing and deleting codes all go
' through clsOptionsManager. Each call passes LookupType, so its value decides which list is read
' and written. Adding and editing share EditCode: a new instance for adding, the picked item for
' editing.
Imports ClientManager_BLL

''' <summary>
''' A list of codes with descriptions: the non-chargeable jobs ("NonChargeableJobs") or the
''' timesheet disbursements ("Timesheet"), edited in frmCodeAndDescriptionDialog.
''' </summary>
Public Class frmCodeAndDescription
    Inherits frmListMaintenance

    Public Property LookupType As String = String.Empty

    Protected Overrides Function GetItems() As IList
        Return clsOptionsManager.GetCodeAndDescriptionList(LookupType)
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "Description"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Return EditCode(clsOptionsManager.GetCodeAndDescriptionInstance(LookupType))
    End Function

    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Return EditCode(CType(pItem, absCodeAndDescription))
    End Function

    ''' <summary>
    ''' Fills the dialog from the item, then copies the returned code and description back and
    ''' returns Save's result.
    ''' </summary>
    Private Function EditCode(ByVal oItem As absCodeAndDescription) As Boolean
        Using frmEdit As New frmCodeAndDescriptionDialog
            frmEdit.Text = ValueCaption
            frmEdit.Type = LookupType
            frmEdit.RefNo = oItem.RefNo
            frmEdit.LabelDisplay1 = "Description"
            frmEdit.LabelDisplay2 = "Code"
            ' A null description or code goes into the dialog as an empty string.
            frmEdit.ReturnDescripton = If(oItem.Description, String.Empty)
            frmEdit.ReturnCode = If(oItem.Code, String.Empty)
            frmEdit.ShowDialog()
            ' A blank returned code means nothing is changed or saved, and False is returned.
            If String.IsNullOrEmpty(frmEdit.ReturnCode) Then Return False
            oItem.Code = frmEdit.ReturnCode
            oItem.Description = frmEdit.ReturnDescripton
            Return oItem.Save()
        End Using
    End Function

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        ' Any answer but Yes returns False without deleting.
        If MsgBox("Delete " & ItemText(pItem) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        clsOptionsManager.DeleteCodeAndDescriptionFromDatabase(LookupType, CType(pItem, absCodeAndDescription))
        Return True
    End Function

End Class
