' Declares XML-serializable data classes for elements in the Companies House XML gateway
' namespace, which XmlSerializer reads and writes property by property. Repeating elements are
' held as String arrays, and optional value-type elements are paired with a hidden Specified flag.
' One class holds an Item object whose runtime type chooses which child element name is written.
' The classes hold no logic and share no state, so each can be filled and serialized on its own.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses

    ''' <summary>
    ''' Serialized as the RegAddress root element in the gateway namespace. IsNullable False means a
    ''' Nothing reference of this type is left out rather than written as an xsi:nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.Xml.Serialization.XmlRootAttribute("RegAddress", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class RegAddressType

        ''' <summary>
        ''' Each array entry becomes one AddressLine element, in array order. Nothing means no
        ''' AddressLine elements are written.
        ''' </summary>
        Private addressLineField() As String

        ''' <summary>
        ''' An XmlElement attribute on an array property flattens it with no wrapper element:
        ''' setting {"1 High St", "Town"} writes two AddressLine elements directly inside
        ''' RegAddress.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AddressLine")> _
        Public Property AddressLine() As String()
            Get
                Return Me.addressLineField
            End Get
            Set(ByVal value As String())
                Me.addressLineField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root element SICCodes, with the same flattened-array layout as RegAddressType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.Xml.Serialization.XmlRootAttribute("SICCodes", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class SICCodesType

        ''' <summary>
        ''' Each entry is written as its own SICCode element, and Nothing writes none.
        ''' </summary>
        Private sICCodeField() As String

        <System.Xml.Serialization.XmlElementAttribute("SICCode")> _
        Public Property SICCode() As String()
            Get
                Return Me.sICCodeField
            End Get
            Set(ByVal value As String())
                Me.sICCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps the PreviousNames element, holding a name together with a date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.Xml.Serialization.XmlRootAttribute("PreviousNames", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class CoPreviousNamesType

        ''' <summary>
        ''' Date is a value type and has no Specified companion, so CONDate is always written; if it
        ''' is never set, the serializer writes Date.MinValue as 0001-01-01.
        ''' </summary>
        Private cONDateField As Date

        Private companyNameField As String

        ''' <summary>
        ''' DataType "date" writes only the yyyy-MM-dd part, so any time of day is dropped on the
        ''' round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property CONDate() As Date
            Get
                Return Me.cONDateField
            End Get
            Set(ByVal value As Date)
                Me.cONDateField = value
            End Set
        End Property

        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set(ByVal value As String)
                Me.companyNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps CoSearchItem. Its three value-type optional elements each have a Specified flag that
    ''' decides whether the element appears.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.Xml.Serialization.XmlRootAttribute("CoSearchItem", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class CoSearchCPLXType

        Private companyNameField As String

        Private companyNumberField As String

        Private dataSetField As DataSet

        Private companyIndexStatusField As CompanyIndexStatus

        ''' <summary>
        ''' XmlSerializer writes CompanyIndexStatus only when this flag is True, and sets it True
        ''' when the element is read. Setting the status alone is therefore not enough to emit it.
        ''' </summary>
        Private companyIndexStatusFieldSpecified As Boolean

        Private companyDateField As Date

        Private companyDateFieldSpecified As Boolean

        Private searchMatchField As SearchMatch

        Private searchMatchFieldSpecified As Boolean

        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set(ByVal value As String)
                Me.companyNameField = value
            End Set
        End Property

        ''' <summary>
        ''' The xsd integer type is carried as a String here, so the serializer passes the digit
        ''' text through unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property CompanyNumber() As String
            Get
                Return Me.companyNumberField
            End Get
            Set(ByVal value As String)
                Me.companyNumberField = value
            End Set
        End Property

        Public Property DataSet() As DataSet
            Get
                Return Me.dataSetField
            End Get
            Set(ByVal value As DataSet)
                Me.dataSetField = value
            End Set
        End Property

        Public Property CompanyIndexStatus() As CompanyIndexStatus
            Get
                Return Me.companyIndexStatusField
            End Get
            Set(ByVal value As CompanyIndexStatus)
                Me.companyIndexStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; the serializer still uses it by its
        ''' {Name}Specified naming.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CompanyIndexStatusSpecified() As Boolean
            Get
                Return Me.companyIndexStatusFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.companyIndexStatusFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Written as date only, and only when CompanyDateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property CompanyDate() As Date
            Get
                Return Me.companyDateField
            End Get
            Set(ByVal value As Date)
                Me.companyDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CompanyDateSpecified() As Boolean
            Get
                Return Me.companyDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.companyDateFieldSpecified = value
            End Set
        End Property

        Public Property SearchMatch() As SearchMatch
            Get
                Return Me.searchMatchField
            End Get
            Set(ByVal value As SearchMatch)
                Me.searchMatchField = value
            End Set
        End Property

        ''' <summary>
        ''' Controls whether SearchMatch is emitted, under the same Specified rule as the other
        ''' flags.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SearchMatchSpecified() As Boolean
            Get
                Return Me.searchMatchFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.searchMatchFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AnonymousType with no element name given means the root element takes the class name,
    ''' OfficerSearchItem.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class OfficerSearchItem

        Private titleField As String

        Private surnameField As String

        ''' <summary>
        ''' Unlike the search item's date, DOB has no Specified flag, so it is always written, as
        ''' Date.MinValue if it is never set.
        ''' </summary>
        Private dOBField As Date

        Private postTownField As String

        Private postcodeField As String

        Private personIDField As String


        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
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

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property DOB() As Date
            Get
                Return Me.dOBField
            End Get
            Set(ByVal value As Date)
                Me.dOBField = value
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

        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(ByVal value As String)
                Me.postcodeField = value
            End Set
        End Property

        Public Property PersonID() As String
            Get
                Return Me.personIDField
            End Get
            Set(ByVal value As String)
                Me.personIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The class is serialized under the root name PersonalAuthentication, not under its own type
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.Xml.Serialization.XmlRootAttribute("PersonalAuthentication", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class PersonalAttributeType

        Private personalAttributeField As PersonalAttributeTypePersonalAttribute

        Private personalDataField As String

        Public Property PersonalAttribute() As PersonalAttributeTypePersonalAttribute
            Get
                Return Me.personalAttributeField
            End Get
            Set(ByVal value As PersonalAttributeTypePersonalAttribute)
                Me.personalAttributeField = value
            End Set
        End Property

        Public Property PersonalData() As String
            Get
                Return Me.personalDataField
            End Get
            Set(ByVal value As String)
                Me.personalDataField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps an xsd choice: exactly one of EEA or NonEEA is held in Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class CompanyIdentification

        Private itemField As Object


        ''' <summary>
        ''' The two attributes map the runtime type to the element name: a CompanyIdentificationEEA
        ''' instance is written as EEA and a CompanyIdentificationNonEEA as NonEEA. On reading, the
        ''' element name picks the class. Assigning any other type makes serialization throw
        ''' InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EEA", GetType(CompanyIdentificationEEA)), _
         System.Xml.Serialization.XmlElementAttribute("NonEEA", GetType(CompanyIdentificationNonEEA))> _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object)
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' No XmlRoot attribute is given, so this type appears only as the EEA child of
    ''' CompanyIdentification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class CompanyIdentificationEEA

        Private placeRegisteredField As String

        Private registrationNumberField As String

        Public Property PlaceRegistered() As String
            Get
                Return Me.placeRegisteredField
            End Get
            Set(ByVal value As String)
                Me.placeRegisteredField = value
            End Set
        End Property

        Public Property RegistrationNumber() As String
            Get
                Return Me.registrationNumberField
            End Get
            Set(ByVal value As String)
                Me.registrationNumberField = value
            End Set
        End Property
    End Class

End Namespace
