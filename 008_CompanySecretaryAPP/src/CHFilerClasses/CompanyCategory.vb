Namespace CHFilerClasses
    ''' <summary>
    ''' Helpers.CompanyCategoryConverter reads these names. PLC has the value 0, the category an annual return
    ''' gets for a type GetCoType has no case for; LLP has the value 7, which the PSC download takes as an LLP.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum CompanyCategory
        PLC

        BYSHR

        BYGUAR

        BYSHREXUNDSEC60

        BYGUAREXUNDSEC60

        UNLCWSHRCAP

        UNLCWOSHRCAP

        LLP
    End Enum
End Namespace
