Namespace CHFilerClasses
    ''' <summary>
    ''' An indicator element: its only value is true, so the default value is written as true.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum RecordChangeOfLocationMoveToSAILAddress
        [true]
    End Enum
End Namespace
