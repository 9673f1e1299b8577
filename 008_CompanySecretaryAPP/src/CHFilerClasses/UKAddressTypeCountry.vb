Namespace CHFilerClasses
    ''' <summary>
    ''' As in AddressBaseTypeCountry, XmlEnum maps the home nations to their hyphenated texts (GBENG to GB-ENG);
    ''' CountryToInt strips the hyphen to find the member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum UKAddressTypeCountry
        <System.Xml.Serialization.XmlEnumAttribute("GB-ENG")> _
        GBENG

        <System.Xml.Serialization.XmlEnumAttribute("GB-WLS")> _
        GBWLS

        <System.Xml.Serialization.XmlEnumAttribute("GB-SCT")> _
        GBSCT

        <System.Xml.Serialization.XmlEnumAttribute("GB-NIR")> _
        GBNIR

        GBR

        UNDEF
    End Enum
End Namespace
