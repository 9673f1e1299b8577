Namespace CHFormClasses
    ''' <summary>
    ''' No caller attaches documents yet; the one member is the form the program produces itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk/Header")> _
    Public Enum FormSubmissionDocumentCategory
        FORM
    End Enum
End Namespace
