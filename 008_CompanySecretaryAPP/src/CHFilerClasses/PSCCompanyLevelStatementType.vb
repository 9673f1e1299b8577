Namespace CHFilerClasses
    ''' <summary>
    ''' PLACEHOLDER (0) stands for no company statement; the others are the company-level statements of
    ''' PSC_QuantificationStatements (ConditionOrdinal 6).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum PSCCompanyLevelStatementType
        PLACEHOLDER

        NO_INDIVIDUAL_OR_ENTITY_WITH_SIGNFICANT_CONTROL

        STEPS_TO_FIND_PSC_NOT_YET_COMPLETED
    End Enum
End Namespace
