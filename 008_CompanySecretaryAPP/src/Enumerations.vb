''' <summary>
''' Declares view, report, task, file and validation enums; eValidationType is the only one that
''' sets a value explicitly.
''' </summary>
Friend Enum CurrentView
    Timesheets
    Billing
    Reports
    Clients
    Tasks
    Communications
    None
End Enum
Public Enum QueryFormMode
    Load
    Save
    SaveAs
End Enum

Friend Enum ReportViewer
    None
    printer
    crystalviewer
    classview
    PDF
End Enum
Public Enum TaskDisplay
    List
    Schedule
End Enum
Public Enum TaskView
    All
    Day
    Week
    WorkWeek
    Month
    Year
    Custom
End Enum

Public Enum FileTypes
    PDF
    DOC
    DOCX
    CSV
    XLSX
    XML
    TXT
End Enum

Public Enum eValidationType As Long
    Lookups
    DistributionGroups
    SecurityGroups
    TimeSheetDescription

    ''' <summary>
    ''' The explicit 4 equals the next implicit value, since Lookups to TimeSheetDescription run 0
    ''' to 3.
    ''' </summary>
    File = 4
End Enum
