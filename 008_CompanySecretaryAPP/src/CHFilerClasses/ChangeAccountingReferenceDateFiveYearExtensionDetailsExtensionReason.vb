Namespace CHFilerClasses
    ''' <summary>
    ''' Parsed from the reason frm_ACRefDateChangeOptions stores; STATE also carries an authorisation code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason
        ADMIN

        EEAPAR

        STATE
    End Enum
End Namespace
