''' <summary>
''' Settings taken from the command line by Sub Main: the user, the rep whose token is used, the
''' reference that names the output files and the trial balance period.
''' </summary>
Public Class UserSettings
    Public Shared Property User As String
    Public Shared Property RepID As String
    Public Shared Property LRefno As Long
    Public Shared Property Startdate As Date
    Public Shared Property EndDate As Date
End Class
