' Declares the numeric enumerations nested in the person maintenance form, for form modes, person
' kinds, save targets, officer roles, required fields and address checks.
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region " Interface Behaviour Code "
    ''' <summary>
    ''' Shared names carry different numbers than in SaveType, e.g. OFFICER is 0 here but 1 there,
    ''' so converting between them by number picks the wrong member.
    ''' </summary>
    Public Enum Modes
        OFFICER = 0
        SHAREHOLDER = 1
        PERSON = 2
        ALLROLES = 3
        PARTNERSHIPMEMBER = 4
        LLPMEMBER = 5
        TRUSTEE= 6
        CONTACT = 7
        CHARITYOFFICER = 8
        PSC = 9
    End Enum

    Public Enum PersonType
        HUMAN = 0
        CORPORATE = 1
        UNKNOWN = 2
    End Enum

    Public Enum SaveType

        PERSON = 0
        OFFICER = 1
        SHAREHOLDER = 2
        SHARE_CERTIFICATES = 3
        FILED_DATA = 4
        UNKNOWN = 5
        PARTNERSHIPMEMBER = 6
        LLPMEMBER = 7
        TRUSTEE = 8
        CONTACT = 9
        CHARITYOFFICER = 10
        PSC=11
    End Enum

    Public Enum OfficerType
        DONOTUSE = 0
        SECRETARY = 1
        DIRECTOR = 2
        CHAIRMAN = 3
        MEMBER = 4
        SHAREHOLDER = 5
        PARTNER = 6
        LLPMEMBER = 7
        TRUSTEE = 8
        PSC = 9


    End Enum

    ''' <summary>
    ''' Members number from 0 in order, e.g. RegistrationNo is 16 and ALL is 19, so inserting one
    ''' shifts every later value.
    ''' </summary>
    Private Enum Mandatory
        Title
        Gender
        Forename
        Surname

        Premise1
        Premise2
        Premise3
        Town1
        Town2
        Town3
        Country1
        Country2
        Country3

        DateOfBirth
        Nationality
        DefaultOccupation
        RegistrationNo

        OfficerAppointed
        PSCAppointed

        ALL

        ResidentialAddress
        RegisteredAddress
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so an unassigned AddressCheck variable holds 0, matching no member.
    ''' </summary>
    Public Enum AddressCheck
        HomeService = 1
        RegOfficeNonService = 2
    End Enum

#End Region

End Class
