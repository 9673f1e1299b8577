' Its single member is the default that an unset field holds, and XmlSerializer writes it as the
' text noStatement.
Namespace CHFilerClasses
    ''' <summary>
    ''' noStatement is 0, the value PSCCompanyLevelStatementType.PLACEHOLDER has.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum StatementLinkType
        noStatement
    End Enum
End Namespace
