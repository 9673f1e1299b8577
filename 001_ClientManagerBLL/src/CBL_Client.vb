#Region "Enumerations"
Public Enum ChangeLogPosition
    First
    Last
    Mid
    Current
    ErrorNoCompany
End Enum

''' <summary>
''' Values are powers of two so options can be combined with Or, e.g. CloseNotCancel Or NoAdd =
''' 5; Normal (0) adds none.
''' </summary>
Public Enum OpenspaceClientListButtons
    Normal = 0          'Adding, Editing and Deleting buttons are enabled
    CloseNotCancel = 1  'X is close button and not the cancel button
    NoSelect = 2        'Select button is not available
    NoAdd = 4           'Adding new clients not allowed
End Enum

Public Enum ClientCodeType
    Business = 0
    Individual = 1
End Enum

Public Enum eCheckFor
    Undertermined = 0
    Archive = 1
    Delete = 2
    UnArchive = 3
    ArchiveAndMerge = 4
End Enum
#End Region
