' Lists appointment states CURRENT and RESIGNED for XML serialization by name; the root attribute
' lets a lone value form a whole document.
Namespace CHFilerClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Enum AppointmentStatus

        CURRENT
        RESIGNED

    End Enum

End Namespace
