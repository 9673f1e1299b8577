' Holds one postal address plus contact details as plain strings, and lets callers compare two
' addresses or test whether the address part is empty. Each constructor and field initialiser
' turns unset parts into empty strings rather than Nothing, so Equals and isBlank can call Trim
' and Length on them directly. Equals hands the work to Utility: it joins the five address lines,
' removes the spaces, and compares the result together with the two countries. isBlank looks at
' the same five lines and ignores country and contact details.
Imports ClientManager_DAL

Public Class Address

    ''' <summary>
    ''' Every field starts as an empty string, never Nothing, so Trim and Length calls later in the
    ''' class do not need their own null checks.
    ''' </summary>
    Private fPremise As String = String.Empty
    Private fStreet As String = String.Empty
    Private fTown As String = String.Empty
    Private fCounty As String = String.Empty
    Private fCountry As String = String.Empty
    Private fPostCode As String = String.Empty
    Private fTelephone As String = String.Empty
    Private fEmail As String = String.Empty
    Private fMobile As String = String.Empty
    Private fFax As String = String.Empty
    Private fContact As String = String.Empty
    Private fSalutation As String = String.Empty

    ''' <summary>
    ''' Setters store the value exactly as given, so assigning Nothing here bypasses the
    ''' Nothing-to-empty mapping the constructors do, and Equals or isBlank would then fail when
    ''' they call Trim or Length on that field.
    ''' </summary>
    Public Property Premise() As String
        Get
            Return Me.fPremise
        End Get
        Set(ByVal value As String)
            Me.fPremise = value
        End Set
    End Property
    Public Property Street() As String
        Get
            Return Me.fStreet
        End Get
        Set(ByVal value As String)
            Me.fStreet = value
        End Set
    End Property
    Public Property Town() As String
        Get
            Return Me.fTown
        End Get
        Set(ByVal value As String)
            Me.fTown = value
        End Set
    End Property
    Public Property County() As String
        Get
            Return Me.fCounty
        End Get
        Set(ByVal value As String)
            Me.fCounty = value
        End Set
    End Property
    Public Property Country() As String
        Get
            Return Me.fCountry
        End Get
        Set(ByVal value As String)
            Me.fCountry = value
        End Set
    End Property
    Public Property Postcode() As String
        Get
            Return Me.fPostCode
        End Get
        Set(ByVal value As String)
            Me.fPostCode = value
        End Set
    End Property
    Public Property Telephone() As String
        Get
            Return Me.fTelephone
        End Get
        Set(ByVal value As String)
            Me.fTelephone = value
        End Set
    End Property
    Public Property Email() As String
        Get
            Return Me.fEmail
        End Get
        Set(ByVal value As String)
            Me.fEmail = value
        End Set
    End Property
    Public Property Mobile() As String
        Get
            Return Me.fMobile
        End Get
        Set(ByVal value As String)
            Me.fMobile = value
        End Set
    End Property
    Public Property Fax() As String
        Get
            Return Me.fFax
        End Get
        Set(ByVal value As String)
            Me.fFax = value
        End Set
    End Property
    Public Property Contact() As String
        Get
            Return Me.fContact
        End Get
        Set(ByVal value As String)
            Me.fContact = value
        End Set
    End Property
    Public Property Salutation() As String
        Get
            Return Me.fSalutation
        End Get
        Set(ByVal value As String)
            Me.fSalutation = value
        End Set
    End Property

    ''' <summary>
    ''' Repeats the field initialisers, leaving every part empty, so isBlank returns True for a new
    ''' instance.
    ''' </summary>
    Public Sub New()
        Me.fPremise = String.Empty
        Me.fStreet = String.Empty
        Me.fTown = String.Empty
        Me.fCountry = String.Empty
        Me.fCounty = String.Empty
        Me.fPostCode = String.Empty
        Me.fTelephone = String.Empty
        Me.fEmail = String.Empty
        Me.fSalutation = String.Empty
        Me.fContact = String.Empty
        Me.fFax = String.Empty
        Me.fMobile = String.Empty
    End Sub
    ''' <summary>
    ''' Any argument passed as Nothing becomes an empty string. Country and all contact fields stay
    ''' empty, so an address built here compares against others with an empty country.
    ''' </summary>
    Public Sub New(ByVal sPremise As String, ByVal sStreet As String, ByVal sTown As String, ByVal sCounty As String, ByVal sPostcode As String)
        Me.fPremise = CType((IIf(sPremise Is Nothing, "", sPremise)), String)
        Me.fStreet = CType((IIf(sStreet Is Nothing, "", sStreet)), String)
        Me.fTown = CType((IIf(sTown Is Nothing, "", sTown)), String)
        Me.fCounty = CType((IIf(sCounty Is Nothing, "", sCounty)), String)
        Me.fPostCode = CType((IIf(sPostcode Is Nothing, "", sPostcode)), String)
        Me.fCountry = String.Empty
        Me.fTelephone = String.Empty
        Me.fEmail = String.Empty
        Me.fSalutation = String.Empty
        Me.fContact = String.Empty
        Me.fFax = String.Empty
        Me.fMobile = String.Empty

    End Sub
    ''' <summary>
    ''' Same as the five-part constructor, but it also fills Country, again mapping Nothing to an
    ''' empty string.
    ''' </summary>
    Public Sub New(ByVal sPremise As String, ByVal sStreet As String, ByVal sTown As String, ByVal sCounty As String, ByVal sPostcode As String, ByVal sCountry As String)

        Me.fPremise = CType((IIf(sPremise Is Nothing, "", sPremise)), String)
        Me.fStreet = CType((IIf(sStreet Is Nothing, "", sStreet)), String)
        Me.fTown = CType((IIf(sTown Is Nothing, "", sTown)), String)
        Me.fCountry = CType((IIf(sCountry Is Nothing, "", sCountry)), String)
        Me.fCounty = CType((IIf(sCounty Is Nothing, "", sCounty)), String)
        Me.fPostCode = CType((IIf(sPostcode Is Nothing, "", sPostcode)), String)
        Me.fTelephone = String.Empty
        Me.fEmail = String.Empty
        Me.fSalutation = String.Empty
        Me.fContact = String.Empty
        Me.fFax = String.Empty
        Me.fMobile = String.Empty

    End Sub


    ''' <summary>
    ''' Overloads Equals for an Address argument and does not override Object.Equals, so only a call
    ''' with an Address-typed argument reaches this code. Each part is trimmed, joined with a single
    ''' space separator and a lowercase conversion flag, and then has every space removed. Spacing
    ''' differences therefore do not count, so "12 High St" and "12High St" produce the same string.
    ''' </summary>
    Public Function Equals(ByVal aAddress As Address) As Boolean

        Dim sSelf As String = String.Empty
        Dim sOther As String = String.Empty

        sSelf = Utility.CollapseAddressToLine(" ", VbStrConv.Lowercase, fPremise.Trim, fStreet.Trim, fTown.Trim, fCounty.Trim, fPostCode.Trim).Replace(" ", "").Trim
        With aAddress
            sOther = Utility.CollapseAddressToLine(" ", VbStrConv.Lowercase, .Premise.Trim, .Street.Trim, .Town.Trim, .County.Trim, .Postcode.Trim).Replace(" ", "").Trim
        End With

        ' The country is passed separately and untrimmed, so Utility.AddressesMatch decides how
        ' country fits in with the collapsed address lines.
        Return Utility.AddressesMatch(sSelf, fCountry, sOther, aAddress.Country)

    End Function
    ''' <summary>
    ''' Returns True only when all five address lines have length zero. Country, telephone, email,
    ''' contact and the other contact fields are ignored, so an address holding only a country still
    ''' counts as blank.
    ''' </summary>
    Public Function isBlank() As Boolean
        Dim bOK As Boolean = True
        If Me.fPremise.Length > 0 Then bOK = False
        If Me.fStreet.Length > 0 Then bOK = False
        If Me.fTown.Length > 0 Then bOK = False
        If Me.fCounty.Length > 0 Then bOK = False
        If Me.fPostCode.Length > 0 Then bOK = False

        Return bOK
    End Function

End Class
