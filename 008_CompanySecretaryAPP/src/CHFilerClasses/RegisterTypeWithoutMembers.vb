' A one-member enum whose only value, PSC, is also its default, so an unset field still writes
' PSC.
Namespace CHFilerClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum RegisterTypeWithoutMembers
        PSC
    End Enum
End Namespace
