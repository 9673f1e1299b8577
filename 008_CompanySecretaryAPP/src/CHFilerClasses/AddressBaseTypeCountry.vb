Namespace CHFilerClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum AddressBaseTypeCountry
        ''' <summary>
        ''' Other members serialize by their names, so renaming one changes the XML sent.
        ''' </summary>
        USA    'United States of America
        IRL    'Republic of Ireland
        DEU    'Germany
        FRA    'France
        ITA    'Italy
        ESP    'Spain
        PRT    'Portugal
        NLD    'Netherlands
        POL    'Poland
        BEL    'Belgium
        NOR    'Norway
        SWE    'Sweden
        DNK    'Denmark
        AUS    'Australia
        NZL    'New Zealand
        CAN    'Canada
        ZAF    'South Africa
        AUT    'Austria
        HRV    'Croatia
        CYP    'Cyprus
        CZE    'Czech Republic
        EST    'Estonia
        HUN    'Hungary
        GRC    'Greece
        LTU    'Lithuania
        GBR    'United Kingdom
        ''' <summary>
        ''' Hyphens cannot appear in identifiers, so XmlEnum maps these four members to hyphenated
        ''' XML values, e.g. GBENG to GB-ENG.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("GB-ENG")> _
        GBENG    'England
        <System.Xml.Serialization.XmlEnumAttribute("GB-WLS")> _
        GBWLS    'Wales
        <System.Xml.Serialization.XmlEnumAttribute("GB-SCT")> _
        GBSCT    'Scotland
        <System.Xml.Serialization.XmlEnumAttribute("GB-NIR")> _
        GBNIR    'Northern Ireland
    End Enum

End Namespace
