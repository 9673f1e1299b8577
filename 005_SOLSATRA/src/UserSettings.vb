''' <summary>
''' The user named on the command line by -usr; sign-in stores the token under this name.
''' </summary>
Public Class UserSettings
    Public Shared Property User As String
End Class
