' Fills the shared list dialog with distribution groups, shown by Name. Add and edit both go
' through EditGroup, which opens the value dialog with the group's RefNo and current name. It
' saves under the main distribution category only when the name is non-empty and changed. Delete
' asks by the shown name before calling the options manager. The base form reloads after any True
' result.
Imports ClientManager_BLL

''' <summary>
''' The distribution groups (Options, Practice Setup).
''' </summary>
Public Class frmNames
    Inherits frmListMaintenance

    ''' <summary>
    ''' The base constructor must run first, because it builds the controls that the next line
    ''' changes.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' A group can be picked from this list; Options hides Select.
        Me.btn_Select.Visible = True
    End Sub

    Protected Overrides Function GetItems() As IList
        Return clsOptionsManager.GetDistributionGroupList
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "Name"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Return EditGroup(New clsDistributionGroup)
    End Function

    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Return EditGroup(CType(pItem, clsDistributionGroup))
    End Function

    Private Function EditGroup(ByVal oGroup As clsDistributionGroup) As Boolean
        Using frmEdit As New frmValueDialog
            frmEdit.Text = ValueCaption
            frmEdit.LabelDisplay = LabelCaption
            frmEdit.ValidationType = eValidationType.DistributionGroups
            frmEdit.RefNo = oGroup.RefNo
            frmEdit.ReturnValue = oGroup.Name
            frmEdit.ShowDialog()
            ' An empty or unchanged name returns False without saving; for example, renaming
            ' "Staff" to "Staff" does nothing.
            If String.IsNullOrEmpty(frmEdit.ReturnValue) OrElse frmEdit.ReturnValue = oGroup.Name Then Return False
            oGroup.Name = frmEdit.ReturnValue
            ' The result of Save decides whether the base form refreshes the list.
            Return oGroup.Save(Utility.Distributions.MainCategory)
        End Using
    End Function

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        ' Any answer but Yes returns False, so the list is left untouched.
        If MsgBox("Delete " & ItemText(pItem) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Return clsOptionsManager.DeleteDistributionGroupFromDatabase(CType(pItem, clsDistributionGroup))
    End Function

End Class
