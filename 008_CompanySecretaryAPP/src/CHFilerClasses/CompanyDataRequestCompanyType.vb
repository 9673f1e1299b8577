Namespace CHFilerClasses
    ''' <summary>
    ''' Same prefixes as the form header; EW (the first member) is sent when the number has none.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum CompanyDataRequestCompanyType
        EW

        SC

        NI

        R

        OC

        SO

        NC
    End Enum
End Namespace
