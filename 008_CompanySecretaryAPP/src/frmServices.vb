Imports ClientManager_BLL

''' <summary>
''' The jobs (service items) the practice offers, as the add-job dialogs list them.
''' </summary>
Public Class frmServices
    Inherits frmListMaintenance

    Public Sub New()
        MyBase.New()
        Me.Text = "Jobs and Workflow"
        Me.LabelCaption = "Jobs"
        Me.btn_Add.Visible = False
        Me.btn_Edit.Visible = False
        Me.btn_Delete.Visible = False
    End Sub

    Protected Overrides Function GetItems() As IList
        Return clsServiceManager.GetServiceItemList(ServiceItemFor.Both)
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "ServiceName"
        End Get
    End Property

End Class
