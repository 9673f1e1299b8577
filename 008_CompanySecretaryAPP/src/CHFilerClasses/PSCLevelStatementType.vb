Namespace CHFilerClasses
    ''' <summary>
    ''' PLACEHOLDER (0) is the value of a statement not yet read; the others are the PSC-level statements
    ''' of PSC_QuantificationStatements (ConditionOrdinal 8).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum PSCLevelStatementType
        PLACEHOLDER

        PSC_EXISTS_BUT_NOT_IDENTIFIED

        PSC_DETAILS_NOT_CONFIRMED

        PSC_CONTACTED_BUT_NO_RESPONSE

        RESTRICTIONS_NOTICE_ISSUED_TO_PSC

        PSC_HAS_FAILED_TO_CONFIRM_CHANGED_DETAILS
    End Enum
End Namespace
