Namespace CHFilerClasses
    ''' <summary>
    ''' The personal authentication attributes, named as General_ChangesFactory translates them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum PersonalAttributeTypePersonalAttribute
        BIRTOWN

        TEL

        NATINS

        PASSNO

        MUM

        EYE

        DAD
    End Enum
End Namespace
