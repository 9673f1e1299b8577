''' <summary>
''' Holds the message and title text used to tell the user that another user's update stopped a
''' record from being saved.
''' </summary>
Public Class MyGlobals

    Public Const Concurrency_Msg As String = "Another User is currently updating this record so this update will not be saved." & vbCrLf & vbCrLf & " It is recommended that you close down the current process, investigate the changes made by your co-worker and try again"
    Public Const Concurrency_Title As String = "Concurrency Error"

End Class
