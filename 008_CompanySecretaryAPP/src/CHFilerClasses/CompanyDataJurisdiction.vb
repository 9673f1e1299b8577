' XmlSerializer reads and writes each member by its XmlEnum text where one is given, and otherwise
' by its name.
Namespace CHFilerClasses
    ''' <summary>
    ''' The jurisdictions Helpers.CompanyPrefixConverter names. The program reads no Jurisdiction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum CompanyDataJurisdiction
        ''' <summary>
        ''' The schema text has spaces, which a member name cannot have, so "England and Wales"
        ''' reads as EnglandAndWales.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("England and Wales")> _
        EnglandAndWales

        ''' <summary>
        ''' There is no XmlEnum here, so the text is Scotland as named.
        ''' </summary>
        Scotland

        <System.Xml.Serialization.XmlEnumAttribute("Northern Ireland")> _
        NorthernIreland
    End Enum
End Namespace
