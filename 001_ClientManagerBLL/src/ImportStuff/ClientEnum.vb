Namespace ImportStuff
    ''' <summary>
    ''' The column layout of a client import: each member is the position of one client field, the
    ''' number a mapping file gives against a heading of the import file (see clsImporter.SetMapArray
    ''' and MapValue). Positions 0-14 are the client and its main address, 15-23 the correspondence
    ''' address, 24-32 the third party address, 33-56 the references, dates and personal details.
    ''' </summary>
    Public Enum ClientEnum
        CustCode = 0
        Name = 1
        AddressLine1 = 2
        AddressLine2 = 3
        City = 4
        Region = 5
        Postcode = 6
        AddressEmail = 7
        AddressTel = 8
        AddressFax = 9
        AddressMobile = 10
        AddressContact = 11
        AddressCountry = 12
        CAC = 13
        Nationality = 14
        CorrespondenceAddressLine1 = 15
        CorrespondenceAddressLine2 = 16
        CorrespondenceCity = 17
        CorrespondenceRegion = 18
        CorrespondencePostcode = 19
        CorrespondenceCountry = 20
        CorrespondenceEmail = 21
        CorrespondenceTelephone = 22
        CorrespondenceFax = 23
        _3rdPartyLine1 = 24
        _3rdPartyLine2 = 25
        _3rdPartyCity = 26
        _3rdPartyRegion = 27
        _3rdPartyPostcode = 28
        _3rdPartyCountry = 29
        _3rdPartyEmail = 30
        _3rdPartyTelephone = 31
        _3rdPartyFax = 32
        AccountsOfficeReference = 33
        AssignedTo = 34
        TaxDistrict = 35
        Utr = 36
        ' The broad kind of client: person, business, charity, company, trust ...
        __ClientType = 37
        RegisteredNo = 38
        IncorporationDate = 39
        SoleTraderName = 40
        _PayeDistrict = 41
        PayeReference = 42
        VatNo = 43
        YearEndDate = 44
        Salutation = 45
        ' The exact entity within the kind: ltd co., llp, limited by shares, charity trust ...
        OrganisationType = 46
        Nino = 47
        DOB = 48
        Forename = 49
        Surname = 50
        Title = 51
        Gender = 52
        ' Charity registration number.
        NhsReference = 53
        Web = 54
        StartedTradingDate = 55
        CessationDate = 56
    End Enum
End Namespace
