' Carries one client's reference, ID, name and type, three email addresses with matching
' salutations, and further identifiers.
#Region "Structures"
Public Structure stcSelectedClients
    Public Refno As Long
    Public ClientID As String
    Public ClientName As String
    Public Email1 As String
    Public Email2 As String
    Public Email3 As String
    Public Salutation1 As String
    Public Salutation2 As String
    Public Salutation3 As String
    Public Type As String
    Public RepID As String
    Public OSUsername As String
End Structure
#End Region
