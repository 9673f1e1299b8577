#Region "Enumerations"
''' <summary>
''' Numbering starts at 1, so an unassigned variable (default 0) matches no member; Intervals
''' below does the same.
''' </summary>
Public Enum ServiceCompleteCondition As Long
    Any = 1
    Complete = 2
    Incomplete = 3
End Enum

Public Enum ServiceItemFor As Long
    Individuals = 0
    Companies = 1
    Both = 2
    ''' <summary>The jobs a client's reports and timesheets choose from: every job, as Both.</summary>
    Client = Both
    Timesheet = Both
End Enum

Public Enum Intervals
    Weekly = 1
    Fortnightly = 2
    Lunar = 3
    Monthly = 4
End Enum
#End Region

#Region "Structures"
Public Structure stcOccuranceDetails
    Public Occurs As String
    Public Frequency As String
    Public Years As Long
End Structure
#End Region
