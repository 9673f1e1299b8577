''' <summary>
''' Carries a word's position, frequency and InComparator flag; holds no logic.
''' </summary>
Public Class StringTestResult
    Public Property Word As String
    Public Property Position As Long
    Public Property Frequency As Long
    Public Property InComparator As Boolean
End Class
