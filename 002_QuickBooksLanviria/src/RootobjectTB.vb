''' <summary>
''' Classes that Json.NET fills from the trial balance report JSON in TrialBalance, matching
''' properties by name. Rows.Row holds the report lines; TrialBalance reads only ColData from each,
''' taking the first entry as the name and the next two as values, while Header and Columns carry
''' report metadata.
''' </summary>
Public Class Rootobject
    Public Property Header As Header
    Public Property Columns As Columns
    Public Property Rows As Rows
End Class
Public Class Header
    Public Property Time As DateTime
    Public Property ReportName As String
    Public Property ReportBasis As String
    Public Property StartPeriod As String
    Public Property EndPeriod As String
    Public Property Currency As String
    Public Property _Option As List(Of _Option)
End Class
Public Class _Option
    Public Property Name1 As String
    Public Property Value1 As String
End Class
Public Class Columns
    Public Property Column As List(Of Column)
End Class

Public Class Column
    Public Property ColTitle As String
    Public Property ColType As String
End Class

Public Class Rows
    Public Property Row As List(Of Row)
End Class

Public Class Row
    Public Property ColData As List(Of Coldata)
    Public Property Summary As Summary
    Public Property type As String
    Public Property group As String

End Class
