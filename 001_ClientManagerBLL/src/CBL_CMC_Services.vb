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
    ''' <summary>The jobs of a company client (the combined register's jobs, the client-job reports): company jobs and
    ''' jobs for both, as Companies; GetServiceItemListNotUsedByClient filters by a type.</summary>
    Client = Companies
    ''' <summary>The jobs timesheets choose from: every job, as Both.</summary>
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
