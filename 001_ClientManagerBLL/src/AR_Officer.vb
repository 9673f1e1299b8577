''' <summary>
''' Holds one officer record as plain read/write properties: reference and registration numbers,
''' personal and corporate names, an officer address, a separate residential address, corporate
''' registration details, former names, match-related fields, and appointment and resignation dates.
''' No setter validates or transforms its value, so each field returns exactly what the last caller
''' assigned. Two methods add behaviour: HasOfficerResigned tests the resignation date against the
''' default for the Date type, and Clone overwrites every field of this instance from another
''' instance. Fields start as empty strings, zero, the Date default or False, except
''' ResidentialCountry, which starts as "UNDEF".
''' </summary>
Public Class AR_Officer
    ''' <summary>
    ''' No initializer, so this starts as False, which is also the fallback Clone passes for it.
    ''' </summary>
    Private m_IsAPSC As Boolean
    Private _OfficerSource As String = ""
    Private _OfficerRefNo As Integer = 0
    Private _OfficerRegNo As String = ""
    Private _Officer_CVOfficerID As Integer = 0
    Private _OfficerName As String = ""
    Private _OfficerCorporateName As String = ""
    Private _OfficerForename As String = ""
    Private _OfficerOtherForename As String = ""
    Private _OfficerTitle As String = ""
    Private _OfficerNationality As String = ""
    Private _OfficerOccupation As String = ""
    Private _OfficerPremise As String = ""
    Private _OfficerStreet As String = ""
    Private _OfficerThoroughfare As String = ""
    Private _OfficerPostTown As String = ""
    Private _OfficerCounty As String = ""
    Private _OfficerCountry As String = ""
    Private _OfficerPostcode As String = ""
    Private _OfficerCareOfName As String = ""
    Private _OfficerPoBox As String = ""
    Private _ResidentialPremise As String = ""
    Private _ResidentialStreet As String = ""
    Private _ResidentialThoroughfare As String = ""
    Private _ResidentialPostTown As String = ""
    Private _ResidentialCounty As String = ""
    Private _ResidentialPostcode As String = ""
    ''' <summary>
    ''' Starts as "UNDEF" rather than an empty string, so a fresh instance reports "UNDEF" here
    ''' until a caller assigns a value; Clone does not keep this initial value, since it copies
    ''' whatever the source holds.
    ''' </summary>
    Private _ResidentialCountry As String = "UNDEF"
    Private _OfficerType As String = ""
    ''' <summary>
    ''' The date of birth is kept as free text, not as a Date, so this class does no parsing or
    ''' format check; the string is returned and cloned unchanged.
    ''' </summary>
    Private _OfficerDOB As String = ""
    ''' <summary>
    ''' _OfficerIsEEA, _OfficerIsCorporate and _OfficerDesignatedInd are strings rather than
    ''' Booleans, and nothing in this class interprets their contents.
    ''' </summary>
    Private _OfficerIsEEA As String = ""
    Private _OfficerPlaceOfReg As String = ""
    Private _OfficerLegalForm As String = ""
    Private _OfficerGovLaw As String = ""
    Private _OfficerSuggest As String = ""
    Private _OfficerIsCorporate As String = ""
    ''' <summary>
    ''' A plain Integer count; nothing in this class increments it or checks its range.
    ''' </summary>
    Private _OfficerMatchErrors As Integer = 0
    Private _OfficerAddressType As String = ""
    Private _OfficerFormerNames_Title As String = ""
    Private _OfficerFormerNames_Forename As String = ""
    Private _OfficerFormerNames_Surname As String = ""
    Private _OfficerDesignatedInd As String = ""
    ''' <summary>
    ''' Assigning Nothing to a Date gives DateTime.MinValue, not a null, so both dates start at that
    ''' value; HasOfficerResigned reads that value as no resignation recorded, and Clone passes the
    ''' same MinValue as its fallback.
    ''' </summary>
    Private _OfficerResigned As Date = Nothing
    Private _OfficerAppointed As Date = Nothing

    ''' <summary>
    ''' Like every property in this class, the getter and setter use the backing field directly with
    ''' no checks, so assigning Nothing to a string property stores a null in place of the
    ''' empty-string initial value.
    ''' </summary>
    Public Property OfficerSource() As String
        Get
            Return _OfficerSource
        End Get
        Set(value As String)
            _OfficerSource = value
        End Set
    End Property
    Public Property OfficerRefNo() As Integer
        Get
            Return _OfficerRefNo
        End Get
        Set(value As Integer)
            _OfficerRefNo = value
        End Set
    End Property
    Public Property OfficerRegNo() As String
        Get
            Return _OfficerRegNo
        End Get
        Set(value As String)
            _OfficerRegNo = value
        End Set
    End Property
    Public Property Officer_CVOfficerID() As Integer
        Get
            Return _Officer_CVOfficerID
        End Get
        Set(value As Integer)
            _Officer_CVOfficerID = value
        End Set
    End Property
    Public Property OfficerName() As String
        Get
            Return _OfficerName
        End Get
        Set(value As String)
            _OfficerName = value
        End Set
    End Property
    Public Property OfficerCorporateName() As String
        Get
            Return _OfficerCorporateName
        End Get
        Set(value As String)
            _OfficerCorporateName = value
        End Set
    End Property
    Public Property OfficerForename() As String
        Get
            Return _OfficerForename
        End Get
        Set(value As String)
            _OfficerForename = value
        End Set
    End Property
    Public Property OfficerOtherForename() As String
        Get
            Return _OfficerOtherForename
        End Get
        Set(value As String)
            _OfficerOtherForename = value
        End Set
    End Property
    Public Property OfficerTitle() As String
        Get
            Return _OfficerTitle
        End Get
        Set(value As String)
            _OfficerTitle = value
        End Set
    End Property
    Public Property OfficerNationality() As String
        Get
            Return _OfficerNationality
        End Get
        Set(value As String)
            _OfficerNationality = value
        End Set
    End Property
    Public Property OfficerOccupation() As String
        Get
            Return _OfficerOccupation
        End Get
        Set(value As String)
            _OfficerOccupation = value
        End Set
    End Property
    ''' <summary>
    ''' The officer address fields, from premise through PO box, and the Residential fields are
    ''' independent; setting one group never fills in the other.
    ''' </summary>
    Public Property OfficerPremise() As String
        Get
            Return _OfficerPremise
        End Get
        Set(value As String)
            _OfficerPremise = value
        End Set
    End Property
    Public Property OfficerStreet() As String
        Get
            Return _OfficerStreet
        End Get
        Set(value As String)
            _OfficerStreet = value
        End Set
    End Property
    Public Property OfficerThoroughfare() As String
        Get
            Return _OfficerThoroughfare
        End Get
        Set(value As String)
            _OfficerThoroughfare = value
        End Set
    End Property
    Public Property OfficerPostTown() As String
        Get
            Return _OfficerPostTown
        End Get
        Set(value As String)
            _OfficerPostTown = value
        End Set
    End Property
    Public Property OfficerCounty() As String
        Get
            Return _OfficerCounty
        End Get
        Set(value As String)
            _OfficerCounty = value
        End Set
    End Property
    Public Property OfficerCountry() As String
        Get
            Return _OfficerCountry
        End Get
        Set(value As String)
            _OfficerCountry = value
        End Set
    End Property
    Public Property OfficerPostcode() As String
        Get
            Return _OfficerPostcode
        End Get
        Set(value As String)
            _OfficerPostcode = value
        End Set
    End Property
    Public Property OfficerCareOfName() As String
        Get
            Return _OfficerCareOfName
        End Get
        Set(value As String)
            _OfficerCareOfName = value
        End Set
    End Property
    Public Property OfficerPoBox() As String
        Get
            Return _OfficerPoBox
        End Get
        Set(value As String)
            _OfficerPoBox = value
        End Set
    End Property
    Public Property ResidentialPremise() As String
        Get
            Return _ResidentialPremise
        End Get
        Set(value As String)
            _ResidentialPremise = value
        End Set
    End Property
    Public Property ResidentialStreet() As String
        Get
            Return _ResidentialStreet
        End Get
        Set(value As String)
            _ResidentialStreet = value
        End Set
    End Property
    Public Property ResidentialThoroughfare() As String
        Get
            Return _ResidentialThoroughfare
        End Get
        Set(value As String)
            _ResidentialThoroughfare = value
        End Set
    End Property
    Public Property ResidentialPostTown() As String
        Get
            Return _ResidentialPostTown
        End Get
        Set(value As String)
            _ResidentialPostTown = value
        End Set
    End Property
    Public Property ResidentialCounty() As String
        Get
            Return _ResidentialCounty
        End Get
        Set(value As String)
            _ResidentialCounty = value
        End Set
    End Property
    Public Property ResidentialPostcode() As String
        Get
            Return _ResidentialPostcode
        End Get
        Set(value As String)
            _ResidentialPostcode = value
        End Set
    End Property
    Public Property ResidentialCountry() As String
        Get
            Return _ResidentialCountry
        End Get
        Set(value As String)
            _ResidentialCountry = value
        End Set
    End Property
    Public Property OfficerType() As String
        Get
            Return _OfficerType
        End Get
        Set(value As String)
            _OfficerType = value
        End Set
    End Property
    Public Property OfficerDOB() As String
        Get
            Return _OfficerDOB
        End Get
        Set(value As String)
            _OfficerDOB = value
        End Set
    End Property
    Public Property OfficerIsEEA() As String
        Get
            Return _OfficerIsEEA
        End Get
        Set(value As String)
            _OfficerIsEEA = value
        End Set
    End Property
    Public Property OfficerPlaceOfReg() As String
        Get
            Return _OfficerPlaceOfReg
        End Get
        Set(value As String)
            _OfficerPlaceOfReg = value
        End Set
    End Property
    Public Property OfficerLegalForm() As String
        Get
            Return _OfficerLegalForm
        End Get
        Set(value As String)
            _OfficerLegalForm = value
        End Set
    End Property
    Public Property OfficerGovLaw() As String
        Get
            Return _OfficerGovLaw
        End Get
        Set(value As String)
            _OfficerGovLaw = value
        End Set
    End Property
    Public Property OfficerSuggest() As String
        Get
            Return _OfficerSuggest
        End Get
        Set(value As String)
            _OfficerSuggest = value
        End Set
    End Property
    Public Property OfficerIsCorporate() As String
        Get
            Return _OfficerIsCorporate
        End Get
        Set(value As String)
            _OfficerIsCorporate = value
        End Set
    End Property
    Public Property OfficerMatchErrors() As Integer
        Get
            Return _OfficerMatchErrors
        End Get
        Set(value As Integer)
            _OfficerMatchErrors = value
        End Set
    End Property
    Public Property OfficerAddressType() As String
        Get
            Return _OfficerAddressType
        End Get
        Set(value As String)
            _OfficerAddressType = value
        End Set
    End Property
    Public Property OfficerFormerNames_Title() As String
        Get
            Return _OfficerFormerNames_Title
        End Get
        Set(value As String)
            _OfficerFormerNames_Title = value
        End Set
    End Property
    Public Property OfficerFormerNames_Forename() As String
        Get
            Return _OfficerFormerNames_Forename
        End Get
        Set(value As String)
            _OfficerFormerNames_Forename = value
        End Set
    End Property
    Public Property OfficerFormerNames_Surname() As String
        Get
            Return _OfficerFormerNames_Surname
        End Get
        Set(value As String)
            _OfficerFormerNames_Surname = value
        End Set
    End Property
    Public Property OfficerDesignatedInd() As String
        Get
            Return _OfficerDesignatedInd
        End Get
        Set(value As String)
            _OfficerDesignatedInd = value
        End Set
    End Property
    ''' <summary>
    ''' Holds DateTime.MinValue until a real resignation date is assigned, and that value is what
    ''' HasOfficerResigned tests.
    ''' </summary>
    Public Property OfficerResigned() As Date
        Get
            Return _OfficerResigned
        End Get
        Set(value As Date)
            _OfficerResigned = value
        End Set
    End Property
    Public Property OfficerAppointed() As Date
        Get
            Return _OfficerAppointed
        End Get
        Set(value As Date)
            _OfficerAppointed = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when OfficerResigned holds something other than the Date default. For
    ''' example, a new instance still holds DateTime.MinValue and gives False; once any other date
    ''' is assigned, or copied in by Clone, it gives True.
    ''' </summary>
    Public Function HasOfficerResigned() As Boolean
        Dim Result As Boolean = False
        ' IsDate returns True for a value already typed as Date, so control always reaches the
        ' comparison below.
        If IsDate(OfficerResigned) Then
            ' Comparing a Date with Nothing compares it with DateTime.MinValue, so a date that was
            ' never set counts as not resigned.
            If OfficerResigned = Nothing Then
                Result = False
            Else
                Result = True
            End If
        End If
        Return Result
    End Function
    Public Property IsAPSC() As Boolean
        Get
            Return m_IsAPSC
        End Get
        Set(ByVal value As Boolean)
            m_IsAPSC = value
        End Set
    End Property
    ''' <summary>
    ''' Copies every field from OtherOfficer into this existing instance rather than returning a new
    ''' one; the source is only read. A Nothing argument returns at once and leaves this instance
    ''' unchanged. The fields are written directly instead of through the setters, which hold no
    ''' extra logic, so the outcome is the same.
    ''' </summary>
    Public Sub Clone(OtherOfficer As AR_Officer)
        If OtherOfficer Is Nothing Then
            Exit Sub
        End If
        ' Each value passes through a GlobalFunctions Nz helper with a fallback that matches its
        ' type: an empty string, 0, DateTime.MinValue or False. No line depends on another, so the
        ' order can change, but a field added to the class needs its own line here or it will keep
        ' its previous value after Clone.
        With OtherOfficer
            _OfficerRefNo = GlobalFunctions.NzLong(.OfficerRefNo, 0)
            _Officer_CVOfficerID = GlobalFunctions.NzLong(.Officer_CVOfficerID, 0)
            _OfficerAddressType = GlobalFunctions.NzString(.OfficerAddressType, "")
            _OfficerAppointed = GlobalFunctions.NzDate(.OfficerAppointed, DateTime.MinValue)
            _OfficerCareOfName = GlobalFunctions.NzString(.OfficerCareOfName, "")
            _OfficerCorporateName = GlobalFunctions.NzString(.OfficerCorporateName, "")
            _OfficerCountry = GlobalFunctions.NzString(.OfficerCountry, "")
            _OfficerCounty = GlobalFunctions.NzString(.OfficerCounty, "")
            _OfficerDesignatedInd = GlobalFunctions.NzString(.OfficerDesignatedInd, "")
            _OfficerDOB = GlobalFunctions.NzString(.OfficerDOB, "")
            _OfficerForename = GlobalFunctions.NzString(.OfficerForename, "")
            _OfficerFormerNames_Forename = GlobalFunctions.NzString(.OfficerFormerNames_Forename, "")
            _OfficerFormerNames_Surname = GlobalFunctions.NzString(.OfficerFormerNames_Surname, "")
            _OfficerFormerNames_Title = GlobalFunctions.NzString(.OfficerFormerNames_Title, "")
            _OfficerGovLaw = GlobalFunctions.NzString(.OfficerGovLaw, "")
            _OfficerIsCorporate = GlobalFunctions.NzString(.OfficerIsCorporate, "")
            _OfficerIsEEA = GlobalFunctions.NzString(.OfficerIsEEA, "")
            _OfficerLegalForm = GlobalFunctions.NzString(.OfficerLegalForm, "")
            _OfficerMatchErrors = GlobalFunctions.NzLong(.OfficerMatchErrors, 0)
            _OfficerName = GlobalFunctions.NzString(.OfficerName, "")
            _OfficerNationality = GlobalFunctions.NzString(.OfficerNationality, "")
            _OfficerOccupation = GlobalFunctions.NzString(.OfficerOccupation, "")
            _OfficerOtherForename = GlobalFunctions.NzString(.OfficerOtherForename, "")
            _OfficerPlaceOfReg = GlobalFunctions.NzString(.OfficerPlaceOfReg, "")
            _OfficerPoBox = GlobalFunctions.NzString(.OfficerPoBox, "")
            _OfficerPostcode = GlobalFunctions.NzString(.OfficerPostcode, "")
            _OfficerPostTown = GlobalFunctions.NzString(.OfficerPostTown, "")
            _OfficerPremise = GlobalFunctions.NzString(.OfficerPremise, "")
            _OfficerRegNo = GlobalFunctions.NzString(.OfficerRegNo, "")
            ' The fallback is the same value Nothing gives a Date field, so HasOfficerResigned
            ' still reads it as unset.
            _OfficerResigned = GlobalFunctions.NzDate(.OfficerResigned, DateTime.MinValue)
            _OfficerSource = GlobalFunctions.NzString(.OfficerSource, "")
            _OfficerStreet = GlobalFunctions.NzString(.OfficerStreet, "")
            _OfficerSuggest = GlobalFunctions.NzString(.OfficerSuggest, "")
            _OfficerThoroughfare = GlobalFunctions.NzString(.OfficerThoroughfare, "")
            _OfficerTitle = GlobalFunctions.NzString(.OfficerTitle, "")
            _OfficerType = GlobalFunctions.NzString(.OfficerType, "")
            _ResidentialPremise = GlobalFunctions.NzString(.ResidentialPremise, "")
            _ResidentialStreet = GlobalFunctions.NzString(.ResidentialStreet, "")
            _ResidentialThoroughfare = GlobalFunctions.NzString(.ResidentialThoroughfare, "")
            _ResidentialPostTown = GlobalFunctions.NzString(.ResidentialPostTown, "")
            _ResidentialCounty = GlobalFunctions.NzString(.ResidentialCounty, "")
            _ResidentialPostcode = GlobalFunctions.NzString(.ResidentialPostcode, "")
            ' The fallback here is an empty string, not the "UNDEF" this field starts with.
            _ResidentialCountry = GlobalFunctions.NzString(.ResidentialCountry, "")
            ' This is the only Boolean field, and it is copied through NzBoolean with False, the
            ' same value the field starts with.
            m_IsAPSC = GlobalFunctions.NzBoolean(.IsAPSC, False)
        End With
    End Sub
End Class
