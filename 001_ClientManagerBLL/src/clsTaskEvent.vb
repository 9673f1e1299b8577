''' <summary>
''' Adds no behavior to absTask; each constructor passes its arguments unchanged to the matching
''' base constructor.
''' </summary>
Public Class clsTaskEvent
    Inherits absTask

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal TaskRow As DataRow)
        MyBase.New(TaskRow)
    End Sub

    Public Sub New(ByVal TaskRow As DataRow, ByVal SetDirty As Boolean)
        MyBase.New(TaskRow, SetDirty)
    End Sub

End Class
