Namespace CHFilerClasses
    ''' <summary>
    ''' NM01 changes the name by resolution, NM04 by means set out in the articles; LLP for a limited liability partnership.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum ChangeOfNameTypeMethodOfChange
        RESOLUTION

        ARTICLES

        LLP
    End Enum
End Namespace
