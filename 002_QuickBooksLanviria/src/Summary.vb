''' <summary>
''' Holds one row's column values in ColData, which is Nothing until assigned.
''' </summary>
Public Class Summary
    Public Property ColData As List(Of Coldata2)
End Class

Public Class Coldata2
    Public Property value As String
End Class

Public Class Coldata
    Public Property value As String
    Public Property id As String
End Class
