' Holds one row of a comparison between the values kept for a client and the values from a
' download: each DownloadDifference has a section, a display label, the current and downloaded
' values, a row position and Dirty/Selected flags. The enum constructors store the field's enum
' name and number, then call a Set…FieldName helper that picks the label by the enum's numeric
' value, so alias members that share a value get the same label. Rows built from free text keep an
' empty field name and FieldEnumID -1. Each class returns a fixed tag from ToString, and Equals
' checks that tag before it compares field names. CH_ShareCapitalDownload_Breakdown carries a
' share class and its capital as strings, together with any object the caller attaches.
Imports DAC_DAL
Imports ClientManager_DAL
Imports ClientManager_DAL.ClientManager_DALDataContext

Public Class CH_ShareCapitalDownload_Breakdown
    Inherits CHDownloadBreakdown
    'this class below used for return breakdown of share capital by class when its generated
    Private _AssociatedObject As Object
    Private _ShareClass As String
    Private _ShareCapital As String

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Typed Object and only stored and returned; nothing in this class reads it or checks its
    ''' type.
    ''' </summary>
    Public Property AssociatedObject() As Object
        Get
            Return _AssociatedObject
        End Get
        Set(ByVal value As Object)
            _AssociatedObject = value
        End Set
    End Property
    Public Property ShareClass() As String
        Get
            Return _ShareClass
        End Get
        Set(ByVal Value As String)
            _ShareClass = Value
        End Set
    End Property
    ''' <summary>
    ''' The capital is kept as a string, so formatting and any arithmetic are left to the caller.
    ''' </summary>
    Public Property ShareCapital() As String
        Get
            Return _ShareCapital
        End Get
        Set(ByVal Value As String)
            _ShareCapital = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns a fixed type tag instead of the values, so every breakdown prints the same text;
    ''' DownloadDifference.Equals identifies its own type by such a tag.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "CH_ShareCapitalDownload_Breakdown"
    End Function
