' Gives appointment-type codes for XML filing, written by member name; the root attribute lets one
' value serialize as a whole document, and DIR is the default zero.
Namespace CHFilerClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Enum AppointmentType
        DIR
        SEC
        NOMDIR
        NOMSEC
        DIRSEC
        DESMEM
        MEMBER
    End Enum
End Namespace
