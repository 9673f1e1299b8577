Namespace CHFormClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk/Header")> _
    Public Enum FormSubmissionDocumentContentType
        ''' <summary>
        ''' The program attaches the PDF forms it produces.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("application/pdf")> _
        applicationpdf
    End Enum
End Namespace
