' Lists the member-list modes for an annual return, serialized by member name in the attribute's
' XML namespace.
Namespace CHFilerClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum AnnualReturnTypeOfMembersList

        NONE

        FULL

        NOCHANGE
    End Enum

End Namespace
