''' <summary>
''' Holds error details as plain strings: source, number, type and message.
''' </summary>
Public Class XMLError

   Public Property RaisedBy As String
   Public Property Number As String
   Public Property Type As String
   Public Property Message As String

   Public Sub New()


   End Sub


End Class
