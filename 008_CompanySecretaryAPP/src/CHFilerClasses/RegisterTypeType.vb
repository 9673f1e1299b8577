Namespace CHFilerClasses
    ''' <summary>
    ''' The register the program elects to hold on the public record (EH04/EW04) is the PSC register.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum RegisterTypeType
        PSC
    End Enum
End Namespace
