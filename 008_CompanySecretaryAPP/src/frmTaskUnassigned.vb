''' <summary>
''' An unscheduled job from the side panel: the task form, headed with the client's name, where
''' the job gets its date and time.
''' </summary>
Public Class frmTaskUnassigned
    Inherits frmTask

    Private _ClientName As String = String.Empty

    Public Property ClientName() As String
        Get
            Return _ClientName
        End Get
        Set(ByVal value As String)
            _ClientName = value
        End Set
    End Property

    Private Sub frmTaskUnassigned_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Unscheduled Job"
        If _ClientName <> String.Empty Then lbl_ClientValue.Text = ClientID & " - " & _ClientName
    End Sub

End Class
