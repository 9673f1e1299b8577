Namespace CHFilerClasses
    ''' <summary>
    ''' The records and registers kept at the SAIL address or moved to and from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum RecordType
        CHARGEEWNI

        CHARGESC

        DEB

        DIR

        DIRCONTRACT

        DIRINDEM

        INTEREST

        INVEST

        LLPMEMBERS

        MEMBER

        MEMBERHISTORICAL

        OWNSHRCAP

        OWNSHRPURCH

        PSC

        PSCHISTORICAL

        RESMEET

        SEC
    End Enum
End Namespace
