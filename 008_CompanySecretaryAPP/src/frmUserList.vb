Imports ClientManager_BLL

''' <summary>
''' The staff (system users). A user with open timesheets cannot be deleted.
''' </summary>
Public Class frmUserList
    Inherits frmListMaintenance

    Public Sub New()
        MyBase.New()
        Me.Text = "Staff"
        Me.LabelCaption = "Staff"
        Me.btn_Add.Visible = False
        Me.btn_Edit.Visible = False
    End Sub

    Protected Overrides Function GetItems() As IList
        Return clsOptionsManager.GetSimpleUsersList
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "Name"
        End Get
    End Property

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        Dim oUser As New clsSystemUser
        oUser.Load(CType(pItem, AssignedToItem).Refno)
        If oUser.RefNo = ClsUser.SystemUser.RefNo Then
            MsgBox("You cannot delete the user who is logged in.", MsgBoxStyle.Information, Me.Text)
            Return False
        End If
        If clsOptionsManager.UserHasOpenTimesheets(oUser) Then
            MsgBox("You cannot delete " & oUser.Name & ", there are open timesheets.", MsgBoxStyle.Information, Me.Text)
            Return False
        End If
        If MsgBox("Delete " & oUser.Name & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Return clsOptionsManager.DeleteUser(oUser)
    End Function

End Class
