' XML-serializable address, name and person types for a company filing schema, several of which
' override Equals to compare a downloaded address with an application address object from
' ClientManager_BLL and record each mismatch as a DownloadDifference. The container types
' PSCServiceAddressType and PSCResidentialAddressType walk their Items, hand each address item to
' AddressBaseType.Equals, copy that item's DownloadDifferences into their own list, and then may
' discard them all when a same-as flag agrees on both sides. Equals picks its branch from the
' argument's ToString text rather than its type, so the ToString overrides act as type tags.
' DownloadDifferences is only meaningful after Equals has run, because Equals fills it.
Namespace CHFilerClasses

    ''' <summary>
    ''' Company address with extra care-of and PO box fields, whose Equals compares against two
    ''' kinds of address and appends to the shared difference list. Its ToString text is
    ''' "AddressBase", not the "AddressBaseType" text that PSCServiceAddressType.Equals tests for,
    ''' so that container does not treat an instance of this class as an address item.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class CompanyAddressType
        Inherits AddressBaseType

        Private careofNameField As String
        Private poBoxField As String

        ''' <summary>
        ''' The base constructor has already created a list, so this replaces it with another empty
        ''' one before any Equals call adds to it.
        ''' </summary>
        Public Sub New()
            m_lstDownloadDifferences = New List(Of ClientManager_BLL.DownloadDifference)
        End Sub

        Public Property CareofName() As String
            Get
                Return Me.careofNameField
            End Get
            Set(ByVal value As String)
                Me.careofNameField = value
            End Set
        End Property

        Public Property PoBox() As String
            Get
                Return Me.poBoxField
            End Get
            Set(ByVal value As String)
                Me.poBoxField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True when the two addresses match as normalized lines, which is the opposite
        ''' sense of the base class's private line check. The difference list is not cleared here,
        ''' so repeated calls keep adding entries. A null obj raises NullReferenceException at the
        ''' first ToString call, and text other than the two tags leaves the result at its default
        ''' of False.
        ''' </summary>
        Public Overloads Overrides Function Equals(obj As Object) As Boolean
            Dim bolRetVal As Boolean

            If obj.ToString() = "CompanyAddress" Then
                Dim oCHAddress As ClientManager_BLL.CompanyAddress
                oCHAddress = obj
                ' Nothing is turned into "" on this object and on the argument, changing both,
                ' because the line check calls Trim on every field and would throw on Nothing.
                Premise = IIf(Premise Is Nothing, "", Premise)
                Street = IIf(Street Is Nothing, "", Street)
                PostTown = IIf(PostTown Is Nothing, "", PostTown)
                County = IIf(County Is Nothing, "", County)
                Postcode = IIf(Postcode Is Nothing, "", Postcode)
                oCHAddress.Premise = IIf(oCHAddress.Premise Is Nothing, "", oCHAddress.Premise)
                oCHAddress.Street = IIf(oCHAddress.Street Is Nothing, "", oCHAddress.Street)
                oCHAddress.Town = IIf(oCHAddress.Town Is Nothing, "", oCHAddress.Town)
                oCHAddress.County = IIf(oCHAddress.County Is Nothing, "", oCHAddress.County)
                oCHAddress.Postcode = IIf(oCHAddress.Postcode Is Nothing, "", oCHAddress.Postcode)
                ' oAdd copies the argument's normalized values and is passed as the first address
                ' of any difference, while sAdd below carries this object's values as the second.
                Dim oAdd As New ClientManager_BLL.Address
                oAdd.Premise = oCHAddress.Premise
                oAdd.Street = oCHAddress.Street
                oAdd.Town = oCHAddress.Town
                oAdd.County = oCHAddress.County
                oAdd.Postcode = oCHAddress.Postcode
                ' A mismatch is recorded, not returned alone; the caller reads both the False
                ' result and the new list entry.
                bolRetVal = AddressAsLineCheckCompany(oCHAddress)
                If bolRetVal = False Then
                    ' A ServiceAddress with FormName "Officer" holds this object's side here,
                    ' whereas the UK branch below uses a plain Address.
                    Dim sAdd As New ClientManager_BLL.ServiceAddress
                    sAdd.FormName = "Officer"
                    sAdd.Premise = Me.Premise
                    sAdd.Street = Me.Street
                    sAdd.Town = Me.PostTown
                    sAdd.County = Me.County
                    sAdd.Postcode = Me.Postcode
                    ' Item holds either a country enum value or a foreign country string, per the
                    ' XML element attributes in the base class; its text is stored, and Nothing
                    ' becomes an empty string.
                    If Not Me.Item Is Nothing Then
                        sAdd.Country = Me.Item.ToString
                    Else
                        sAdd.Country = String.Empty
                    End If
                    ' The field name passed is PersonFields.Residential_Address, the same as in
                    ' the UK branch below.
                    Me.m_lstDownloadDifferences.Add(New ClientManager_BLL.AddressDownloadDifference("Company", "Business Address", oAdd, sAdd, ClientManager_BLL.Utility.PersonFields.Residential_Address.ToString))
                End If
            End If
            ' Checked after the first branch rather than as an Else, but one text cannot equal
            ' both tags, so at most one branch runs for each call.
            If obj.ToString() = "UKAddressType" Then
                Dim oCHAddress As UKAddressType
                oCHAddress = obj

                Premise = IIf(Premise Is Nothing, "", Premise)
                Street = IIf(Street Is Nothing, "", Street)
                PostTown = IIf(PostTown Is Nothing, "", PostTown)
                County = IIf(County Is Nothing, "", County)
                Postcode = IIf(Postcode Is Nothing, "", Postcode)
                oCHAddress.Premise = IIf(oCHAddress.Premise Is Nothing, "", oCHAddress.Premise)
                oCHAddress.Street = IIf(oCHAddress.Street Is Nothing, "", oCHAddress.Street)
                oCHAddress.PostTown = IIf(oCHAddress.PostTown Is Nothing, "", oCHAddress.PostTown)
                oCHAddress.County = IIf(oCHAddress.County Is Nothing, "", oCHAddress.County)
                oCHAddress.Postcode = IIf(oCHAddress.Postcode Is Nothing, "", oCHAddress.Postcode)
                Dim oAdd As New ClientManager_BLL.Address
                oAdd.Premise = oCHAddress.Premise
                oAdd.Street = oCHAddress.Street
                oAdd.Town = oCHAddress.PostTown
                oAdd.County = oCHAddress.County
                oAdd.Postcode = oCHAddress.Postcode
                ' The UK line check removes every space, so postcodes "LS1 1AA" and "LS11AA" count
                ' as the same address here.
                bolRetVal = AddressAsLineCheckUK(oCHAddress)
                If bolRetVal = False Then
                    Dim sAdd As New ClientManager_BLL.Address
                    sAdd.Premise = Me.Premise
                    sAdd.Street = Me.Street
                    sAdd.Town = Me.PostTown
                    sAdd.County = Me.County
                    sAdd.Postcode = Me.Postcode
                    If Not Me.Item Is Nothing Then
                        sAdd.Country = Me.Item.ToString
                    Else
                        sAdd.Country = String.Empty
                    End If
                    Me.m_lstDownloadDifferences.Add(New ClientManager_BLL.AddressDownloadDifference("Company", "Business Address", oAdd, sAdd, ClientManager_BLL.Utility.PersonFields.Residential_Address.ToString))
                End If
            End If
            Return bolRetVal
        End Function

        ''' <summary>
        ''' Joins the five fields of each side, trimmed and lowercased, with no separator, and
        ''' returns True only when the two strings are equal. Because nothing separates the fields,
        ''' text that moves from one field into the next still matches: Premise "ab" with Street "c"
        ''' equals Premise "a" with Street "bc". Spaces inside fields are kept, unlike the UK check.
        ''' </summary>
        Private Function AddressAsLineCheckCompany(ByVal oAdd As ClientManager_BLL.CompanyAddress) As Boolean
            Dim bolRetVal As Boolean = False
            Dim AddAsLine_CH As String = String.Empty
            Dim AddAsLine_CRM As String = String.Empty
            Dim clCountry As New ClientManager_BLL.CountryLookups
            AddAsLine_CH = Me.Premise.Trim.ToLower + Me.Street.Trim.ToLower + Me.PostTown.Trim.ToLower + Me.County.Trim.ToLower + Me.Postcode.Trim.ToLower
            AddAsLine_CH = AddAsLine_CH.Trim
            ' This side appends the country code looked up from Item's text, while the argument
            ' appends its raw Country lowercased, so the lines match only when the argument
            ' already stores that code.
            If Not Me.Item Is Nothing Then
                AddAsLine_CH &= clCountry.bo_GetCountryCode(Me.Item.ToString).Trim.ToLower
            End If
            ' With a Nothing argument the other line stays "", so the result is True only if this
            ' side also joins to an empty string.
            If Not oAdd Is Nothing Then
                AddAsLine_CRM = oAdd.Premise.Trim.ToLower + oAdd.Street.Trim.ToLower + oAdd.Town.Trim.ToLower + oAdd.County.Trim.ToLower + oAdd.Postcode.Trim.ToLower
                AddAsLine_CRM = AddAsLine_CRM.Trim
            End If
            ' Both country parts depend on this object's Item, so when Item is Nothing any Country
            ' on the argument is ignored.
            If Not Me.Item Is Nothing Then
                If Not oAdd Is Nothing Then
                    AddAsLine_CRM &= oAdd.Country.ToLower.Trim
                End If
            End If
            If AddAsLine_CH.Trim = AddAsLine_CRM.Trim Then
                bolRetVal = True
            End If
            Return bolRetVal
        End Function

        ''' <summary>
        ''' Builds the same five-field lines with every space removed and no country part, and
        ''' returns True when they are equal. For example, "1 Main St" with "YO1 7HH" joins to
        ''' "1mainstyo17hh" on both sides even if one side spells the postcode "YO17HH". Fields that
        ''' are Nothing on either object would throw at Trim, which the calling branch prevents by
        ''' normalizing first.
        ''' </summary>
        Private Function AddressAsLineCheckUK(ByVal oAdd As UKAddressType) As Boolean
            Dim bolRetVal As Boolean = False
            Dim AddAsLine_CH As String = String.Empty
            Dim AddAsLine_CRM As String = String.Empty

            Dim clCountry As New ClientManager_BLL.CountryLookups
            AddAsLine_CH = Me.Premise.Trim.ToLower + Me.Street.Trim.ToLower + Me.PostTown.Trim.ToLower + Me.County.Trim.ToLower + Me.Postcode.Trim.ToLower
            AddAsLine_CH = AddAsLine_CH.Replace(" ", "").Trim
            If Not oAdd Is Nothing Then
                AddAsLine_CRM = oAdd.Premise.Trim.ToLower + oAdd.Street.Trim.ToLower + oAdd.PostTown.Trim.ToLower + oAdd.County.Trim.ToLower + oAdd.Postcode.Trim.ToLower
                AddAsLine_CRM = AddAsLine_CRM.Replace(" ", "").Trim
            End If

            If AddAsLine_CH.Trim = AddAsLine_CRM.Trim Then
                bolRetVal = True
            End If
            Return bolRetVal
        End Function

        ''' <summary>
        ''' A fixed tag used for text-based dispatch, not a printable address.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String
            Return "AddressBase"
        End Function
    End Class

    ''' <summary>
    ''' Base address carried in the XML, also used directly as the address item of both PSC
    ''' containers. XmlInclude lets the serializer read and write the two derived types where this
    ''' type is declared. Equals compares this object with an application address and keeps the
    ''' mismatches in DownloadDifferences.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlIncludeAttribute(GetType(ShareholderAddressType)), _
    System.Xml.Serialization.XmlIncludeAttribute(GetType(CompanyAddressType)), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class AddressBaseType

        ''' <summary>
        ''' The string fields start as "" so the Trim calls in the line checks work on a new object;
        ''' a setter or the serializer can still store Nothing.
        ''' </summary>
        Private premiseField As String = ""

        Private streetField As String = ""

        ''' <summary>
        ''' Thoroughfare is serialized but takes no part in any comparison below.
        ''' </summary>
        Private thoroughfareField As String = ""

        Private postTownField As String = ""

        Private countyField As String = ""

        ''' <summary>
        ''' Holds either an AddressBaseTypeCountry value or a String, chosen by the XML element name
        ''' on Item.
        ''' </summary>
        Private itemField As Object

        Private postcodeField As String = ""
        ''' <summary>
        ''' Protected so CompanyAddressType.Equals can add to the same list that DownloadDifferences
        ''' exposes.
        ''' </summary>
        Protected m_lstDownloadDifferences As List(Of ClientManager_BLL.DownloadDifference)

        Public Property Premise() As String
            Get
                Return Me.premiseField
            End Get
            Set(ByVal value As String)
                Me.premiseField = value
            End Set
        End Property
        Public Property Street() As String
            Get
                Return Me.streetField
            End Get
            Set(ByVal value As String)
                Me.streetField = value
            End Set
        End Property
        Public Property Thoroughfare() As String
            Get
                Return Me.thoroughfareField
            End Get
            Set(ByVal value As String)
                Me.thoroughfareField = value
            End Set
        End Property
        Public Property PostTown() As String
            Get
                Return Me.postTownField
            End Get
            Set(ByVal value As String)
                Me.postTownField = value
            End Set
        End Property
        Public Property County() As String
            Get
                Return Me.countyField
            End Get
            Set(ByVal value As String)
                Me.countyField = value
            End Set
        End Property
        ''' <summary>
        ''' The serializer writes "Country" or "OtherForeignCountry" depending on the runtime type
        ''' of the value, and sets the matching type when reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Country", GetType(AddressBaseTypeCountry)), _
        System.Xml.Serialization.XmlElementAttribute("OtherForeignCountry", GetType(String))> _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object)
                Me.itemField = value
            End Set
        End Property
        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(ByVal value As String)
                Me.postcodeField = value
            End Set
        End Property

        Public Sub New()
            m_lstDownloadDifferences = New List(Of ClientManager_BLL.DownloadDifference)
        End Sub

        ''' <summary>
        ''' Kept out of the XML; it holds the result of the latest Equals call and nothing before
        ''' that.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ReadOnly Property DownloadDifferences() As List(Of ClientManager_BLL.DownloadDifference)
            Get
                Return Me.m_lstDownloadDifferences
            End Get
        End Property

        ''' <summary>
        ''' Returns True when no difference was recorded. The argument's text picks the labels, the
        ''' field name and the kind of object built for this side; unknown text records nothing and
        ''' so returns True, while a Nothing argument returns False. The argument itself is used as
        ''' the first address of the difference, so it must be a ClientManager_BLL.Address or the
        ''' assignment fails with an invalid cast.
        ''' </summary>
        Public Overloads Overrides Function Equals(obj As Object) As Boolean

            Dim bolRetVal As Boolean
            Dim oAddress_CH As ClientManager_BLL.Address
            Dim oAddress_CRM As ClientManager_BLL.Address
            Dim strCompaniesHouseAddress As String = String.Empty
            Dim strCompanySecretaryAddress As String = String.Empty
            Dim strFieldAsString As String = String.Empty
            Dim bolAddressTypeValid As Boolean = True
            Dim bolAddressLineCheck As Boolean
            'clear the list of download differences
            Me.m_lstDownloadDifferences.Clear()
            ' Both the case labels and the final count test sit inside this block, so a Nothing
            ' argument skips them and the result stays False.
            If Not obj Is Nothing Then
                Select Case obj.ToString()
                    ' Each case sets the two labels and the field-name text for the difference
                    ' record, and creates an empty object of the right kind to hold this side's
                    ' values.
                    Case "ServiceAddressOfficer"
                        strCompaniesHouseAddress = "Service Address Officer"
                        strCompanySecretaryAddress = "Officer"
                        strFieldAsString = ClientManager_BLL.Utility.OfficerFields.ServiceAddress.ToString
                        oAddress_CH = obj
                        oAddress_CRM = New ClientManager_BLL.ServiceAddress
                        DirectCast(oAddress_CRM, ClientManager_BLL.ServiceAddress).FormName = "Officer"
                    Case "ServiceAddressPSC"
                        strCompaniesHouseAddress = "Service Address PSC"
                        strCompanySecretaryAddress = "PSC"
                        strFieldAsString = ClientManager_BLL.Utility.PSCFields.Service_Address.ToString
                        oAddress_CH = obj
                        oAddress_CRM = New ClientManager_BLL.ServiceAddress
                        ' Both service cases set FormName to "Officer", including the PSC case.
                        DirectCast(oAddress_CRM, ClientManager_BLL.ServiceAddress).FormName = "Officer"
                    Case "ResidentialAddress"
                        strCompaniesHouseAddress = "Residential Address"
                        strCompanySecretaryAddress = "Person"
                        strFieldAsString = ClientManager_BLL.Utility.PersonFields.Residential_Address.ToString
                        oAddress_CH = obj
                        oAddress_CRM = New ClientManager_BLL.ResidentialAddress
                    Case Else
                        bolAddressTypeValid = False
                End Select

                If bolAddressTypeValid = True Then
                    ' AddressAsLineCheck returns True when the lines differ, so True here means a
                    ' difference must be recorded.
                    bolAddressLineCheck = AddressAsLineCheck(oAddress_CH)
                    If bolAddressLineCheck = True Then
                        ' This object's values are copied into the new object only when a
                        ' difference exists, because it is used only for the difference record.
                        oAddress_CRM.Premise = Me.Premise
                        oAddress_CRM.Street = Me.Street
                        oAddress_CRM.Town = Me.PostTown
                        oAddress_CRM.County = Me.County
                        oAddress_CRM.Postcode = Me.Postcode
                        If Not Me.Item Is Nothing Then
                            oAddress_CRM.Country = Me.Item.ToString
                        Else
                            oAddress_CRM.Country = String.Empty
                        End If
                        ' Argument order: the label for the application side, the label for this
                        ' side, the argument's address, this side's address, then the field name.
                        Dim oAddressDifference As New ClientManager_BLL.AddressDownloadDifference(strCompanySecretaryAddress, strCompaniesHouseAddress, oAddress_CH, oAddress_CRM, strFieldAsString)
                        Me.m_lstDownloadDifferences.Add(oAddressDifference)
                    End If
                End If

                ' After the Clear at the top, an empty list here means this call found no
                ' difference.
                If Me.m_lstDownloadDifferences.Count = 0 Then
                    bolRetVal = True
                Else
                    bolRetVal = False
                End If
            End If

            Return bolRetVal
        End Function

        ''' <summary>
        ''' Compares field by field with exact text, so case and spacing matter, and returns True if
        ''' any field differs. When Item is set, the country code looked up from it must equal
        ''' oAdd.Country; when Item is Nothing, an oAdd.Country of "" or "UNDEF" counts as no
        ''' country. A Nothing oAdd raises NullReferenceException at the first field.
        ''' </summary>
        Private Function AddressLineCheck(ByVal oAdd As ClientManager_BLL.Address) As Boolean
            Dim bolRetVal As Boolean
            If Me.Premise <> oAdd.Premise Then
                bolRetVal = True
            End If
            If Me.Street <> oAdd.Street Then
                bolRetVal = True
            End If
            If Me.PostTown <> oAdd.Town Then
                bolRetVal = True
            End If
            If Me.County <> oAdd.County Then
                bolRetVal = True
            End If
            If Me.Postcode <> oAdd.Postcode Then
                bolRetVal = True
            End If
            Dim clCountry As New ClientManager_BLL.CountryLookups
            If Not Me.Item Is Nothing Then
                If clCountry.bo_GetCountryCode(Me.Item.ToString) <> oAdd.Country Then
                    bolRetVal = True
                End If
            Else
                If oAdd.Country <> "" And oAdd.Country <> "UNDEF" Then
                    bolRetVal = True
                End If
            End If
            Return bolRetVal
        End Function

        ''' <summary>
        ''' Same joined-line test as in CompanyAddressType, but returns True when the lines differ.
        ''' For example, Town "York" against "YORK" matches after lowercasing, while postcode "YO1
        ''' 7HH" against "YO17HH" differs because spaces inside fields are kept. As there, country
        ''' parts are added only when this object's Item is set, and the argument's Country is
        ''' compared as raw text against the looked-up code.
        ''' </summary>
        Private Function AddressAsLineCheck(ByVal oAdd As ClientManager_BLL.Address) As Boolean
            Dim bolRetVal As Boolean = False
            Dim AddAsLine_CH As String = String.Empty
            Dim AddAsLine_CRM As String = String.Empty
            Dim clCountry As New ClientManager_BLL.CountryLookups
            AddAsLine_CH = Me.Premise.Trim.ToLower + Me.Street.Trim.ToLower + Me.PostTown.Trim.ToLower + Me.County.Trim.ToLower + Me.Postcode.Trim.ToLower
            If Not Me.Item Is Nothing Then
                AddAsLine_CH &= clCountry.bo_GetCountryCode(Me.Item.ToString).Trim.ToLower
            End If
            ' With a Nothing oAdd the other line stays "", so the result is True unless every
            ' field of this object is blank and Item is Nothing.
            If Not oAdd Is Nothing Then
                AddAsLine_CRM = oAdd.Premise.Trim.ToLower + oAdd.Street.Trim.ToLower + oAdd.Town.Trim.ToLower + oAdd.County.Trim.ToLower + oAdd.Postcode.Trim.ToLower
            End If
            If Not Me.Item Is Nothing Then
                If Not oAdd Is Nothing Then
                    AddAsLine_CRM &= oAdd.Country.Trim.ToLower
                End If
            End If
            If AddAsLine_CH.Trim <> AddAsLine_CRM.Trim Then
                bolRetVal = True
            End If
            Return bolRetVal
        End Function

        ''' <summary>
        ''' PSCServiceAddressType.Equals relies on this exact text to recognize its address items.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String
            Return "AddressBaseType"
        End Function
    End Class

    ''' <summary>
    ''' Adds no members; it exists so the serializer can write a distinct XML type that keeps the
    ''' base comparison logic.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class ShareholderAddressType
        Inherits AddressBaseType

    End Class

    ''' <summary>
    ''' Forename and surname pair; XmlInclude lets the serializer handle
    ''' CorporateOfficerAppointmentType wherever NameType is declared.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlIncludeAttribute(GetType(CorporateOfficerAppointmentType)), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class NameType

        Private forenameField As String

        Private surnameField As String

        Public Property Forename() As String
            Get
                Return Me.forenameField
            End Get
            Set(ByVal value As String)
                Me.forenameField = value
            End Set
        End Property

        Public Property Surname() As String
            Get
                Return Me.surnameField
            End Get
            Set(ByVal value As String)
                Me.surnameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Director person record extended with a residential address element.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class DirectorAppointmentTypePerson
        Inherits DirectorPersonType

        Private residentialAddressField As DirectorAppointmentTypePersonResidentialAddress

        Public Property ResidentialAddress() As DirectorAppointmentTypePersonResidentialAddress
            Get
                Return Me.residentialAddressField
            End Get
            Set(ByVal value As DirectorAppointmentTypePersonResidentialAddress)
                Me.residentialAddressField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds no members to DirectorPersonType; it only gives the serializer a separate anonymous XML
    ''' type.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class DirectorAppointmentTypePersondl
        Inherits DirectorPersonType

    End Class

    ''' <summary>
    ''' Adds no members to ResidentialAddressType; it only gives the serializer a separate anonymous
    ''' XML type.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class DirectorAppointmentTypePersonResidentialAddress
        Inherits ResidentialAddressType

    End Class

    ''' <summary>
    ''' Residential address held as a choice list with no comparison logic; the serializer names
    ''' each entry "Address", "SameAsServiceAddress" or "SecureAddressInd" depending on its runtime
    ''' type.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class ResidentialAddressType

        Private itemField As Object()

        <System.Xml.Serialization.XmlElementAttribute("Address", GetType(AddressBaseType)), _
        System.Xml.Serialization.XmlElementAttribute("SameAsServiceAddress", GetType(ResidentialAddressTypeSameAsServiceAddress)), _
        System.Xml.Serialization.XmlElementAttribute("SecureAddressInd")> _
        Public Property Items() As Object()
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object())
                Me.itemField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Residential address choice list for a PSC with Equals logic that gathers differences from
    ''' every entry in Items.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class PSCResidentialAddressType

        Private itemsField() As Object

        ''' <summary>
        ''' Filled only by Equals; exposed through DownloadDifferences.
        ''' </summary>
        Private m_lstDifferences As List(Of ClientManager_BLL.DownloadDifference)

        <System.Xml.Serialization.XmlElementAttribute("Address", GetType(AddressBaseType)), _
        System.Xml.Serialization.XmlElementAttribute("SameAsServiceAddress", GetType(PSCResidentialAddressTypeSameAsServiceAddress)), _
        System.Xml.Serialization.XmlElementAttribute("SecureAddressInd")> _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As Object())
                Me.itemsField = value
            End Set
        End Property

        Public Sub New()
            m_lstDifferences = New List(Of ClientManager_BLL.DownloadDifference)
        End Sub

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ReadOnly Property DownloadDifferences() As List(Of ClientManager_BLL.DownloadDifference)
            Get
                Return Me.m_lstDifferences
            End Get
        End Property

        ''' <summary>
        ''' Compares only when the argument's text is "ResidentialAddress"; otherwise it returns
        ''' False and leaves the list as it was. A Nothing argument or a Nothing Items array raises
        ''' NullReferenceException.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            Dim bolIsSame As Boolean

            'flag indicating whether the client residential address is the same as the service address
            Dim bolSameAsServiceAddress As Boolean = False

            If obj.ToString = "ResidentialAddress" Then

                Me.m_lstDifferences.Clear()

                Dim ServiceAddress As ClientManager_BLL.ResidentialAddress
                ServiceAddress = obj

                ' Each entry is dispatched on its runtime type name, not its ToString text, so an
                ' instance of a class derived from AddressBaseType falls to Case Else.
                For Each Item In Me.Items

                    'the type of the item
                    Dim strItemType As String = Item.GetType.Name

                    Select Case strItemType
                        Case "AddressBaseType"

                            Dim oAdd As AddressBaseType = Item

                            ' The same argument goes to AddressBaseType.Equals, whose
                            ' "ResidentialAddress" case then runs; that call clears and refills
                            ' the item's own list, which is copied here right away.
                            If Not oAdd.Equals(ServiceAddress) Then
                                Me.m_lstDifferences.AddRange(oAdd.DownloadDifferences)
                            End If
                        Case "PSCResidentialAddressTypeSameAsServiceAddress"
                            ' "true" is matched case-insensitively but "false" only exactly. When
                            ' both sides say "true", the loop stops and the flag is set.
                            If Item.ToString.ToLower = "true" And ServiceAddress.SameAsServiceAddress = True Then
                                bolSameAsServiceAddress = True
                                Exit For
                            ElseIf Item.ToString = "false" And ServiceAddress.SameAsServiceAddress = False Then
                                bolSameAsServiceAddress = False
                            Else
                                ' Any combination other than the two agreeing cases is recorded,
                                ' for example item text "FALSE" with the argument's flag False,
                                ' because "false" is matched exactly.
                                Me.m_lstDifferences.Add(New ClientManager_BLL.DownloadDifference("ResidentialAddressSameAsServiceAddresss", ClientManager_BLL.Utility.PSCFields.Same_As_ServiceAddress, ServiceAddress.SameAsServiceAddress.ToString, Item.ToString))
                            End If

                        ' Every other entry is read as the secure address indicator: exactly "Y"
                        ' means secure and any other text means not secure. For example, item "N"
                        ' while the argument's SecureAddressIndicator is True records a
                        ' difference.
                        Case Else

                            If Item.ToString = "Y" Then
                                If Not ServiceAddress.SecureAddressIndicator Then
                                    Me.m_lstDifferences.Add(New ClientManager_BLL.DownloadDifference("SecureAddressIndicator", ServiceAddress.SecureAddressIndicator.ToString, Item.ToString))
                                End If
                            Else
                                If ServiceAddress.SecureAddressIndicator Then
                                    Me.m_lstDifferences.Add(New ClientManager_BLL.DownloadDifference("SecureAddressIndicator", ServiceAddress.SecureAddressIndicator.ToString, Item.ToString))
                                End If
                            End If
                    End Select
                Next

                ' Agreement that SameAsServiceAddress is true discards every difference, including
                ' those from address items checked earlier, and reports the address as the same.
                If bolSameAsServiceAddress = False Then
                    If Me.m_lstDifferences.Count = 0 Then
                        bolIsSame = True
                    Else
                        bolIsSame = False
                    End If
                Else
                    Me.m_lstDifferences.Clear()
                    bolIsSame = True
                End If

            End If

            ' Stays False when the argument's text did not match.
            Return bolIsSame

        End Function

        ''' <summary>
        ''' A fixed tag used for text-based dispatch.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "PSCResidentialAddressType"
        End Function

    End Class

    ''' <summary>
    ''' Director fields on top of PersonBaseType; the service address is a nested choice type.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class DirectorPersonType
        Inherits PersonBaseType

        Private serviceAddressField As ServiceAddressType

        Private dOBField As Date

        Private nationalityField As String

        Private occupationField As String

        Private countryOfResidenceField As String

        Private previousNamesField() As PreviousNameType

        Public Property ServiceAddress() As ServiceAddressType
            Get
                Return Me.serviceAddressField
            End Get
            Set(ByVal value As ServiceAddressType)
                Me.serviceAddressField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an XML date, so any time part of the value is not serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property DOB() As Date
            Get
                Return Me.dOBField
            End Get
            Set(ByVal value As Date)
                Me.dOBField = value
            End Set
        End Property

        Public Property Nationality() As String
            Get
                Return Me.nationalityField
            End Get
            Set(ByVal value As String)
                Me.nationalityField = value
            End Set
        End Property

        Public Property Occupation() As String
            Get
                Return Me.occupationField
            End Get
            Set(ByVal value As String)
                Me.occupationField = value
            End Set
        End Property

        Public Property CountryOfResidence() As String
            Get
                Return Me.countryOfResidenceField
            End Get
            Set(ByVal value As String)
                Me.countryOfResidenceField = value
            End Set
        End Property

        ''' <summary>
        ''' Each entry is written as its own repeated "PreviousNames" element with no wrapper
        ''' element around the array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PreviousNames")> _
        Public Property PreviousNames() As PreviousNameType()
            Get
                Return Me.previousNamesField
            End Get
            Set(ByVal value As PreviousNameType())
                Me.previousNamesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Director variant whose residential address field is Protected, so derived classes can set it
    ''' directly.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class DirectorPersonTypeDL
        Inherits DirectorPersonType

        Protected residentialAddressField As ResidentialAddressType

        Public Property ResidentialAddress() As ResidentialAddressType
            Get
                Return Me.residentialAddressField
            End Get
            Set(ByVal value As ResidentialAddressType)
                Me.residentialAddressField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Officer service address holding either a CompanyAddressType or a same-as-registered-office
    ''' marker in Item; it has no comparison logic of its own.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class ServiceAddressType

        Private itemField As Object

        <System.Xml.Serialization.XmlElementAttribute("Address", GetType(CompanyAddressType)), _
        System.Xml.Serialization.XmlElementAttribute("SameAsRegisteredOffice", GetType(ServiceAddressTypeSameAsRegisteredOffice))> _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object)
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' A fixed tag; it is the same text as the first case label in AddressBaseType.Equals.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String
            Return "ServiceAddressOfficer"
        End Function

    End Class

    ''' <summary>
    ''' PSC service address choice list whose Equals walks Items and collects differences the same
    ''' way the residential container does, but with a registered-office flag.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class PSCServiceAddressType

        ''' <summary>
        ''' Filled only by Equals and exposed through DownloadDifferences.
        ''' </summary>
        Private m_lstDownloadDifferences As List(Of ClientManager_BLL.DownloadDifference)

        Private itemField() As Object

        <System.Xml.Serialization.XmlElementAttribute("Address", GetType(AddressBaseType)), _
        System.Xml.Serialization.XmlElementAttribute("SameAsRegisteredOffice", GetType(PSCServiceAddressTypeSameAsRegisteredOffice))> _
        Public Property Items() As Object()
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object())
                Me.itemField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ReadOnly Property DownloadDifferences() As List(Of ClientManager_BLL.DownloadDifference)
            Get
                Return m_lstDownloadDifferences
            End Get
        End Property


        Public Sub New()
            m_lstDownloadDifferences = New List(Of ClientManager_BLL.DownloadDifference)
        End Sub

        ''' <summary>
        ''' This text is one of the two values Equals accepts from its argument, and also a case
        ''' label in AddressBaseType.Equals.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String
            Return "ServiceAddressPSC"
        End Function

        ''' <summary>
        ''' Accepts obj text "ServiceAddress" or "ServiceAddressPSC", otherwise it returns False.
        ''' The list is cleared first, so it holds only this comparison's result.
        ''' </summary>
        Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean

            Dim bolIsSame As Boolean

            'flag indicating whether the service address is the same as the registered office
            Dim bolSameAsRegisteredOffice As Boolean = False

            ' A Nothing argument raises NullReferenceException here; other text skips the
            ' comparison and returns False with the list unchanged.
            If obj.ToString = "ServiceAddress" OrElse obj.ToString = "ServiceAddressPSC" Then

                Me.m_lstDownloadDifferences.Clear()

                Dim ServiceAddress As ClientManager_BLL.ServiceAddress
                ServiceAddress = obj

                ' A Nothing Items array raises NullReferenceException.
                For Each objItem In Me.Items
                    ' Entries are told apart by ToString text, unlike the residential container,
                    ' which uses the runtime type name.
                    Dim strItemType As String = objItem.ToString

                    If strItemType = "AddressBaseType" Then
                        Dim oAdd As AddressBaseType = objItem
                        ' AddressBaseType.Equals picks its case from the same argument's text:
                        ' "ServiceAddressPSC" runs the PSC service comparison, while
                        ' "ServiceAddress" matches none of its cases and returns True with no
                        ' differences.
                        If Not oAdd.Equals(ServiceAddress) Then
                            Me.m_lstDownloadDifferences.AddRange(oAdd.DownloadDifferences)
                        End If
                    Else
                        ' The marker's text must be exactly "true" or "false", and the loop does
                        ' not stop on a match, so later entries are still checked. For example,
                        ' text "true" while the argument's SameAsRegisteredOffice is False records
                        ' a difference.
                        If strItemType.ToString = "true" And ServiceAddress.SameAsRegisteredOffice = True Then
                            bolSameAsRegisteredOffice = True
                        ElseIf strItemType.ToString = "false" And ServiceAddress.SameAsRegisteredOffice = False Then
                            bolSameAsRegisteredOffice = False
                        Else
                            Me.m_lstDownloadDifferences.Add(New ClientManager_BLL.DownloadDifference("AddressSameAsRegisteredOffice", ClientManager_BLL.Utility.PSCFields.Same_As_Registered_Office_Address, ServiceAddress.SameAsRegisteredOffice.ToString, strItemType.ToString))
                        End If
                    End If
                Next

                ' Agreement that SameAsRegisteredOffice is true clears all recorded differences and
                ' reports the address as the same.
                If bolSameAsRegisteredOffice = False Then
                    If Me.m_lstDownloadDifferences.Count = 0 Then
                        bolIsSame = True
                    Else
                        bolIsSame = False
                    End If
                Else
                    Me.m_lstDownloadDifferences.Clear()
                    bolIsSame = True
                End If
            End If
            ' False when the argument's text was not one of the two accepted values.
            Return bolIsSame
        End Function

    End Class 'PSCServiceAddressType

End Namespace
