' An indicator whose two members XmlSerializer writes as the text true or false.
Namespace CHFilerClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum OfficerChangeDetailsTypeMemberPersonChangeDesignatedInd
        ''' <summary>
        ''' As member 0, true is also the value of a field never assigned.
        ''' </summary>
        [true]

        [false]
    End Enum
End Namespace
