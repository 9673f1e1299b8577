' Currency codes bound by XmlSerializer, which reads and writes each one by its member name.
' Because it is a named schema type rather than an anonymous one, several elements can share this
' enum.
Namespace CHFilerClasses
    ''' <summary>
    ''' The currency codes of the CurrencyCodes table, in its order; GBP (0) is the default share currency.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Enum current_iso3currency
        ''' <summary>
        ''' Members carry no explicit values, so each number is its position: GBP 0, EUR 1, USD 2,
        ''' AED 3. Inserting a member renumbers every member after it, so any value kept as a number
        ''' would then name a different currency.
        ''' </summary>
        GBP

        EUR

        USD

        ''' <summary>
        ''' After the three leading codes, the list runs in alphabetical order from here to the end.
        ''' </summary>
        AED

        AFN

        ALL

        AMD

        ANG

        AOA

        ARS

        AUD

        AWG

        AZN

        BAM

        BBD

        BDT

        BGN

        BHD

        BIF

        BMD

        BND

        BOB

        BOV

        BRL

        BSD

        BTN

        BWP

        BYN

        BZD

        CAD

        CDF

        CHE

        CHF

        CHW

        CLF

        CLP

        CNY

        COP

        COU

        CRC

        CUC

        CUP

        CVE

        CZK

        DJF

        DKK

        DOP

        DZD

        EGP

        ERN

        ETB

        FJD

        FKP

        GEL

        GHS

        GIP

        GMD

        GNF

        GTQ

        GYD

        HKD

        HNL

        HRK

        HTG

        HUF

        IDR

        ILS

        INR

        IQD

        IRR

        ISK

        JMD

        JOD

        JPY

        KES

        KGS

        KHR

        KMF

        KPW

        KRW

        KWD

        KYD

        KZT

        LAK

        LBP

        LKR

        LRD

        LSL

        LYD

        MAD

        MDL

        MGA

        MKD

        MMK

        MNT

        MOP

        MRU

        MUR

        MVR

        MWK

        MXN

        MXV

        MYR

        MZN

        NAD

        NGN

        NIO

        NOK

        NPR

        NZD

        OMR

        PAB

        PEN

        PGK

        PHP

        PKR

        PLN

        PYG

        QAR

        RON

        RSD

        RUB

        RWF

        SAR

        SBD

        SCR

        SDG

        SEK

        SGD

        SHP

        SLE

        SLL

        SOS

        SRD

        SSP

        STN

        SVC

        SYP

        SZL

        THB

        TJS

        TMT

        TND

        TOP

        ''' <summary>
        ''' TRY is a Visual Basic keyword, so it is bracketed. The brackets are not part of the
        ''' name, which is serialised as TRY.
        ''' </summary>
        [TRY]

        TTD

        TWD

        TZS

        UAH

        UGX

        USN

        UYI

        UYU

        UYW

        UZS

        VED

        VES

        VND

        VUV

        WST

        XAF

        XAG

        XAU

        XBA

        XBB

        XBC

        XBD

        XCD

        XDR

        XOF

        XPD

        XPF

        XPT

        XSU

        XTS

        XUA

        XXX

        YER

        ZAR

        ZMW

        ''' <summary>
        ''' ZWL is the last member with the value 180, so a number above 180 names no member and
        ''' would not serialise as a code.
        ''' </summary>
        ZWL
    End Enum
End Namespace
