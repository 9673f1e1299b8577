Namespace CHFormClasses
    ''' <summary>
    ''' Company number prefixes, set from the prefix of the company number; EW is the default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk/Header")> _
    Public Enum FormSubmissionFormHeaderCompanyType
        EW

        SC

        NI

        R

        OC

        SO

        NC
    End Enum
End Namespace
