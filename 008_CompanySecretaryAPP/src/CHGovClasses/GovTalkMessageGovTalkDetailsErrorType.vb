Namespace CHGovClasses
    ''' <summary>
    ''' The Type of an error the gateway returns; Helpers maps each member to the program's own error type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Enum GovTalkMessageGovTalkDetailsErrorType
        fatal

        recoverable

        business

        warning
    End Enum
End Namespace