End Class
Public Class DownloadDifference
    Inherits Object
    ''' <summary>
    ''' Holds the enum member name for enum-built rows and stays empty for description-built rows;
    ''' Friend, so other code in this assembly can read or set it directly and bypass the read-only
    ''' FieldName.
    ''' </summary>
    Friend m_Field As String = String.Empty
    ''' <summary>
    ''' -1 marks a row not built from a field enum; only the enum constructors and Clone change it.
    ''' </summary>
    Private m_FieldID As Integer = -1
    ''' <summary>
    ''' Position among repeated rows; it is 0 unless the officer or person constructor is given one
    ''' or RowIndex is set.
    ''' </summary>
    Private m_RowPos As Integer = 0
    Private _Section As String
    Public Property Section() As String
        Get
            Return _Section
        End Get
        Set(ByVal value As String)
            _Section = value
        End Set
    End Property
    Private _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    Private _CurrentValue As String
    Public Property CurrentValue() As String
        Get
            Return _CurrentValue
        End Get
        Set(ByVal value As String)
            _CurrentValue = value
        End Set
    End Property
    Private _DownloadValue As String
    Public Property DownloadValue() As String
        Get
            Return _DownloadValue
        End Get
        Set(ByVal value As String)
            _DownloadValue = value
        End Set
    End Property
    ''' <summary>
    ''' Every constructor sets this to False; only the property setter and Clone change it.
    ''' </summary>
    Private _Dirty As Boolean
    Public Property Dirty() As Boolean
        Get
            Return _Dirty
        End Get
        Set(ByVal value As Boolean)
            _Dirty = value
        End Set
    End Property
    ''' <summary>
    ''' Every value-carrying constructor sets this True, but the parameterless one leaves it False.
    ''' </summary>
    Private _Selected As Boolean
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            _Selected = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same storage the officer and person constructors fill from iRowPosition, so several
    ''' rows for one field can carry different positions.
    ''' </summary>
    Public Property RowIndex() As Integer
        Get
            Return m_RowPos
        End Get
        Set(ByVal value As Integer)
            m_RowPos = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the name stored at construction; for an alias this is the name Enum.ToString chose
    ''' for the shared value, which may differ from the alias the caller wrote.
    ''' </summary>
    Public ReadOnly Property FieldName() As String
        Get
            Return m_Field.ToString
        End Get
    End Property

    ''' <summary>
    ''' The number of the field in its enum (CompanyFields, OfficerFields, PersonFields, PSCFields,
    ''' ShareFields); -1 for rows built from a free text description.
    ''' </summary>
    Public ReadOnly Property FieldEnumID() As Integer
        Get
            Return m_FieldID
        End Get
    End Property

    ''' <summary>
    ''' Identifies the field: the same field always gives the same (interned) name instance, so
    ''' callers can compare it with Is.
    ''' </summary>
    Public ReadOnly Property PropertyInfo() As String
        Get
            Return String.Intern(m_Field)
        End Get
    End Property

    ''' <summary>
    ''' Keeps the value now on the form as the current value of this difference.
    ''' </summary>
    Public Sub SetCurrentValueToPersist(ByVal sValue As String)
        ' Unlike the officer constructor, it does no address-type conversion, so on a
        ' ServAddressType row sValue is stored exactly as passed.
        _CurrentValue = sValue
    End Sub

    ''' <summary>
    ''' Find predicate: the company's place of registration.
    ''' </summary>
    Public Shared Function IsPlaceOfRegistration(ByVal oDiff As DownloadDifference) As Boolean
        ' Matches whichever spelling built the row: Place_Of_Reg, PlaceOfReg and PREG share one
        ' value, so ToString gives the same name for all of them, and that is the name the
        ' CompanyFields constructor stored.
        Return oDiff.FieldName = Utility.CompanyFields.Place_Of_Reg.ToString
    End Function

    ''' <summary>
    ''' Find predicate: the company's type.
    ''' </summary>
    Public Shared Function IsCompanyType(ByVal oDiff As DownloadDifference) As Boolean
        ' Company_Type and EntityType are aliases of CompanyType, so a row built with any of the
        ' three matches.
        Return oDiff.FieldName = Utility.CompanyFields.Company_Type.ToString
    End Function

    ''' <summary>
    ''' Leaves m_FieldID at its initial -1 and Selected False; every string is set to empty, so no
    ''' property returns Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_Field = String.Empty
        m_RowPos = 0

        _Section = String.Empty
        _Description = String.Empty
        _CurrentValue = String.Empty
        _DownloadValue = String.Empty
        _Dirty = False
        _Selected = False
    End Sub
    ''' <summary>
    ''' Overwrites all nine fields of this instance, private ones included, with those of oDiff and
    ''' leaves oDiff unchanged; afterwards the two hold the same values and compare equal by
    ''' FieldName. oDiff must not be Nothing.
    ''' </summary>
    Public Overridable Sub Clone(ByRef oDiff As DownloadDifference)
        m_Field = oDiff.m_Field
        m_FieldID = oDiff.m_FieldID
        m_RowPos = oDiff.m_RowPos
        _Section = oDiff.Section
        _Description = oDiff.Description
        _CurrentValue = oDiff.CurrentValue
        _DownloadValue = oDiff.DownloadValue
        _Dirty = oDiff.Dirty
        _Selected = oDiff.Selected
    End Sub
    ''' <summary>
    ''' Free-text row: no section, an empty field name, FieldEnumID -1 and selected by default; the
    ''' values are stored exactly as given, Nothing included.
    ''' </summary>
    Public Sub New(ByVal sDesc As String, ByVal sCurrentValue As String, ByVal sDownloadVal As String)
        MyBase.New()
        m_Field = String.Empty
        m_RowPos = 0
        _Section = String.Empty
        _Description = sDesc
        _CurrentValue = sCurrentValue
        _DownloadValue = sDownloadVal
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' Same as the free-text constructor but with a section; sValue1 becomes the current value and
    ''' sValue2 the downloaded one.
    ''' </summary>
    Public Sub New(ByVal sSection As String, ByVal sDesc As String, ByVal sValue1 As String, ByVal sValue2 As String)
        MyBase.New()
        m_Field = String.Empty
        m_RowPos = 0
        _Section = sSection
        _Description = sDesc
        _CurrentValue = sValue1
        _DownloadValue = sValue2
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' Stores the member name and its number, e.g. CompanyFields.RegNo gives FieldEnumID 1, and
    ''' CoRegNum, REG_NO and RegisteredNo give the same number and label. A member with no case in
    ''' SetCompanyFieldName leaves Description as Nothing, because this constructor does not
    ''' initialise it first.
    ''' </summary>
    Public Sub New(ByVal sSection As String, ByVal sField As Utility.CompanyFields, ByVal sValue1 As String, ByVal sValue2 As String)
        m_Field = sField.ToString
        m_FieldID = sField
        m_RowPos = 0
        _Section = sSection
        SetCompanyFieldName(sField)
        _CurrentValue = sValue1
        _DownloadValue = sValue2
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' iRowPosition lets repeated officers of the same field be told apart.
    ''' </summary>
    Public Sub New(ByVal sSection As String, ByVal sField As Utility.OfficerFields, ByVal sCurrentValue As String, ByVal sDownloadValue As String, Optional ByVal iRowPosition As Integer = 0)
        m_Field = sField.ToString
        m_FieldID = sField
        m_RowPos = iRowPosition
        _Section = sSection
        SetOfficerFieldName(sField)
        ' Only ServAddressType is converted, e.g. 'res' and 'Residential Address' both become
        ' 'Residential'; OfficerAddressType and OfficerServiceAddressType share its label but have
        ' numbers of their own, so their values are stored raw. Both values must not be Nothing
        ' here, because ToUpper is called on them.
        If sField = Utility.OfficerFields.ServAddressType Then
            _CurrentValue = ReturnAddressTypeString(sCurrentValue)
            _DownloadValue = ReturnAddressTypeString(sDownloadValue)
        Else
            _CurrentValue = sCurrentValue
            _DownloadValue = sDownloadValue
        End If
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' Works like the officer constructor without any value conversion; PersonFields members from
    ''' Name onward have numbers of their own, so only those listed in SetPersonFieldName get a
    ''' label.
    ''' </summary>
    Public Sub New(ByVal sSection As String, ByVal sField As Utility.PersonFields, ByVal sCurrentValue As String, _
                    ByVal sDownloadValue As String, Optional ByVal iRowPosition As Integer = 0)
        m_Field = sField.ToString
        m_FieldID = sField
        m_RowPos = iRowPosition
        _Section = sSection
        SetPersonFieldName(sField)
        _CurrentValue = sCurrentValue
        _DownloadValue = sDownloadValue
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' Fields with no label, such as WithdrawReason or later members like NatureOfControl, leave
    ''' Description as Nothing.
    ''' </summary>
    Public Sub New(ByVal sSection As String, ByVal sField As Utility.PSCFields, ByVal sCurrentValue As String, _
                    ByVal sDownloadValue As String)
        m_Field = sField.ToString
        m_FieldID = sField
        m_RowPos = 0
        _Section = sSection
        SetPSCFieldName(sField)
        _CurrentValue = sCurrentValue
        _DownloadValue = sDownloadValue
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' The identity (FieldName, FieldEnumID) comes from sField1, while the label comes from
    ''' sField2's name alone, e.g. AddressFields.Postcode gives 'Postcode'; several rows can share
    ''' one PSC field and differ in Description.
    ''' </summary>
    Public Sub New(ByVal sSection As String, ByVal sField1 As Utility.PSCFields, ByVal sField2 As Utility.AddressFields, ByVal sValue1 As String, ByVal sValue2 As String)
        m_RowPos = 0

        m_Field = sField1.ToString
        m_FieldID = sField1
        _Section = sSection

        SetAddressFieldName(sField1.ToString, sField2)
        _CurrentValue = sValue1
        _DownloadValue = sValue2
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' Type, ShareClass, CHCurrency and PrescribedParticularsOfVotingRights have no label case and
    ''' keep Description as Nothing.
    ''' </summary>
    Public Sub New(ByVal sSection As String, ByVal sField As Utility.ShareFields, ByVal sValue1 As String, ByVal sValue2 As String)
        m_Field = sField.ToString
        m_FieldID = sField
        m_RowPos = 0
        _Section = sSection
        SetShareFieldName(sField)
        _CurrentValue = sValue1
        _DownloadValue = sValue2
        _Dirty = False
        _Selected = True
    End Sub

    ''' <summary>
    ''' Public, so a caller can relabel an existing row; it sets only Description and leaves
    ''' FieldName and FieldEnumID as they are. Cases match on numeric value, so every alias of a
    ''' listed member gets its label, e.g. LAST_AR_MADE_UP_TO equals LastARMadeUpTo (13) and reads
    ''' 'Last CS made up to'.
    ''' </summary>
    Public Sub SetCompanyFieldName(ByVal sFieldIn As Utility.CompanyFields)

        Select Case sFieldIn
            Case Utility.CompanyFields.CompanyName
                _Description = "Client Name"
            Case Utility.CompanyFields.CompanyType
                _Description = "Client Type"
            Case Utility.CompanyFields.Country
                _Description = "Country"
            Case Utility.CompanyFields.County
                _Description = "County"
            Case Utility.CompanyFields.DateOfDis
                _Description = "Date of Dissolution"
            Case Utility.CompanyFields.DateOfInc
                _Description = "Date of Incorporation"
            Case Utility.CompanyFields.LastAccMadeUpTo
                _Description = "Last A/Cs made up to"
            Case Utility.CompanyFields.LastARMadeUpTo
                _Description = "Last CS made up to"
            Case Utility.CompanyFields.LastMembersList
                _Description = "Last Members list"
            Case Utility.CompanyFields.NextAccDue
                _Description = "Next A/Cs due"
            Case Utility.CompanyFields.NextAccMadeUpTo
                _Description = "Next A/Cs made up to"
            Case Utility.CompanyFields.NextARDue
                _Description = "Next CS due"
            Case Utility.CompanyFields.NextARMadeUpTo
                _Description = "Next CS made up to"
            Case Utility.CompanyFields.PlaceOfReg
                _Description = "Place of Reg."
            Case Utility.CompanyFields.Postcode
                _Description = "Postcode"
            Case Utility.CompanyFields.RegNo
                _Description = "Registration No."
            Case Utility.CompanyFields.SIC1
                _Description = "SIC1 code"
            Case Utility.CompanyFields.SIC2
                _Description = "SIC2 code"
            Case Utility.CompanyFields.SIC3
                _Description = "SIC3 code"
            Case Utility.CompanyFields.SIC4
                _Description = "SIC4 code"
            Case Utility.CompanyFields.Street
                _Description = "Street"
            Case Utility.CompanyFields.Town
                _Description = "Town"
            Case Utility.CompanyFields.YearEnd
                _Description = "Year End"
            Case Utility.CompanyFields.CompanyStatement
                _Description = "No PSCs"
            Case Utility.CompanyFields.CompanyStatementAppliesFrom
                _Description = "No PSCs applies from"
            ' Premise and RegisteredOfficeAddress (and its aliases RO, AddressBlock and
            ' RegOfficeAddr) match here but set no label, so Description keeps what it held.
            ' PSCREGISTERSTATEMENT and PSCREGISTERLASTCHANGED have values of their own and no case
            ' at all.
            Case Utility.CompanyFields.Premise, Utility.CompanyFields.RegisteredOfficeAddress
        End Select
    End Sub
    ''' <summary>
    ''' OfficerFields members added after DesignatedInd are separate numbers, not aliases, so each
    ''' spelling must be listed beside its base member; a spelling left out keeps the previous
    ''' Description.
    ''' </summary>
    Public Sub SetOfficerFieldName(ByVal sFieldIn As Utility.OfficerFields)

        Select Case sFieldIn
            Case Utility.OfficerFields.Title
                _Description = "Title"
            Case Utility.OfficerFields.Forename, Utility.OfficerFields.OfficerForename, Utility.OfficerFields.Forenames
                _Description = "Forename"
            Case Utility.OfficerFields.BusinessName, Utility.OfficerFields.OfficerIsCorporate, Utility.OfficerFields.CorporateName, Utility.OfficerFields.Name
                _Description = "Business Name"
            Case Utility.OfficerFields.DOB, Utility.OfficerFields.OfficerDOB
                _Description = "DOB"
            Case Utility.OfficerFields.GovLaw, Utility.OfficerFields.OfficerGovLaw, Utility.OfficerFields.Goverining_Law, Utility.OfficerFields.GoverningLaw
                _Description = "Gov. Law"
            Case Utility.OfficerFields.LegalForm, Utility.OfficerFields.OfficerLegalForm, Utility.OfficerFields.Legal_Form
                _Description = "Legal Form"
            Case Utility.OfficerFields.Occupation, Utility.OfficerFields.OfficerOccupation
                _Description = "Occupation"
            Case Utility.OfficerFields.PlaceOfReg, Utility.OfficerFields.Place_of_Registration, Utility.OfficerFields.OfficerPlaceOfReg
                _Description = "Place of Reg."
            Case Utility.OfficerFields.ResCountry
                _Description = "Residence Country"
            Case Utility.OfficerFields.ResCounty
                _Description = "Residence County"
            Case Utility.OfficerFields.ResPostcode
                _Description = "Residence Postcode"
            Case Utility.OfficerFields.ResPremise
                _Description = "Residence Premise"
            Case Utility.OfficerFields.ResStreet
                _Description = "Residence Street"
            Case Utility.OfficerFields.ResTown
                _Description = "Residence Town"
            Case Utility.OfficerFields.Surname, Utility.OfficerFields.OfficerIsHuman
                _Description = "Surname"
            Case Utility.OfficerFields.Nationality, Utility.OfficerFields.OfficerNationality
                _Description = "Nationality"
            Case Utility.OfficerFields.ServCountry
                _Description = "Service Country"
            Case Utility.OfficerFields.ServCounty
                _Description = "Service County"
            Case Utility.OfficerFields.ServPostcode
                _Description = "Service Postcode"
            Case Utility.OfficerFields.ServPremise
                _Description = "Service Premise"
            Case Utility.OfficerFields.ServStreet
                _Description = "Service Street"
            Case Utility.OfficerFields.ServTown
                _Description = "Service Town"
            Case Utility.OfficerFields.DateResigned, Utility.OfficerFields.Date_Left, Utility.OfficerFields.OfficerResigned, Utility.OfficerFields.PSCTo, Utility.OfficerFields.Ceased
                _Description = "Resigned Date"
            Case Utility.OfficerFields.DateAppointed, Utility.OfficerFields.Appointed_Date, Utility.OfficerFields.OfficerAppointed, Utility.OfficerFields.PSCFrom, Utility.OfficerFields.Notified
                _Description = "Appointed Date"
            Case Utility.OfficerFields.RegNo, Utility.OfficerFields.OfficerRegNo, Utility.OfficerFields.CompanyRegNo
                _Description = "Registered Number"
            Case Utility.OfficerFields.BusCountry
                _Description = "Business Country"
            Case Utility.OfficerFields.BusCounty
                _Description = "Business County"
            Case Utility.OfficerFields.BusPostcode
                _Description = "Business Postcode"
            Case Utility.OfficerFields.BusPremise
                _Description = "Business Premise"
            Case Utility.OfficerFields.BusStreet
                _Description = "Business Street"
            Case Utility.OfficerFields.BusTown
                _Description = "Business Town"
            Case Utility.OfficerFields.RegCountry
                _Description = "Registered Country"
            Case Utility.OfficerFields.ServiceAddressOfficer
                _Description = "Service Address"
            Case Utility.OfficerFields.ResidentialAddressOfficer
                _Description = "Residential Address"
            Case Utility.OfficerFields.RegisteredAddressOfficer
                _Description = "Registered Address"
            Case Utility.OfficerFields.isEEA, Utility.OfficerFields.Within_EEA
                _Description = "EEA"
            Case Utility.OfficerFields.DesignatedInd, Utility.OfficerFields.Designated_Member, Utility.OfficerFields.OfficerDesignatedInd
                _Description = "Designated Indicator"
            Case Utility.OfficerFields.ServAddressType, Utility.OfficerFields.OfficerAddressType, Utility.OfficerFields.OfficerServiceAddressType
                _Description = "Service Address Type"
            ' Type matches but sets nothing, and members with no case, e.g. RegOffice or
            ' Appointment, behave the same way.
            Case Utility.OfficerFields.Type
        End Select
    End Sub

    ''' <summary>
    ''' Public like the company version; the Reg* address parts, Type and OccupationDefault hit
    ''' cases that set nothing, while Default_Occupation is labelled 'Occupation'.
    ''' </summary>
    Public Sub SetPersonFieldName(ByVal sFieldIn As Utility.PersonFields)

        Select Case sFieldIn
            Case Utility.PersonFields.Title, Utility.PersonFields.OfficerTitle
                _Description = "Title"
            Case Utility.PersonFields.Forename
                _Description = "Forename"
            Case Utility.PersonFields.BusinessName
                _Description = "Business Name"
            Case Utility.PersonFields.DOB
                _Description = "DOB"
            Case Utility.PersonFields.GovLaw
                _Description = "Gov. Law"
            Case Utility.PersonFields.LegalForm
                _Description = "Legal Form"
            Case Utility.PersonFields.Occupation, Utility.PersonFields.Default_Occupation
                _Description = "Occupation"
            Case Utility.PersonFields.ResCountry
                _Description = "Residence Country"
            Case Utility.PersonFields.ResCounty
                _Description = "Residence County"
            Case Utility.PersonFields.ResPostcode
                _Description = "Residence Postcode"
            Case Utility.PersonFields.ResPremise
                _Description = "Residence Premise"
            Case Utility.PersonFields.ResStreet
                _Description = "Residence Street"
            Case Utility.PersonFields.ResTown
                _Description = "Residence Town"
            Case Utility.PersonFields.Surname
                _Description = "Surname"
            Case Utility.PersonFields.Nationality
                _Description = "Nationality"
            Case Utility.PersonFields.RegNo
                _Description = "Registered Number"
            Case Utility.PersonFields.PlaceOfReg
                _Description = "Place of registration"
            Case Utility.PersonFields.RegPremise
            Case Utility.PersonFields.RegStreet
            Case Utility.PersonFields.RegTown
            Case Utility.PersonFields.RegCounty
            Case Utility.PersonFields.RegPostcode
            Case Utility.PersonFields.RegCountry
            Case Utility.PersonFields.Type
            Case Utility.PersonFields.OccupationDefault
        End Select
    End Sub

    ''' <summary>
    ''' Called only by the single-field PSC constructor, since the two-field one labels from
    ''' AddressFields. Each condition has several spellings mapped to one label, e.g. Condition2,
    ''' PSCCondition2 and ConditionO2 all read 'Voting'.
    ''' </summary>
    Private Sub SetPSCFieldName(ByVal sFieldIn As Utility.PSCFields)

        Select Case sFieldIn
            Case Utility.PSCFields.StartDate
                _Description = "PSC From"
            Case Utility.PSCFields.CeasedDate, Utility.PSCFields.PSC_DateCeased
                _Description = "PSC Ceased"
            Case Utility.PSCFields.ServPremise
                _Description = "Premise"
            Case Utility.PSCFields.ServStreet
                _Description = "Street"
            Case Utility.PSCFields.ServTown
                _Description = "Town"
            Case Utility.PSCFields.ServCounty
                _Description = "County"
            Case Utility.PSCFields.ServPostcode
                _Description = "Post code"
            Case Utility.PSCFields.ServCountry
                _Description = "Country"
            Case Utility.PSCFields.Status, Utility.PSCFields.FilingStatus
                _Description = "Status"
            Case Utility.PSCFields.Condition1, Utility.PSCFields.PSCCondition1, Utility.PSCFields.ConditionO1
                _Description = "Ownership/Rights"
            Case Utility.PSCFields.Condition1Firm, Utility.PSCFields.FirmCondition1
                _Description = "Ownership/Rights as firm"
            Case Utility.PSCFields.Condition1Trust, Utility.PSCFields.TrustCondition1, Utility.PSCFields.ConditionF1
                _Description = "Ownership/Rights as trust"
            Case Utility.PSCFields.Condition2, Utility.PSCFields.PSCCondition2, Utility.PSCFields.ConditionO2
                _Description = "Voting"
            Case Utility.PSCFields.Condition2Firm, Utility.PSCFields.FirmCondition2
                _Description = "Voting as firm"
            Case Utility.PSCFields.Condition2Trust, Utility.PSCFields.TrustCondition2, Utility.PSCFields.ConditionF2
                _Description = "Voting as trust"
            Case Utility.PSCFields.Condition3, Utility.PSCFields.PSCCondition3, Utility.PSCFields.ConditionO3
                _Description = "Appoint/Dismiss"
            Case Utility.PSCFields.Condition3Firm, Utility.PSCFields.FirmCondition3
                _Description = "Appoint/Dismiss as firm"
            Case Utility.PSCFields.Condition3Trust, Utility.PSCFields.TrustCondition3, Utility.PSCFields.ConditionF3
                _Description = "Appoint/Dismiss as trust"
            Case Utility.PSCFields.Condition4, Utility.PSCFields.PSCCondition4, Utility.PSCFields.ConditionO4
                _Description = "Significant influence"
            Case Utility.PSCFields.Condition4Firm, Utility.PSCFields.FirmCondition4
                _Description = "Significant influence as firm"
            Case Utility.PSCFields.Condition4Trust, Utility.PSCFields.TrustCondition4, Utility.PSCFields.ConditionF4
                _Description = "Significant influence as trust"
            Case Utility.PSCFields.Condition5, Utility.PSCFields.TrusteeOrFirm
                _Description = "Firm/trust"
            Case Utility.PSCFields.ServAddressType, Utility.PSCFields.ServiceAddressPSC
                _Description = "Service Address"
            Case Utility.PSCFields.ResiAddressType, Utility.PSCFields.ResidentialAddressPSC
                _Description = "Residential Address"
            Case Utility.PSCFields.WithdrawReason
        End Select
    End Sub

    ''' <summary>
    ''' The enum member named Description is labelled 'Share Class'; it is unrelated to the
    ''' _Description field that receives the label.
    ''' </summary>
    Private Sub SetShareFieldName(ByVal sFld As Utility.ShareFields)
        Select Case sFld
            Case Utility.ShareFields.AuthorisedShareCapital
                _Description = "Allotted Share Capital"
            Case Utility.ShareFields.Currency
                _Description = "Currency"
            Case Utility.ShareFields.NominalValue
                _Description = "Nominal Value"
            Case Utility.ShareFields.Description
                _Description = "Share Class"
            Case Utility.ShareFields.VotingRights
                _Description = "Voting Rights"
        End Select
    End Sub
    ''' <summary>
    ''' The label uses only the AddressFields name, so it reads the same whichever PSC field is
    ''' passed in sFieldIn1.
    ''' </summary>
    Private Sub SetAddressFieldName(ByVal sFieldIn1 As String, _
                ByVal sFieldIn2 As Utility.AddressFields)
        _Description = sFieldIn2.ToString

    End Sub
    ''' <summary>
    ''' Accepts either the three-letter code or the full phrase in any case, e.g. 'Reg' becomes
    ''' 'REG' and returns 'Registered Office'; anything else, including an empty string, gives
    ''' 'UNK'. With no As clause, the return type is Object.
    ''' </summary>
    Public Function ReturnAddressTypeString(ByVal sValIn As String)
        Dim sVal As String
        Select Case sValIn.ToUpper
            Case "OTH", "OTHER ADDRESS"
                sVal = "Other"
            Case "RES", "RESIDENTIAL ADDRESS"
                sVal = "Residential"
            Case "REG", "REGISTERED OFFICE"
                sVal = "Registered Office"
            Case Else
                sVal = "UNK"
        End Select
        Return sVal
    End Function

    ''' <summary>
    ''' Two rows are equal when the other object's ToString is 'DownloadDifference' and the field
    ''' names match, so any two description-built rows, which have empty names, compare equal. When
    ''' either test fails, control reaches the end and the function returns False, the Boolean
    ''' default.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj.ToString = "DownloadDifference" Then
            Dim oDiff As DownloadDifference = DirectCast(obj, DownloadDifference)
            If Me.FieldName = oDiff.FieldName Then Return True
        End If

    End Function
    ''' <summary>
    ''' This is the tag Equals checks; a subclass that overrides it would fail that check.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "DownloadDifference"
    End Function
End Class
