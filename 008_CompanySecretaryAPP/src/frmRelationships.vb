' Lets frmListMaintenance maintain relationship records through its overrides: GetItems supplies
' the list shown by Name, and AddItem, EditItem and DeleteItem make the changes. Adding and
' editing both go through EditRelationship, which fills one frmCodeAndDescriptionDialog and saves
' the record when it returns. Deleting checks first whether the name is in use, then asks the user
' to confirm.
Imports ClientManager_BLL

''' <summary>
''' The relationships clients and officers can have to each other, each with its counter
''' relationship, edited in frmCodeAndDescriptionDialog. A relationship in use cannot be deleted.
''' </summary>
Public Class frmRelationships
    Inherits frmListMaintenance

    Public Sub New()
        MyBase.New()
        Me.Text = "Relationships"
        Me.LabelCaption = "Relationships"
    End Sub

    Protected Overrides Function GetItems() As IList
        Return clsOptionsManager.GetRelationships
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "Name"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Return EditRelationship(New clsRelationship)
    End Function

    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Return EditRelationship(CType(pItem, clsRelationship))
    End Function

    ''' <summary>
    ''' The dialog's code field carries Name and its description field carries the counter
    ''' relationship, with Nothing shown as empty. If ReturnCode comes back empty, nothing is saved
    ''' and False is returned; otherwise both names are copied onto the object and the result of
    ''' Save is returned.
    ''' </summary>
    Private Function EditRelationship(ByVal oRelationship As clsRelationship) As Boolean
        Using frmEdit As New frmCodeAndDescriptionDialog
            frmEdit.Text = "Relationship"
            frmEdit.Type = "relationship"
            frmEdit.RefNo = oRelationship.RefNo
            frmEdit.LabelDisplay1 = "Counter relationship"
            frmEdit.LabelDisplay2 = "Relationship"
            frmEdit.ReturnDescripton = If(oRelationship.CounterRelationshipName, String.Empty)
            frmEdit.ReturnCode = If(oRelationship.Name, String.Empty)
            frmEdit.ShowDialog()
            If String.IsNullOrEmpty(frmEdit.ReturnCode) Then Return False
            oRelationship.Name = frmEdit.ReturnCode
            oRelationship.CounterRelationshipName = frmEdit.ReturnDescripton
            Return oRelationship.Save()
        End Using
    End Function

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        Dim oRelationship As clsRelationship = CType(pItem, clsRelationship)
        ' The in-use check goes by name, not RefNo, and a refusal returns False before any
        ' confirmation is shown.
        If clsOptionsManager.RelastionshipIsUsed(oRelationship.Name) Then
            MsgBox("You cannot delete " & oRelationship.Name & ", it is in use.", MsgBoxStyle.Information, Me.Text)
            Return False
        End If
        ' Only Yes goes on to delete, and the record is then deleted by RefNo.
        If MsgBox("Delete " & oRelationship.Name & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Return clsOptionsManager.DeleteRelationship(oRelationship.RefNo)
    End Function

End Class
