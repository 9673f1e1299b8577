Imports ClientManager_BLL

''' <summary>
''' The staff (system users). A new user gets a code and a name that no other user has, and the
''' "default" security group; the password is set at the user's first log-in. Edit renames a user and
''' sets their grade and security group. A user with open timesheets cannot be deleted.
''' </summary>
Public Class frmUserList
    Inherits frmListMaintenance

    Public Sub New()
        MyBase.New()
        Me.Text = "Staff"
        Me.LabelCaption = "Staff"
        Me.ValueCaption = "Staff Member"
    End Sub

    Protected Overrides Function GetItems() As IList
        ' The users list is kept between reads: read it again so an added, renamed or deleted user shows.
        AssignedToItems.Refresh()
        Return clsOptionsManager.GetSimpleUsersList
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            Return "Name"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Dim sCode As String = AskValue("Please enter the staff member's code", String.Empty)
        If sCode.Length = 0 Then Return False
        If Not clsOptionsManager.UserCodeIsUnique(sCode) Then
            MsgBox("The code " & sCode & " is in use.", MsgBoxStyle.Information, Me.Text)
            Return False
        End If
        Dim sName As String = AskValue("Please enter the staff member's name", String.Empty)
        If sName.Length = 0 OrElse Not NameIsFree(sName) Then Return False

        Dim oUser As New clsSystemUser
        oUser.Code = sCode
        oUser.Name = sName
        Dim oDefault As clsGroupItem = clsOptionsManager.GetSimpleGroupsList.Find(Function(x) x.Name.ToLower = "default")
        If oDefault IsNot Nothing Then oUser.GroupRefNo = oDefault.RefNo
        Return oUser.Save()
    End Function

    ''' <summary>
    ''' Renames the staff member and sets their grade, chosen with Select in the grades list (Options > Jobs and
    ''' Workflow needs the user's grade; Close keeps the grade they have), then their security group, chosen the same way.
    ''' </summary>
    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Dim oUser As New clsSystemUser
        oUser.Load(CType(pItem, AssignedToItem).Refno)
        Dim sName As String = AskValue("Please enter the staff member's name", oUser.Name)
        If sName.Length = 0 OrElse (sName <> oUser.Name AndAlso Not NameIsFree(sName)) Then Return False
        oUser.Name = sName
        Using frmGrades As New frmGradesAndRates
            frmGrades.btn_Select.Visible = True
            If frmGrades.ShowDialog() = DialogResult.OK Then oUser.GradeID = CType(frmGrades.SelectedItem, clsGrade).Grade_ID
        End Using
        Using frmGroups As New frmGroupList
            If frmGroups.ShowDialog() = DialogResult.OK Then oUser.GroupRefNo = CType(frmGroups.SelectedItem, clsGroupItem).RefNo
        End Using
        Return oUser.Dirty AndAlso oUser.Save()
    End Function

    Private Function AskValue(ByVal pLabel As String, ByVal pValue As String) As String
        Using frmEdit As New frmValueDialog
            frmEdit.Text = ValueCaption
            frmEdit.LabelDisplay = pLabel
            frmEdit.ReturnValue = pValue
            frmEdit.ShowDialog()
            Return frmEdit.ReturnValue
        End Using
    End Function

    Private Function NameIsFree(ByVal pName As String) As Boolean
        If clsOptionsManager.UserNameIsUnique(pName) Then Return True
        MsgBox("The name " & pName & " is in use.", MsgBoxStyle.Information, Me.Text)
        Return False
    End Function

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

    ''' <summary>
    ''' The security groups, for Edit to pick the staff member's group with Select (the groups are kept under Options >
    ''' Security Groups).
    ''' </summary>
    Private Class frmGroupList
        Inherits frmListMaintenance

        Public Sub New()
            MyBase.New()
            Me.Text = "Security Groups"
            Me.LabelCaption = "Security Groups"
            Me.btn_Add.Visible = False
            Me.btn_Edit.Visible = False
            Me.btn_Delete.Visible = False
            Me.btn_Select.Visible = True
        End Sub

        Protected Overrides Function GetItems() As IList
            Return clsOptionsManager.GetSimpleGroupsList
        End Function

        Protected Overrides ReadOnly Property DisplayMember() As String
            Get
                Return "Name"
            End Get
        End Property

    End Class

End Class
