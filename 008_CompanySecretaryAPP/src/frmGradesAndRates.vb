' Maintains staff grades by overriding the frmListMaintenance members that supply the items, the
' display member and the add, edit and delete actions. Adding and editing share EditGrade, which
' saves only a new, non-empty name that no other grade already uses, compared without regard to
' case. Deletion is refused for a grade that clsOptionsManager reports as in use, and otherwise
' needs a Yes.
Imports ClientManager_BLL

''' <summary>
''' The staff grades. A grade in use cannot be deleted.
''' </summary>
Public Class frmGradesAndRates
    Inherits frmListMaintenance

    Public Sub New()
        MyBase.New()
        Me.Text = "Grades"
        Me.LabelCaption = "Grades"
        Me.ValueCaption = "Grade"
    End Sub

    Protected Overrides Function GetItems() As IList
        Return clsOptionsManager.GetGradesList
    End Function

    Protected Overrides ReadOnly Property DisplayMember() As String
        Get
            ' Grades appear in the list by their Name property.
            Return "Name"
        End Get
    End Property

    Protected Overrides Function AddItem() As Boolean
        Return EditGrade(New clsGrade)
    End Function

    Protected Overrides Function EditItem(ByVal pItem As Object) As Boolean
        Return EditGrade(CType(pItem, clsGrade))
    End Function

    Private Function EditGrade(ByVal oGrade As clsGrade) As Boolean
        Using frmEdit As New frmValueDialog
            frmEdit.Text = ValueCaption
            frmEdit.LabelDisplay = "Please enter a grade name"
            frmEdit.ReturnValue = oGrade.Name
            frmEdit.ShowDialog()
            Dim sName As String = frmEdit.ReturnValue
            If String.IsNullOrEmpty(sName) OrElse sName = oGrade.Name Then Return False
            For Each oOther As clsGrade In clsOptionsManager.GetGradesList
                ' Excluding the grade's own RefNo lets it change only the case of its name. A new
                ' grade named MANAGER is still rejected when Manager already exists.
                If oOther.RefNo <> oGrade.RefNo AndAlso String.Equals(oOther.Name, sName, StringComparison.OrdinalIgnoreCase) Then
                    MsgBox("'" & sName & "' already exists.", MsgBoxStyle.Information, Me.Text)
                    Return False
                End If
            Next
            oGrade.Name = sName
            Return oGrade.Save()
        End Using
    End Function

    Protected Overrides Function DeleteItem(ByVal pItem As Object) As Boolean
        Dim oGrade As clsGrade = CType(pItem, clsGrade)
        ' The in-use check runs before the confirmation, so a grade that cannot be deleted never
        ' prompts.
        If clsOptionsManager.GradeIsUsed(oGrade) Then
            MsgBox("You cannot delete " & oGrade.Name & ", it is in use.", MsgBoxStyle.Information, Me.Text)
            Return False
        End If
        If MsgBox("Delete " & oGrade.Name & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Return clsOptionsManager.DeleteGradeFromDatabase(oGrade)
    End Function

End Class
