' Groups forename, surname and title strings into one value-type key.
Namespace PSCs
Public Structure PSCOfficerKey
    Public ForeNameKey As String
    Public SurnameKey As String
    Public TitleKey As String
End Structure
End Namespace
