' Holds fourteen independent yes/no flags, one per field named by the members, and Clone copies
' every one of them from another CHFlags onto the instance it is called on.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Common
Imports System.Data.SqlClient
Imports ClientManager_DAL
#Region "Companies House CHFlags Structure"
Public Structure CHFlags
    Public Name As Boolean
    Public ServiceAddress As Boolean
    Public CountryOfRes As Boolean
    Public PlaceOfReg As Boolean
    Public RegOffice As Boolean
    Public Nationality As Boolean
    Public RegNo As Boolean
    Public LegalForm As Boolean
    Public GovLaw As Boolean
    Public ResAddress As Boolean
    Public Appointed As Boolean
    Public Resigned As Boolean
    Public Nature As Boolean
    Public PSCEvent As Boolean

    ''' <summary>
    ''' OtherFlags arrives as a copy of the structure, and this Sub overwrites the fields of the
    ''' instance it is called on, so calling it on a temporary copy (such as a structure returned by
    ''' a property) changes only that copy. A field added to the structure must also be added here
    ''' or it will not be carried over.
    ''' </summary>
    Sub Clone(ByVal OtherFlags As CHFlags)
        Appointed = OtherFlags.Appointed
        CountryOfRes = OtherFlags.CountryOfRes
        GovLaw = OtherFlags.GovLaw
        LegalForm = OtherFlags.LegalForm
        Name = OtherFlags.Name
        Nationality = OtherFlags.Nationality
        Nature = OtherFlags.Nature
        PlaceOfReg = OtherFlags.PlaceOfReg
        RegNo = OtherFlags.RegNo
        RegOffice = OtherFlags.RegOffice
        ResAddress = OtherFlags.ResAddress
        Resigned = OtherFlags.Resigned
        ServiceAddress = OtherFlags.ServiceAddress
        PSCEvent = OtherFlags.PSCEvent
    End Sub
End Structure

#End Region
