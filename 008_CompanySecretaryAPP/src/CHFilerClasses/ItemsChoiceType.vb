Namespace CHFilerClasses
    ''' <summary>
    ''' Names the element each AnnualReturn.Items entry is written as.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IncludeInSchema:=False)> _
    Public Enum ItemsChoiceType
        DTR5Applies

        TradingOnMarket

        TradingOnRegulatedMarket
    End Enum
End Namespace
