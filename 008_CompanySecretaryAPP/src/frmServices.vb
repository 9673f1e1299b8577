Imports ClientManager_BLL

''' <summary>
''' Options > Jobs and Workflow: the jobs (service items) the practice offers, as the add-job dialogs list them. Add
''' makes a job of the practice's own (frmNewService), Edit opens the job's default workflow (frmWorkflow) and Delete
''' removes a job that no client has been given.
''' </summary>
Public Class frmServices
    Inherits frmListMaintenance

    Public Sub New()
        MyBase.New()
        Me.Text = "Jobs and Workflow"
        Me.LabelCaption = "Jobs"
    End Sub

    Protected Overrides Function GetItems() As IList
        Return clsServiceManager.GetServiceItemList(ServiceItemFor.Both)
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "ServiceName"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Using frmNew As New frmNewService
            Return frmNew.ShowDialog() = DialogResult.OK
        End Using
    End Function

    ''' <summary>
    ''' The default workflow is the job's own stages in frmWorkflow, for no client (ClientNo 0).
    ''' </summary>
    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Dim oItem As clsServiceItem = CType(pItem, clsServiceItem)
        Using frmStages As New frmWorkflow
            frmStages.Service = New clsService With {.ServiceRefNo = oItem.RefNo, .Name = oItem.ServiceName}
            frmStages.ShowDialog()
        End Using
        Return False
    End Function

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        Dim oItem As clsServiceItem = CType(pItem, clsServiceItem)
        If clsServiceManager.HasServiceBeenUsed(oItem) Then
            MsgBox(ItemText(pItem) & " has been given to a client and can't be deleted.", MsgBoxStyle.Information, Me.Text)
            Return False
        End If
        If MsgBox("Delete " & ItemText(pItem) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Return clsServiceManager.DeleteServiceItemFromDatabase(oItem)
    End Function

End Class
