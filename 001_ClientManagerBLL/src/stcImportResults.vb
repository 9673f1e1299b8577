#Region "Entity Structures"
''' <summary>
''' Counts of clients, matters and officers, returned by ImportRecordsIntoPracticeManager.
''' </summary>
Public Structure stcImportResults
    Public Clients As Long
    Public Matters As Long
    Public Officers As Long
End Structure
#End Region
