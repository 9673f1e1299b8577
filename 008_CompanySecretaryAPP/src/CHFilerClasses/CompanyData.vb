Imports ClientManager_BLL
Namespace CHFilerClasses
''' <summary>
''' Root element CompanyData in the Companies House XML gateway namespace. XmlSerializer fills it
''' from the downloaded record, and the Get... methods map it onto ClientManager_BLL annual-return
''' objects.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
Public Class CompanyData

    Private companyNumberField As Object
    Private companyNameField As Object
    Private companyCategoryField As CompanyCategory
    Private tradingOnMarketField As Boolean
    Private DTR5AppliesField As Boolean
    Private PSCExemptAsTradingOnRegulatedMarketField As Boolean
    Private PSCExemptAsTradingOnUKRegulatedMarketField As Boolean
    Private PSCExemptAsSharesAdmittedOnMarketField As Boolean
    Private jurisdictionField As CompanyDataJurisdiction
    Private madeUpDateField As Date
    Private nextDueDateField As Date
    Private registeredOfficeAddressField As UKAddressType
    Private sailAddressField As UKAddressType
    Private sailRecordsField() As CompanyDataSailRecords
    Private sICCodesField() As String
    Private officersField() As Object
    Private statementOfCapitalField() As StatementOfCapitalTypeCapital
    Private shareholdingsField() As CompanyDataShareholdings
    Private _PSCs As PSCDetail
    Private _Registers As RegisterDetail

#Region "Property"
    ''' <summary>
    ''' Every officer and shareholder built here gets this text as its source.
    ''' </summary>
    Private FromCh As String = "No Cosec record!"
#End Region

    ''' <summary>
    ''' This is read once per instance. It decides REG for addresses whose country differs from the
    ''' registered office but where both countries are home nations.
    ''' </summary>
    Private m_lstHomeNations As List(Of String) = Utility.HomeNations

    ''' <summary>
    ''' Typed Object, so XmlSerializer can return element content as an XmlNode array rather than a
    ''' String. The company detail methods therefore read it through DisplayNode.
    ''' </summary>
    Public Property CompanyNumber() As Object
        Get
            Return Me.companyNumberField
        End Get
        Set(ByVal value As Object)
            Me.companyNumberField = value
        End Set
    End Property

    ''' <summary>
    ''' Typed Object for the same reason as CompanyNumber. Readers go through DisplayNode.
    ''' </summary>
    Public Property CompanyName() As Object
        Get
            Return Me.companyNameField
        End Get
        Set(ByVal value As Object)
            Me.companyNameField = value
        End Set
    End Property

    Public Property CompanyCategory() As CompanyCategory
        Get
            Return Me.companyCategoryField
        End Get
        Set(ByVal value As CompanyCategory)
            Me.companyCategoryField = value
        End Set
    End Property

    Public Property Jurisdiction() As CompanyDataJurisdiction
        Get
            Return Me.jurisdictionField
        End Get
        Set(ByVal value As CompanyDataJurisdiction)
            Me.jurisdictionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="boolean")> _
    Public Property TradingOnMarket() As Boolean
        Get
            Return Me.tradingOnMarketField
        End Get
        Set(ByVal value As Boolean)
            Me.tradingOnMarketField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="boolean")> _
    Public Property DTR5Applies() As Boolean
        Get
            Return Me.DTR5AppliesField
        End Get
        Set(ByVal value As Boolean)
            Me.DTR5AppliesField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="boolean")> _
    Public Property PSCExemptAsTradingOnRegulatedMarket() As Boolean
        Get
            Return Me.PSCExemptAsTradingOnRegulatedMarketField
        End Get
        Set(ByVal value As Boolean)
            Me.PSCExemptAsTradingOnRegulatedMarketField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="boolean")> _
    Public Property PSCExemptAsTradingOnUKRegulatedMarket() As Boolean
        Get
            Return Me.PSCExemptAsTradingOnUKRegulatedMarketField
        End Get
        Set(ByVal value As Boolean)
            Me.PSCExemptAsTradingOnUKRegulatedMarketField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="boolean")> _
    Public Property PSCExemptAsSharesAdmittedOnMarket() As Boolean
        Get
            Return Me.PSCExemptAsSharesAdmittedOnMarketField
        End Get
        Set(ByVal value As Boolean)
            Me.PSCExemptAsSharesAdmittedOnMarketField = value
        End Set
    End Property

    ''' <summary>
    ''' DataType "date" reads and writes only the date part; any time of day is dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property MadeUpDate() As Date
        Get
            Return Me.madeUpDateField
        End Get
        Set(ByVal value As Date)
            Me.madeUpDateField = value
        End Set
    End Property

    ''' <summary>
    ''' DataType "date" keeps only the date part. A missing element leaves the default Date, which
    ''' the company detail methods treat as unset.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property NextDueDate() As Date
        Get
            Return Me.nextDueDateField
        End Get
        Set(ByVal value As Date)
            Me.nextDueDateField = value
        End Set
    End Property

    Public Property RegisteredOfficeAddress() As UKAddressType
        Get
            Return Me.registeredOfficeAddressField
        End Get
        Set(ByVal value As UKAddressType)
            Me.registeredOfficeAddressField = value
        End Set
    End Property

    Public Property SailAddress() As UKAddressType
        Get
            Return Me.sailAddressField
        End Get
        Set(ByVal value As UKAddressType)
            Me.sailAddressField = value
        End Set
    End Property

    ''' <summary>
    ''' There is no wrapper element, so each SailRecords element sits directly under CompanyData.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SailRecords")> _
    Public Property SailRecords() As CompanyDataSailRecords()
        Get
            Return Me.sailRecordsField
        End Get
        Set(ByVal value As CompanyDataSailRecords())
            Me.sailRecordsField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlArrayItemAttribute("SICCode", GetType(String), IsNullable:=False)> _
    Public Property SICCodes() As String()
        Get
            Return Me.sICCodesField
        End Get
        Set(ByVal value As String())
            Me.sICCodesField = value
        End Set
    End Property

    ''' <summary>
    ''' The element name chooses the type: Director, Member or Secretary. The resulting array mixes
    ''' the three types, so readers test each element with TypeOf.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Director", GetType(DirectorReturnTypeApp), IsNullable:=False), _
     System.Xml.Serialization.XmlArrayItemAttribute("Member", GetType(MemberType), IsNullable:=False), _
     System.Xml.Serialization.XmlArrayItemAttribute("Secretary", GetType(SecretaryAppointmentTypeapp), IsNullable:=False)> _
    Public Property Officers() As Object()
        Get
            Return Me.officersField
        End Get
        Set(ByVal value As Object())
            Me.officersField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlArrayItemAttribute("Capital", IsNullable:=False)> _
    Public Property StatementOfCapital() As StatementOfCapitalTypeCapital()
        Get
            Return Me.statementOfCapitalField
        End Get
        Set(ByVal value As StatementOfCapitalTypeCapital())
            Me.statementOfCapitalField = value
        End Set
    End Property

    ''' <summary>
    ''' There is no wrapper element, so each Shareholdings element sits directly under CompanyData.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Shareholdings")> _
    Public Property Shareholdings() As CompanyDataShareholdings()
        Get
            Return Me.shareholdingsField
        End Get
        Set(ByVal value As CompanyDataShareholdings())
            Me.shareholdingsField = value
        End Set
    End Property

    Public Property PSCs() As PSCDetail
        Get
            Return _PSCs
        End Get
        Set(ByVal value As PSCDetail)
            _PSCs = value
        End Set
    End Property

    ''' <summary>
    ''' IsNullable lets an xsi:nil Registers element read as Nothing, and writes a Nothing value as
    ''' an xsi:nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Registers", IsNullable:=True)> _
    Public Property Registers() As RegisterDetail
        Get
            Return _Registers
        End Get
        Set(ByVal value As RegisterDetail)
            _Registers = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when there are no officers, and an empty list when none match. Only person
    ''' directors are returned; corporate directors are skipped. Each result is a new
    ''' DirectorPersonType with the listed fields.
    ''' </summary>
    Public Function GetListOfDirectors() As List(Of DirectorPersonType)
        If Officers Is Nothing Then Return Nothing
        Dim ls_Directors As New List(Of DirectorPersonType)
        Dim j As Integer = 0
        For Each Officer As Object In Officers
            If Officer IsNot Nothing AndAlso TypeOf (Officer) Is DirectorReturnTypeApp Then
                Dim oDirector As DirectorReturnTypeApp = CType(Officers(j), DirectorReturnTypeApp)
                If TypeOf (oDirector.Item) Is DirectorPersonType Then
                    Dim oDirectorPerson As DirectorPersonType = CType(oDirector.Item, DirectorPersonType)
                    ls_Directors.Add(New DirectorPersonType With {.CountryOfResidence = oDirectorPerson.CountryOfResidence, _
                                                                  .DOB = oDirectorPerson.DOB, _
                                                                  .Forename = oDirectorPerson.Forename, _
                                                                  .Nationality = oDirectorPerson.Nationality, _
                                                                  .Occupation = oDirectorPerson.Occupation, _
                                                                  .OtherForenames = oDirectorPerson.OtherForenames, _
                                                                  .PreviousNames = oDirectorPerson.PreviousNames, _
                                                                  .Surname = oDirectorPerson.Surname, _
                                                                  .ServiceAddress = oDirectorPerson.ServiceAddress, _
                                                                  .Title = oDirectorPerson.Title})
                End If
            End If
            j += 1
        Next
        Return ls_Directors
    End Function

    ''' <summary>
    ''' Returns Nothing when there are no officers. Only officers whose type is
    ''' SecretaryAppointmentType, or derives from it, and which hold a person are returned.
    ''' </summary>
    Public Function GetListOfSecretaries() As List(Of SecretaryAppointmentTypePerson)
        If Officers Is Nothing Then Return Nothing
        Dim ls_Secretaries As New List(Of SecretaryAppointmentTypePerson)
        Dim j As Integer = 0
        For Each Officer As Object In Officers
            If Officer IsNot Nothing AndAlso TypeOf (Officer) Is SecretaryAppointmentType Then
                Dim oSecretary As SecretaryAppointmentType = CType(Officers(j), SecretaryAppointmentType)
                If TypeOf (oSecretary.Item) Is SecretaryAppointmentTypePerson Then
                    Dim oSecretaryPerson As SecretaryAppointmentTypePerson = CType(oSecretary.Item, SecretaryAppointmentTypePerson)
                    ls_Secretaries.Add(New SecretaryAppointmentTypePerson With {.Forename = oSecretaryPerson.Forename, _
                                                                                .OtherForenames = oSecretaryPerson.OtherForenames, _
                                                                                .PreviousNames = oSecretaryPerson.PreviousNames, _
                                                                                .Surname = oSecretaryPerson.Surname, _
                                                                                .ServiceAddress = oSecretaryPerson.ServiceAddress, _
                                                                                .Title = oSecretaryPerson.Title})
                End If
            End If
            j += 1
        Next
        Return ls_Secretaries
    End Function

#Region "Generate to AR_CompanyDetails"


#Region "AR Company Details"
    ''' <summary>
    ''' Builds a new AR_CompanyDetails. ExemptUnderSection60 is left for the user, as the note at
    ''' the end says.
    ''' </summary>
    Public Function Get_AR_CompanyDetails() As ClientManager_BLL.AR_CompanyDetails
        Dim oAR_CompanyDetails As New ClientManager_BLL.AR_CompanyDetails
        With oAR_CompanyDetails
            If Not Me.CompanyName Is Nothing Then
                If TypeOf Me.CompanyName Is String Then
                    .CompanyName = CType(Me.CompanyName, String)
                End If
            Else
                .CompanyName = ""
            End If

            ' Whenever the name node is present, CompanyName ends up as the DisplayNode text; a
            ' Nothing name gives "".
            If Not Me.CompanyName Is Nothing Then .CompanyName = General.Helpers.DisplayNode(Me.CompanyName) Else .CompanyName = ""
            If Not Me.CompanyNumber Is Nothing Then .CompanyNumber = General.Helpers.DisplayNode(Me.CompanyNumber) Else .CompanyNumber = ""

            .CompanyType = General.Helpers.CompanyCategoryConverter(Me.CompanyCategory.ToString)
            If Not String.IsNullOrEmpty(.CompanyNumber) Then
                ' PlaceOfReg is derived from the company number prefix and is only worked out when
                ' a number is present; otherwise it is "".
                .PlaceOfReg = General.Helpers.CompanyPrefixConverter(.CompanyNumber, "", 0, "XX")
            Else
                .PlaceOfReg = ""
            End If
            ' An unset NextDueDate is the default Date and gives "". ToShortDateString follows the
            ' current culture, so ReturnDate's text format depends on the machine.
            If Me.NextDueDate <> Nothing Then .ReturnDate = Me.NextDueDate.ToShortDateString Else .ReturnDate = ""
            If Me.SICCodes IsNot Nothing Then
                ' Only the first four codes are used; extra codes are dropped. In VB, = Nothing is
                ' also true for "", so an empty code gives "". For example, two codes fill SIC1
                ' and SIC2 and leave SIC3 and SIC4 untouched.
                For i As Integer = 0 To Me.SICCodes.Length - 1 Step 1
                    Select Case i
                        Case 0 : If Me.SICCodes(0) = Nothing Then .SIC1 = "" Else .SIC1 = Me.SICCodes(0)
                        Case 1 : If Me.SICCodes(1) = Nothing Then .SIC2 = "" Else .SIC2 = Me.SICCodes(1)
                        Case 2 : If Me.SICCodes(2) = Nothing Then .SIC3 = "" Else .SIC3 = Me.SICCodes(2)
                        Case 3 : If Me.SICCodes(3) = Nothing Then .SIC4 = "" Else .SIC4 = Me.SICCodes(3)
                    End Select
                Next
            End If

            Dim oRegisteredOfficeAddress As New CHFilerClasses.UKAddressType
            ' This refers to the record's own address object, not a copy. The New instance above
            ' is replaced straight away.
            oRegisteredOfficeAddress = Me.RegisteredOfficeAddress
            If Not oRegisteredOfficeAddress Is Nothing Then
                .RO_CareOfName = oRegisteredOfficeAddress.CareofName
                .RO_Country = General.Helpers.get_CountryText(oRegisteredOfficeAddress.Country)
                .RO_County = oRegisteredOfficeAddress.County
                .RO_Postcode = oRegisteredOfficeAddress.Postcode
                .RO_PostTown = oRegisteredOfficeAddress.PostTown
                .RO_Premise = oRegisteredOfficeAddress.Premise
                .RO_Street = oRegisteredOfficeAddress.Street
                .RO_Thoroughfare = oRegisteredOfficeAddress.Thoroughfare
                If .RO_Premise = "" Then
                    .RO_Premise = oRegisteredOfficeAddress.Street
                    .RO_Street = oRegisteredOfficeAddress.Thoroughfare
                End If
            End If

            Dim SailAddress As New CHFilerClasses.UKAddressType
            SailAddress = Me.SailAddress
            If Not SailAddress Is Nothing Then
                .SAIL_CareOfName = SailAddress.CareofName
                .SAIL_Country = General.Helpers.get_CountryText(SailAddress.Country)
                .SAIL_County = SailAddress.County
                .SAIL_Postcode = SailAddress.Postcode
                .SAIL_PostTown = SailAddress.PostTown
                .SAIL_Premise = SailAddress.Premise
                .SAIL_Street = SailAddress.Street
                .SAIL_Thoroughfare = SailAddress.Thoroughfare
            End If

            ' Each record type sets its own flag to True. Duplicates are harmless, unknown types
            ' are ignored, and every element must be non-Nothing.
            If Me.SailRecords IsNot Nothing Then
                For i As Integer = 0 To Me.SailRecords.Length - 1 Step 1
                    Select Case Me.SailRecords(i).RecordType
                        Case CHFilerClasses.RecordType.CHARGEEWNI : .SAILRECORD_CHARGEEWNI = True
                        Case CHFilerClasses.RecordType.CHARGESC : .SAILRECORD_CHARGESC = True
                        Case CHFilerClasses.RecordType.DEB : .SAILRECORD_DEB = True
                        Case CHFilerClasses.RecordType.DIR : .SAILRECORD_DIR = True
                        Case CHFilerClasses.RecordType.DIRCONTRACT : .SAILRECORD_DIRCONTRACT = True

                        Case CHFilerClasses.RecordType.DIRINDEM : .SAILRECORD_DIRINDEM = True
                        Case CHFilerClasses.RecordType.INTEREST : .SAILRECORD_INTEREST = True
                        Case CHFilerClasses.RecordType.INVEST : .SAILRECORD_INVEST = True
                        Case CHFilerClasses.RecordType.LLPMEMBERS : .SAILRECORD_LLPMEMBERS = True
                        Case CHFilerClasses.RecordType.MEMBER : .SAILRECORD_MEMBER = True

                        Case CHFilerClasses.RecordType.OWNSHRCAP : .SAILRECORD_OWNSHRCAP = True
                        Case CHFilerClasses.RecordType.OWNSHRPURCH : .SAILRECORD_OWNSHRPURCH = True
                        Case CHFilerClasses.RecordType.RESMEET : .SAILRECORD_RESMEET = True
                        Case CHFilerClasses.RecordType.SEC : .SAILRECORD_SEC = True
                    End Select
                Next
            End If
        End With
        Return oAR_CompanyDetails
        'Note: ExemptUnderSection60 has to be populated by the user, not worked out,
    End Function
    ''' <summary>
    ''' Fills the caller's object in place and returns the same instance, so the argument must not
    ''' be Nothing. Fields not reached here keep the caller's values. That includes SIC slots beyond
    ''' the codes given, SAIL fields when there is no SailAddress, and SAILRECORD flags already
    ''' True. Unlike the parameterless overload, this one also sets ExemptUnderSection60.
    ''' </summary>
    Public Function Get_AR_CompanyDetails(ByVal oAR_CompanyDetails As ClientManager_BLL.AR_CompanyDetails) As ClientManager_BLL.AR_CompanyDetails
        With oAR_CompanyDetails
            If Not Me.CompanyName Is Nothing Then
                If TypeOf Me.CompanyName Is String Then
                    .CompanyName = CType(Me.CompanyName, String)
                End If
            Else
                .CompanyName = ""
            End If
            If Not Me.CompanyName Is Nothing Then .CompanyName = General.Helpers.DisplayNode(Me.CompanyName) Else .CompanyName = ""
            If Not Me.CompanyNumber Is Nothing Then .CompanyNumber = General.Helpers.DisplayNode(Me.CompanyNumber) Else .CompanyNumber = ""
            If Not String.IsNullOrEmpty(.CompanyNumber) Then
                .PlaceOfReg = General.Helpers.CompanyPrefixConverter(.CompanyNumber, "", 0, "XX")
            Else
                .PlaceOfReg = ""
            End If
            .CompanyType = General.Helpers.CompanyCategoryConverter(Me.CompanyCategory.ToString)
            .ExemptUnderSection60 = General.Helpers.CompanyExemptSection60(Me.CompanyCategory.ToString)
            If Me.NextDueDate <> Nothing Then .ReturnDate = Me.NextDueDate.ToShortDateString Else .ReturnDate = ""

            If Me.SICCodes IsNot Nothing Then
                For i As Integer = 0 To Me.SICCodes.Length - 1 Step 1
                    Select Case i
                        Case 0 : If Me.SICCodes(0) = Nothing Then .SIC1 = "" Else .SIC1 = Me.SICCodes(0)
                        Case 1 : If Me.SICCodes(1) = Nothing Then .SIC2 = "" Else .SIC2 = Me.SICCodes(1)
                        Case 2 : If Me.SICCodes(2) = Nothing Then .SIC3 = "" Else .SIC3 = Me.SICCodes(2)
                        Case 3 : If Me.SICCodes(3) = Nothing Then .SIC4 = "" Else .SIC4 = Me.SICCodes(3)
                    End Select
                Next
            End If

            Dim oRegisteredOfficeAddress As New CHFilerClasses.UKAddressType
            oRegisteredOfficeAddress = Me.RegisteredOfficeAddress
            If Not oRegisteredOfficeAddress Is Nothing Then
                .RO_CareOfName = oRegisteredOfficeAddress.CareofName
                ' This overload stores the registered office country through CountryCode. The
                ' parameterless overload stores it through CountryText.
                .RO_Country = General.Helpers.get_CountryCode(oRegisteredOfficeAddress.Country.ToString)
                .RO_County = oRegisteredOfficeAddress.County
                .RO_Postcode = oRegisteredOfficeAddress.Postcode
                .RO_PostTown = oRegisteredOfficeAddress.PostTown
                .RO_Premise = oRegisteredOfficeAddress.Premise
                .RO_Street = oRegisteredOfficeAddress.Street
                .RO_Thoroughfare = oRegisteredOfficeAddress.Thoroughfare
                ' In VB, = "" is also true when the premise is Nothing. For example, Premise
                ' empty, Street "Mill Lane", Thoroughfare "Oldtown" gives RO_Premise "Mill Lane",
                ' RO_Street "Oldtown", RO_Thoroughfare "".
                If .RO_Premise = "" Then
                    'Premise is not poopulated, and so the street address will be in Street, and street number will be in thoroughfare
                    .RO_Premise = oRegisteredOfficeAddress.Street
                    .RO_Street = oRegisteredOfficeAddress.Thoroughfare
                    .RO_Thoroughfare = ""
                Else
                    ' A numeric premise takes the street as a house number. For example, "12" with
                    ' Street "Mill Lane" and Thoroughfare "Oldtown" gives "12 Mill Lane" /
                    ' "Oldtown" / "". RO_Thoroughfare is cleared, so the next If then skips.
                    If IsNumeric(.RO_Premise) Then
                        .RO_Premise = .RO_Premise & " " & .RO_Street
                        .RO_Street = oRegisteredOfficeAddress.Thoroughfare
                        .RO_Thoroughfare = ""
                    End If
                    ' This runs only for a non-numeric premise that still has a thoroughfare. It
                    ' appends the source Street, not RO_Street. For example, "Rose House", "Mill
                    ' Lane", "Oldtown" gives "Rose House Mill Lane" / "Oldtown" / "".
                    If .RO_Thoroughfare <> "" Then
                        .RO_Premise = .RO_Premise & " " & oRegisteredOfficeAddress.Street
                        .RO_Street = .RO_Thoroughfare
                        .RO_Thoroughfare = ""
                    End If
                End If
            End If
            ' This runs even when there is no registered office, so RO_County is never left
            ' Nothing.
            If .RO_County Is Nothing Then .RO_County = ""

            Dim oSailAddress As New CHFilerClasses.UKAddressType
            oSailAddress = Me.SailAddress
            If Not oSailAddress Is Nothing Then
                .SAIL_CareOfName = oSailAddress.CareofName
                ' SAIL_Country still uses CountryText here, so it is a text value while RO_Country
                ' is a code.
                .SAIL_Country = General.Helpers.get_CountryText(oSailAddress.Country)
                .SAIL_County = oSailAddress.County
                .SAIL_Postcode = oSailAddress.Postcode
                .SAIL_PostTown = oSailAddress.PostTown
                .SAIL_Premise = oSailAddress.Premise
                .SAIL_Street = oSailAddress.Street
                .SAIL_Thoroughfare = oSailAddress.Thoroughfare
            End If

            ' Flags are only ever set True, never cleared. Duplicate record types are harmless,
            ' unknown types are ignored, and every element must be non-Nothing.
            If Me.SailRecords IsNot Nothing Then
                For i As Integer = 0 To Me.SailRecords.Length - 1 Step 1
                    Select Case Me.SailRecords(i).RecordType
                        Case CHFilerClasses.RecordType.CHARGEEWNI : .SAILRECORD_CHARGEEWNI = True
                        Case CHFilerClasses.RecordType.CHARGESC : .SAILRECORD_CHARGESC = True
                        Case CHFilerClasses.RecordType.DEB : .SAILRECORD_DEB = True
                        Case CHFilerClasses.RecordType.DIR : .SAILRECORD_DIR = True
                        Case CHFilerClasses.RecordType.DIRCONTRACT : .SAILRECORD_DIRCONTRACT = True

                        Case CHFilerClasses.RecordType.DIRINDEM : .SAILRECORD_DIRINDEM = True
                        Case CHFilerClasses.RecordType.INTEREST : .SAILRECORD_INTEREST = True
                        Case CHFilerClasses.RecordType.INVEST : .SAILRECORD_INVEST = True
                        Case CHFilerClasses.RecordType.LLPMEMBERS : .SAILRECORD_LLPMEMBERS = True
                        Case CHFilerClasses.RecordType.MEMBER : .SAILRECORD_MEMBER = True

                        Case CHFilerClasses.RecordType.OWNSHRCAP : .SAILRECORD_OWNSHRCAP = True
                        Case CHFilerClasses.RecordType.OWNSHRPURCH : .SAILRECORD_OWNSHRPURCH = True
                        Case CHFilerClasses.RecordType.RESMEET : .SAILRECORD_RESMEET = True
                        Case CHFilerClasses.RecordType.SEC : .SAILRECORD_SEC = True
                    End Select
                Next
            End If
        End With
        Return oAR_CompanyDetails
    End Function
    ''' <summary>
    ''' Returns a new UKAddressType with the same premise, street and thoroughfare rules as
    ''' Get_AR_CompanyDetails(oAR_CompanyDetails). The input is read only. A Nothing input gives a
    ''' blank new address, not Nothing. Officers use the result both as their REG address and as the
    ''' value they compare against.
    ''' </summary>
    Private Function FormatRegisteredOffice(ByVal Regoffice As CHFilerClasses.UKAddressType) As CHFilerClasses.UKAddressType
        Dim oRegisteredOfficeAddress As New CHFilerClasses.UKAddressType
        Dim oAR_RegisteredOfficeAddress As New CHFilerClasses.UKAddressType
        oRegisteredOfficeAddress = Regoffice
        If Not oRegisteredOfficeAddress Is Nothing Then
            With oAR_RegisteredOfficeAddress
                .CareofName = oRegisteredOfficeAddress.CareofName
                .Country = oRegisteredOfficeAddress.Country
                .County = oRegisteredOfficeAddress.County
                .Postcode = oRegisteredOfficeAddress.Postcode
                .PostTown = oRegisteredOfficeAddress.PostTown
                .Premise = oRegisteredOfficeAddress.Premise
                .Street = oRegisteredOfficeAddress.Street
                .Thoroughfare = oRegisteredOfficeAddress.Thoroughfare
                ' Nothing also compares equal to "" here, so a missing premise is filled from
                ' Street, and Street is filled from Thoroughfare.
                If .Premise = "" Then
                    'Premise is not poopulated, and so the street address will be in Street, and street number will be in thoroughfare
                    .Premise = oRegisteredOfficeAddress.Street
                    .Street = oRegisteredOfficeAddress.Thoroughfare
                    .Thoroughfare = ""
                Else
                    ' The numeric check runs before the thoroughfare check. After it, Thoroughfare
                    ' is "", so the two merges never both apply.
                    If IsNumeric(.Premise) Then
                        .Premise = .Premise & " " & .Street
                        .Street = oRegisteredOfficeAddress.Thoroughfare
                        .Thoroughfare = ""
                    End If
                    If .Thoroughfare <> "" Then
                        .Premise = .Premise & " " & oRegisteredOfficeAddress.Street
                        .Street = .Thoroughfare
                        .Thoroughfare = ""
                    End If
                End If
                If .County Is Nothing Then .County = ""
            End With
        End If
        Return oAR_RegisteredOfficeAddress
    End Function
#End Region

#Region "AR Officers"

    Private Function Add_HumanDirector(ByVal oDirectorPerson As DirectorPersonTypeDL) As ClientManager_BLL.AR_Officer
        'Here a Director is being added to the Officer Database, as an individual
        Dim oAR_Officer As New ClientManager_BLL.AR_Officer
        Dim oOriginalServiceAddress As New CompanyAddressType
        Dim oResidentAddress As New AddressBaseType
        ' Select Case on GetType matches exact runtime types only, so a subclass falls to Case
        ' Else. ServiceAddress and its Item must not be Nothing, or GetType throws a
        ' NullReferenceException.
        Select Case CType(oDirectorPerson.ServiceAddress.Item, Object).GetType
            ' The address object is taken from the record by reference, so the premise and street
            ' folding below edits the downloaded data itself. A second conversion sees the already
            ' folded values.
            Case GetType(CompanyAddressType) : oOriginalServiceAddress = CType(oDirectorPerson.ServiceAddress.Item, CompanyAddressType)
            Case GetType(ServiceAddressTypeSameAsRegisteredOffice)
                'Here the Residential Address is the same as the Registered Office, so we need to see if the 'Officer address type' is correct
                If oDirectorPerson.ServiceAddress.Item = ServiceAddressTypeSameAsRegisteredOffice.[true] Then
                    'Here the Residential Address is the 'same as registered office', so we can mark it as REG
                    oAR_Officer.OfficerAddressType = "REG"
                    Dim oChFreformattedAddress As CHFilerClasses.UKAddressType
                    oChFreformattedAddress = Me.FormatRegisteredOffice(Me.RegisteredOfficeAddress)
                    oOriginalServiceAddress.CareofName = oChFreformattedAddress.CareofName
                    oOriginalServiceAddress.County = oChFreformattedAddress.County
                    oOriginalServiceAddress.PoBox = oChFreformattedAddress.PoBox
                    oOriginalServiceAddress.Postcode = oChFreformattedAddress.Postcode
                    oOriginalServiceAddress.PostTown = oChFreformattedAddress.PostTown
                    oOriginalServiceAddress.Premise = oChFreformattedAddress.Premise
                    oOriginalServiceAddress.Street = oChFreformattedAddress.Street
                    oOriginalServiceAddress.Thoroughfare = oChFreformattedAddress.Thoroughfare
                    ' Item now holds the registered office country as text. GetCountryDetails
                    ' later returns that text unchanged through its String branch, instead of
                    ' passing it through CountryCode.
                    oOriginalServiceAddress.Item = oChFreformattedAddress.Country.ToString
                Else
                    'Here the Residential Address is 'Not the same as registered office', so we can not mark the director as 'REG'
                    'This is acceptable, as people don't have to use their REG address as thei Service address, even if they could
                    'So we can check this doesn't belong in 'REG' but we cannot check that it belongs in 'OTH'
                    oAR_Officer.OfficerAddressType = "OTH"
                End If
            Case Else
                ' Any other service address kind returns Nothing, and GetListOfAR_Officer adds
                ' that Nothing to its list unchanged.
                Return Nothing
        End Select
        ' If no AddressBaseType item is found, the blank AddressBaseType created above is used, so
        ' the residential fields become "" and the country "UNDEF".
        If Not oDirectorPerson.ResidentialAddress Is Nothing Then
            If Not oDirectorPerson.ResidentialAddress.Items Is Nothing Then
                For Each resitem As Object In oDirectorPerson.ResidentialAddress.Items
                    If resitem.GetType = GetType(AddressBaseType) Then
                        oResidentAddress = CType(resitem, AddressBaseType)
                    End If
                Next
            End If
        End If
        With oAR_Officer
            .OfficerSource = FromCh
            .OfficerType = "Director"
            If Not oDirectorPerson.Title Is Nothing Then .OfficerTitle = oDirectorPerson.Title Else .OfficerTitle = ""
            If Not oDirectorPerson.Surname Is Nothing Then .OfficerName = oDirectorPerson.Surname Else .OfficerName = ""
            If Not oDirectorPerson.Forename Is Nothing Then .OfficerForename = oDirectorPerson.Forename Else .OfficerForename = ""
            If Not oDirectorPerson.OtherForenames Is Nothing Then .OfficerForename = .OfficerForename & oDirectorPerson.OtherForenames
            ' An unset DOB is the default Date and gives "".
            If oDirectorPerson.DOB <> Nothing Then .OfficerDOB = oDirectorPerson.DOB Else .OfficerDOB = ""
            If Not oDirectorPerson.Occupation Is Nothing Then .OfficerOccupation = oDirectorPerson.Occupation Else .OfficerOccupation = ""
            If Not oDirectorPerson.Nationality Is Nothing Then .OfficerNationality = oDirectorPerson.Nationality Else .OfficerNationality = ""
            .OfficerIsCorporate = "FALSE"


            'Now the OriginalServiceAddress Populate OurServiceAddress
            If Not oOriginalServiceAddress Is Nothing Then
                'If the first object in the ServiceAddress is numeric (And not nothing) then the premise is actually just a number
                'And we should append the street to the premise as this will be the street number
                If IsNumeric(oOriginalServiceAddress.Premise) Then
                    oOriginalServiceAddress.Premise = oOriginalServiceAddress.Premise & " " & oOriginalServiceAddress.Street
                    oOriginalServiceAddress.Street = ""
                End If
                ' In VB, = "" is also true for Nothing, so a Nothing premise takes the street too.
                ' The IsNullOrEmpty test covers the same case.
                If oOriginalServiceAddress.Premise = "" Or String.IsNullOrEmpty(oOriginalServiceAddress.Premise) Then
                    oOriginalServiceAddress.Premise = oOriginalServiceAddress.Street
                    oOriginalServiceAddress.Street = ""
                End If
                ' A Nothing Thoroughfare compares equal to "" and is skipped. When it is set,
                ' Street must not be Nothing, because Length is read.
                If oOriginalServiceAddress.Thoroughfare <> "" Then
                    If oOriginalServiceAddress.Street.Length > 0 Then
                        oOriginalServiceAddress.Street = oOriginalServiceAddress.Street & " " & oOriginalServiceAddress.Thoroughfare
                    Else
                        oOriginalServiceAddress.Street = oOriginalServiceAddress.Thoroughfare
                    End If
                    oOriginalServiceAddress.Thoroughfare = ""
                End If

                If Not oOriginalServiceAddress.Premise Is Nothing Then .OfficerPremise = oOriginalServiceAddress.Premise Else .OfficerPremise = ""
                If Not oOriginalServiceAddress.Street Is Nothing Then .OfficerStreet = oOriginalServiceAddress.Street Else .OfficerStreet = ""
                If Not oOriginalServiceAddress.Thoroughfare Is Nothing Then .OfficerThoroughfare = oOriginalServiceAddress.Thoroughfare Else .OfficerThoroughfare = ""
                If Not oOriginalServiceAddress.County Is Nothing Then .OfficerCounty = oOriginalServiceAddress.County Else .OfficerCounty = ""
                If Not oOriginalServiceAddress.Postcode Is Nothing Then .OfficerPostcode = oOriginalServiceAddress.Postcode Else .OfficerPostcode = ""
                If Not oOriginalServiceAddress.PostTown Is Nothing Then .OfficerPostTown = oOriginalServiceAddress.PostTown Else .OfficerPostTown = ""
                If Not oOriginalServiceAddress.PoBox Is Nothing Then .OfficerPoBox = oOriginalServiceAddress.PoBox Else .OfficerPoBox = ""
                If Not oOriginalServiceAddress.CareofName Is Nothing Then .OfficerCareOfName = oOriginalServiceAddress.CareofName Else .OfficerCareOfName = ""
                If Not oOriginalServiceAddress.CareofName Is Nothing Then .OfficerCareOfName = oOriginalServiceAddress.CareofName Else .OfficerCareOfName = ""

                'We now need to determine if the Officer is on the 'REG' or 'OTH' address type
                Dim CountryCode As String = GetCountryDetails(oOriginalServiceAddress.Item)
                If Not CountryCode Is Nothing Then .OfficerCountry = CountryCode Else .OfficerCountry = ""
                ' oOriginalServiceAddress is never Nothing at this point, so this comparison
                ' always assigns OfficerAddressType, replacing the REG or OTH set in the Select
                ' above. The comparison is made after the folding, against a registered office
                ' freshly reformatted by FormatRegisteredOffice.
                If oOriginalServiceAddress.Equals(Me.FormatRegisteredOffice(Me.RegisteredOfficeAddress)) Then
                    Dim c As String = If(Not oOriginalServiceAddress.Item Is Nothing, General.Helpers.get_CountryCode(oOriginalServiceAddress.Item.ToString), "UNDEF")

                    If Not c Is Nothing Then
                        ' Select Case Not Nothing behaves as Select Case True. Not Nothing
                        ' evaluates to -1, which compares equal to True, so the first Case whose
                        ' condition is true decides REG or OTH and the later Cases are not tested.
                        Select Case Not Nothing
                            Case c = General.Helpers.get_CountryCode(RegisteredOfficeAddress.Country.ToString) : .OfficerAddressType = "REG"
                            ' And, unlike AndAlso, evaluates both sides, so
                            ' RegisteredOfficeAddress must not be Nothing even when c is not a
                            ' home nation. This Case makes an address REG when both the service
                            ' country and the registered office country appear in the home nations
                            ' list.
                            Case m_lstHomeNations.Contains(c) And m_lstHomeNations.Contains(RegisteredOfficeAddress.Country.ToString) : .OfficerAddressType = "REG"
                            Case Else : .OfficerAddressType = "OTH"
                        End Select
                    End If
                Else
                    'Here the Residential Address is 'Not the same as registered office', so we can not mark the director as 'REG'
                    'This is acceptable, as people don't have to use their REG address as thei Service address, even if they could
                    'So we can check this doesn't belong in 'REG' but we cannot check that it belongs in 'OTH'
                    .OfficerAddressType = "OTH"
                End If
            End If

            'Now the OfficerResidentialAddress
            If Not oResidentAddress Is Nothing Then
                If Not oResidentAddress.Premise Is Nothing Then .ResidentialPremise = oResidentAddress.Premise Else .ResidentialPremise = ""
                If Not oResidentAddress.Street Is Nothing Then .ResidentialStreet = oResidentAddress.Street Else .ResidentialStreet = ""
                If Not oResidentAddress.Thoroughfare Is Nothing Then .ResidentialThoroughfare = oResidentAddress.Thoroughfare Else .ResidentialThoroughfare = ""
                If Not oResidentAddress.PostTown Is Nothing Then .ResidentialPostTown = oResidentAddress.PostTown Else .ResidentialPostTown = ""
                If Not oResidentAddress.Postcode Is Nothing Then .ResidentialPostcode = oResidentAddress.Postcode Else .ResidentialPostcode = ""
                If Not oResidentAddress.County Is Nothing Then .ResidentialCounty = oResidentAddress.County Else .ResidentialCounty = ""
                If Not oResidentAddress.Item Is Nothing Then .ResidentialCountry = General.Helpers.get_CountryCode(oResidentAddress.Item.ToString) Else .ResidentialCountry = "UNDEF"

                'If the first object in the ResidentialAddress is numeric (And not nothing) then the premise is actually just a number
                'And we should append the street to the premise as this will be the street number
                If IsNumeric(.ResidentialPremise) Then
                    .ResidentialPremise = .ResidentialPremise & " " & .ResidentialStreet
                    .ResidentialStreet = ""
                End If
                If .ResidentialPremise = "" Or String.IsNullOrEmpty(.ResidentialPremise) Then
                    .ResidentialPremise = .ResidentialStreet
                    .ResidentialStreet = ""
                End If
                If .ResidentialThoroughfare <> "" Then
                    If .ResidentialStreet.Length > 0 Then
                        .ResidentialStreet = .ResidentialStreet & " " & .ResidentialThoroughfare
                    Else
                        .ResidentialStreet = .ResidentialThoroughfare
                    End If
                    .ResidentialThoroughfare = ""
                End If
                If IsNumeric(.ResidentialPremise) Then
                    .ResidentialPremise = .ResidentialPremise & " " & .ResidentialStreet
                    .ResidentialStreet = ""
                End If
                If .ResidentialPremise = "" Or String.IsNullOrEmpty(.ResidentialPremise) Then
                    .ResidentialPremise = .ResidentialStreet
                    .ResidentialStreet = ""
                End If
                If .ResidentialThoroughfare <> "" Then
                    If .ResidentialStreet.Length > 0 Then
                        .ResidentialStreet = .ResidentialStreet & " " & .ResidentialThoroughfare
                    Else
                        .ResidentialStreet = .ResidentialThoroughfare
                    End If
                    .ResidentialThoroughfare = ""
                End If
            End If
        End With
        Return oAR_Officer
    End Function

    ''' <summary>
    ''' Corporate directors get no REG or OTH address type here; OfficerAddressType is left unset.
    ''' </summary>
    Private Function Add_CorporateDirector(ByVal oCorporateOfficerType As CorporateOfficerType) As ClientManager_BLL.AR_Officer
        'Here a Corporate Director is being added to the Officer Database
        Dim oAR_Officer As New ClientManager_BLL.AR_Officer
        ' oAddress is the record's own address object. Address must not be Nothing, and the
        ' folding below changes it in place.
        Dim oAddress As New CompanyAddressType
        oAddress = oCorporateOfficerType.Address
        Dim oEEAData As New EEA_Data
        ' CompanyIdentification and its Item must not be Nothing, or GetEEA_Details throws.
        oEEAData = GetEEA_Details(oCorporateOfficerType.CompanyIdentification)
        With oAR_Officer
            .OfficerGovLaw = oEEAData.OfficerLegalForm
            .OfficerSource = FromCh
            .OfficerType = "Corporate Director"
            .OfficerIsCorporate = "TRUE"
            If Not oCorporateOfficerType.CorporateName Is Nothing Then .OfficerCorporateName = oCorporateOfficerType.CorporateName Else .OfficerCorporateName = ""
            If Not oCorporateOfficerType.CorporateName Is Nothing Then .OfficerName = oCorporateOfficerType.CorporateName Else .OfficerName = ""
            If Not oEEAData.OfficerIsEEA Is Nothing Then .OfficerIsEEA = oEEAData.OfficerIsEEA Else .OfficerIsEEA = ""
            If Not oEEAData.OfficerPlaceOfReg Is Nothing Then .OfficerPlaceOfReg = oEEAData.OfficerPlaceOfReg Else .OfficerPlaceOfReg = ""
            ' The number is written back into oEEAData before being copied. Only a number that is
            ' all digits, with a place of registration of "england & wales" (trimmed, any case),
            ' is padded. For example, "1234567" becomes "01234567"; eight or more digits are
            ' unchanged.
            If Not oEEAData.OfficerRegNo Is Nothing Then
                'Need to Pad Regisered number if if it is a 7 digit company number in England & Wales
                If oEEAData.OfficerPlaceOfReg IsNot Nothing AndAlso oEEAData.OfficerPlaceOfReg.Trim.ToLower = "england & wales" Then
                    If General.Helpers.IsInteger(oEEAData.OfficerRegNo) Then
                        If (oEEAData.OfficerRegNo.Length < 8) Then
                            oEEAData.OfficerRegNo = oEEAData.OfficerRegNo.PadLeft(8, "0"c)
                        End If
                    End If
                End If
                .OfficerRegNo = oEEAData.OfficerRegNo
            Else
                .OfficerRegNo = ""
            End If
            If Not oEEAData.OfficerLegalForm Is Nothing Then .OfficerLegalForm = oEEAData.OfficerLegalForm Else .OfficerLegalForm = ""
            If Not oEEAData.OfficerLegalForm Is Nothing Then .OfficerGovLaw = oEEAData.OfficerLegalForm Else .OfficerGovLaw = ""

            'If the first object in the ServiceAddress is numeric (And not nothing) then the premise is actually just a number
            'And we should append the street to the premise as this will be the street number
            If IsNumeric(oAddress.Premise) Then
                oAddress.Premise = oAddress.Premise & " " & oAddress.Street
                oAddress.Street = ""
            End If
            If oAddress.Premise = "" Or String.IsNullOrEmpty(oAddress.Premise) Then
                oAddress.Premise = oAddress.Street
                oAddress.Street = ""
            End If
            If oAddress.Thoroughfare <> "" Then
                If oAddress.Street.Length > 0 Then
                    oAddress.Street = oAddress.Street & " " & oAddress.Thoroughfare
                Else
                    oAddress.Street = oAddress.Thoroughfare
                End If
                oAddress.Thoroughfare = ""
            End If

            If Not oAddress.Premise Is Nothing Then .OfficerPremise = oAddress.Premise Else .OfficerPremise = ""
            If Not oAddress.Street Is Nothing Then .OfficerStreet = oAddress.Street Else .OfficerStreet = ""
            If Not oAddress.Thoroughfare Is Nothing Then .OfficerThoroughfare = oAddress.Thoroughfare Else .OfficerThoroughfare = ""
            If Not .OfficerThoroughfare = "" Then
                If .OfficerStreet.Length > 0 Then
                    .OfficerStreet = .OfficerStreet & " " & .OfficerThoroughfare
                Else
                    .OfficerStreet = .OfficerThoroughfare
                End If
                .OfficerThoroughfare = ""
            End If
            If Not oAddress.County Is Nothing Then .OfficerCounty = oAddress.County Else .OfficerCounty = ""
            If Not oAddress.Postcode Is Nothing Then .OfficerPostcode = oAddress.Postcode Else .OfficerPostcode = ""
            If Not oAddress.PostTown Is Nothing Then .OfficerPostTown = oAddress.PostTown Else .OfficerPostTown = ""
            If Not oAddress.PoBox Is Nothing Then .OfficerPoBox = oAddress.PoBox Else .OfficerPoBox = ""
            If Not oAddress.CareofName Is Nothing Then .OfficerCareOfName = oAddress.CareofName Else .OfficerCareOfName = ""
            If Not oAddress.CareofName Is Nothing Then .OfficerCareOfName = oAddress.CareofName Else .OfficerCareOfName = ""
            Dim strCountry As String = GetCountryDetails(oAddress.Item)
            If Not strCountry Is Nothing Then .OfficerCountry = strCountry Else .OfficerCountry = ""
        End With
        Return oAR_Officer
    End Function

    ''' <summary>
    ''' ServiceAddress.Item must not be Nothing. An unknown address kind is marked OTH and keeps a
    ''' blank address, which the folding below leaves empty.
    ''' </summary>
    Private Function Add_HumanSecretary(ByVal oSecretaryPerson As SecretaryAppointmentTypePerson) As ClientManager_BLL.AR_Officer
        'Here a Secretary is being added to the Officer Database, as an individual
        Dim oAR_Officer As New ClientManager_BLL.AR_Officer
        Dim OriginalOfficerAddress As New CompanyAddressType
        'Here we are potentially not storing the OBFUSCATED address:
        'Instead we are storing the REG address which is extracted from the Company Object procured earlier

        'We need to populate a temp object with the residential address, taken appropriately from the structure of the oSecretary object
        Select Case CType(oSecretaryPerson.ServiceAddress.Item, Object).GetType
            Case GetType(CompanyAddressType) : OriginalOfficerAddress = CType(oSecretaryPerson.ServiceAddress.Item, CompanyAddressType)
            Case GetType(ServiceAddressTypeSameAsRegisteredOffice)
                'Here the Residential Address is the same as the Registered Office, so we need to see if the 'Officer address type' is correct
                If oSecretaryPerson.ServiceAddress.Item = ServiceAddressTypeSameAsRegisteredOffice.[true] Then
                    'Here the Residential Address is the 'same as registered office', so we can mark it as REG
                    oAR_Officer.OfficerAddressType = "REG"
                    Dim oChFreformattedAddress As CHFilerClasses.UKAddressType
                    oChFreformattedAddress = Me.FormatRegisteredOffice(Me.RegisteredOfficeAddress)
                    OriginalOfficerAddress.CareofName = oChFreformattedAddress.CareofName
                    OriginalOfficerAddress.County = oChFreformattedAddress.County
                    OriginalOfficerAddress.PoBox = oChFreformattedAddress.PoBox
                    OriginalOfficerAddress.Postcode = oChFreformattedAddress.Postcode
                    OriginalOfficerAddress.PostTown = oChFreformattedAddress.PostTown
                    OriginalOfficerAddress.Premise = oChFreformattedAddress.Premise
                    OriginalOfficerAddress.Street = oChFreformattedAddress.Street
                    OriginalOfficerAddress.Thoroughfare = oChFreformattedAddress.Thoroughfare
                    ' Item holds the country as text, so GetCountryDetails returns it unchanged
                    ' through its String branch rather than converting it with CountryCode.
                    OriginalOfficerAddress.Item = oChFreformattedAddress.Country.ToString
                Else
                    'Here the Residential Address is 'Not the same as registered office', so we can not mark the director as 'REG'
                    'This is acceptable, as people don't have to use their REG address as thei Service address, even if they could
                    'So we can check this doesn't belong in 'REG' but we cannot check that it belongs in 'OTH'
                    oAR_Officer.OfficerAddressType = "OTH"
                End If
            Case Else : oAR_Officer.OfficerAddressType = "OTH"
        End Select


        With oAR_Officer
            .OfficerSource = FromCh
            .OfficerType = "Secretary"
            If Not oSecretaryPerson.Surname Is Nothing Then .OfficerName = oSecretaryPerson.Surname Else .OfficerName = ""
            If Not oSecretaryPerson.Forename Is Nothing Then .OfficerForename = oSecretaryPerson.Forename Else .OfficerForename = ""
            If Not oSecretaryPerson.OtherForenames Is Nothing Then .OfficerForename = .OfficerForename & oSecretaryPerson.OtherForenames
            If Not oSecretaryPerson.Title Is Nothing Then .OfficerTitle = oSecretaryPerson.Title Else .OfficerTitle = ""
            .OfficerIsCorporate = "FALSE"

            'Now the OfficerAddress
            If Not OriginalOfficerAddress Is Nothing Then
                'If the first object in the ServiceAddress is numeric (And not nothing) then the premise is actually just a number
                'And we should append the street to the premise as this will be the street number
                If IsNumeric(OriginalOfficerAddress.Premise) Then
                    OriginalOfficerAddress.Premise = OriginalOfficerAddress.Premise & " " & OriginalOfficerAddress.Street
                    OriginalOfficerAddress.Street = ""
                End If
                If OriginalOfficerAddress.Premise = "" Or String.IsNullOrEmpty(OriginalOfficerAddress.Premise) Then
                    OriginalOfficerAddress.Premise = OriginalOfficerAddress.Street
                    OriginalOfficerAddress.Street = ""
                End If
                If OriginalOfficerAddress.Thoroughfare <> "" Then
                    If OriginalOfficerAddress.Street.Length > 0 Then
                        OriginalOfficerAddress.Street = OriginalOfficerAddress.Street & " " & OriginalOfficerAddress.Thoroughfare
                    Else
                        OriginalOfficerAddress.Street = OriginalOfficerAddress.Thoroughfare
                    End If
                    OriginalOfficerAddress.Thoroughfare = ""
                End If

                If Not OriginalOfficerAddress.Premise Is Nothing Then .OfficerPremise = OriginalOfficerAddress.Premise Else .OfficerPremise = ""
                If Not OriginalOfficerAddress.Street Is Nothing Then .OfficerStreet = OriginalOfficerAddress.Street Else .OfficerStreet = ""
                If Not OriginalOfficerAddress.Thoroughfare Is Nothing Then .OfficerThoroughfare = OriginalOfficerAddress.Thoroughfare Else .OfficerThoroughfare = ""
                If Not .OfficerThoroughfare = "" Then
                    If .OfficerStreet.Length > 0 Then
                        .OfficerStreet = .OfficerStreet & " " & .OfficerThoroughfare
                    Else
                        .OfficerStreet = .OfficerThoroughfare
                    End If
                    .OfficerThoroughfare = ""
                End If
                If Not OriginalOfficerAddress.County Is Nothing Then .OfficerCounty = OriginalOfficerAddress.County Else .OfficerCounty = ""
                If Not OriginalOfficerAddress.Postcode Is Nothing Then .OfficerPostcode = OriginalOfficerAddress.Postcode Else .OfficerPostcode = ""
                If Not OriginalOfficerAddress.PostTown Is Nothing Then .OfficerPostTown = OriginalOfficerAddress.PostTown Else .OfficerPostTown = ""
                If Not OriginalOfficerAddress.PoBox Is Nothing Then .OfficerPoBox = OriginalOfficerAddress.PoBox Else .OfficerPoBox = ""
                If Not OriginalOfficerAddress.CareofName Is Nothing Then .OfficerCareOfName = OriginalOfficerAddress.CareofName Else .OfficerCareOfName = ""
                If Not OriginalOfficerAddress.CareofName Is Nothing Then .OfficerCareOfName = OriginalOfficerAddress.CareofName Else .OfficerCareOfName = ""
                Dim CountryCode As String = GetCountryDetails(OriginalOfficerAddress.Item)
                If Not CountryCode Is Nothing Then .OfficerCountry = CountryCode Else .OfficerCountry = ""
                If OriginalOfficerAddress.Equals(Me.FormatRegisteredOffice(Me.RegisteredOfficeAddress)) Then
                    Dim c As String = If(Not OriginalOfficerAddress.Item Is Nothing, General.Helpers.get_CountryCode(OriginalOfficerAddress.Item.ToString), "UNDEF")

                    If Not c Is Nothing Then
                        Select Case Not Nothing
                            Case c = General.Helpers.get_CountryCode(RegisteredOfficeAddress.Country.ToString) : .OfficerAddressType = "REG"
                            Case m_lstHomeNations.Contains(c) And m_lstHomeNations.Contains(RegisteredOfficeAddress.Country.ToString) : .OfficerAddressType = "REG"
                            Case Else : .OfficerAddressType = "OTH"
                        End Select
                    Else
                        .OfficerAddressType = "OTH"
                    End If
                Else
                    .OfficerAddressType = "OTH"
                End If
            End If

        End With
        Return oAR_Officer
    End Function

    Private Function Add_CorporateSecretary(ByVal oCorporateOfficerType As CorporateOfficerAppointmentType) As ClientManager_BLL.AR_Officer
        'Here a Corporate Secretary is being added to the Officer Database
        Dim oAR_Officer As New ClientManager_BLL.AR_Officer
        Dim oAddress As New CompanyAddressType
        ' Address must not be Nothing. Matching is on the exact runtime type, and the same object
        ' from the record is folded in place below.
        Select Case oCorporateOfficerType.Address.GetType()
            Case GetType(CompanyAddressType)
                oAddress = oCorporateOfficerType.Address
                'Ok, so if this is a CompanyAddressType, then it may or may not be a REG address type:
                'Note that in this version we store the OBFUSCATED secretary address, so if it matches a CompanyAddresType, all we
                'Can say is that if it matches the Registered Office then it is of type REG - otherwise it is OTH
                If oAddress.Equals(Me.RegisteredOfficeAddress) Then
                    Dim c As String = If(Not oAddress.Item Is Nothing, General.Helpers.get_CountryCode(oAddress.Item.ToString), "UNDEF")
                    If Not c Is Nothing Then
                        Select Case Not Nothing
                            Case c = General.Helpers.get_CountryCode(RegisteredOfficeAddress.Country.ToString) : oAR_Officer.OfficerAddressType = "REG"
                            Case m_lstHomeNations.Contains(c) And m_lstHomeNations.Contains(RegisteredOfficeAddress.Country.ToString) : oAR_Officer.OfficerAddressType = "REG"
                            Case Else : oAR_Officer.OfficerAddressType = "OTH"
                        End Select
                    End If
                Else
                    oAR_Officer.OfficerAddressType = "OTH"
                End If
            Case GetType(UKAddressType) : oAddress = oCorporateOfficerType.Address
            ' With a same-as-registered-office address, oAddress stays the blank object made
            ' above. The officer address fields end up empty and the country becomes "UNDEF", so
            ' only OfficerAddressType records the registered office.
            Case GetType(ServiceAddressTypeSameAsRegisteredOffice) : oAR_Officer.OfficerAddressType = "REG"
            ' An address type not listed above gives Nothing. GetListOfAR_Officer adds it to the
            ' list unchanged.
            Case Else : Return Nothing
        End Select

        Dim oEEAData As New EEA_Data
        oEEAData = GetEEA_Details(oCorporateOfficerType.CompanyIdentification)
        With oAR_Officer
            .OfficerGovLaw = oEEAData.OfficerLegalForm
            .OfficerSource = FromCh
            .OfficerType = "Corporate Secretary"
            .OfficerIsCorporate = "TRUE"
            If Not oCorporateOfficerType.CorporateName Is Nothing Then .OfficerCorporateName = oCorporateOfficerType.CorporateName Else .OfficerCorporateName = ""
            If Not oCorporateOfficerType.CorporateName Is Nothing Then .OfficerName = oCorporateOfficerType.CorporateName Else .OfficerName = ""
            If Not oEEAData.OfficerIsEEA Is Nothing Then .OfficerIsEEA = oEEAData.OfficerIsEEA Else .OfficerIsEEA = ""
            If Not oEEAData.OfficerPlaceOfReg Is Nothing Then .OfficerPlaceOfReg = oEEAData.OfficerPlaceOfReg Else .OfficerPlaceOfReg = ""
            ' Same padding rule as for corporate directors. For example, "1234567" registered in
            ' "England & Wales" becomes "01234567".
            If Not oEEAData.OfficerRegNo Is Nothing Then
                'Need to Pad Regisered number if if it is a 7 digit company number in England & Wales
                If oEEAData.OfficerPlaceOfReg IsNot Nothing AndAlso oEEAData.OfficerPlaceOfReg.Trim.ToLower = "england & wales" Then
                    If General.Helpers.IsInteger(oEEAData.OfficerRegNo) Then
                        If (oEEAData.OfficerRegNo.Length < 8) Then
                            oEEAData.OfficerRegNo = oEEAData.OfficerRegNo.PadLeft(8, "0"c)
                        End If
                    End If
                End If
                .OfficerRegNo = oEEAData.OfficerRegNo
            Else
                .OfficerRegNo = ""
            End If
            If Not oEEAData.OfficerLegalForm Is Nothing Then .OfficerLegalForm = oEEAData.OfficerLegalForm Else .OfficerLegalForm = ""
            If Not oEEAData.OfficerLegalForm Is Nothing Then .OfficerGovLaw = oEEAData.OfficerLegalForm Else .OfficerGovLaw = ""
            If IsNumeric(oAddress.Premise) Then
                oAddress.Premise = oAddress.Premise & " " & oAddress.Street
                oAddress.Street = ""
            End If
            If oAddress.Premise = "" Or String.IsNullOrEmpty(oAddress.Premise) Then
                oAddress.Premise = oAddress.Street
                oAddress.Street = ""
            End If
            If oAddress.Thoroughfare <> "" Then
                If oAddress.Street.Length > 0 Then
                    oAddress.Street = oAddress.Street & " " & oAddress.Thoroughfare
                Else
                    oAddress.Street = oAddress.Thoroughfare
                End If
                oAddress.Thoroughfare = ""
            End If

            If Not oAddress.Premise Is Nothing Then .OfficerPremise = oAddress.Premise Else .OfficerPremise = ""
            If Not oAddress.Street Is Nothing Then .OfficerStreet = oAddress.Street Else .OfficerStreet = ""
            If Not oAddress.Thoroughfare Is Nothing Then .OfficerThoroughfare = oAddress.Thoroughfare Else .OfficerThoroughfare = ""
            If Not .OfficerThoroughfare = "" Then
                If .OfficerStreet.Length > 0 Then
                    .OfficerStreet = .OfficerStreet & " " & .OfficerThoroughfare
                Else
                    .OfficerStreet = .OfficerThoroughfare
                End If
                .OfficerThoroughfare = ""
            End If
            If Not oAddress.County Is Nothing Then .OfficerCounty = oAddress.County Else .OfficerCounty = ""
            If Not oAddress.Postcode Is Nothing Then .OfficerPostcode = oAddress.Postcode Else .OfficerPostcode = ""
            If Not oAddress.PostTown Is Nothing Then .OfficerPostTown = oAddress.PostTown Else .OfficerPostTown = ""
            If Not oAddress.PoBox Is Nothing Then .OfficerPoBox = oAddress.PoBox Else .OfficerPoBox = ""
            If Not oAddress.CareofName Is Nothing Then .OfficerCareOfName = oAddress.CareofName Else .OfficerCareOfName = ""
            If Not oAddress.CareofName Is Nothing Then .OfficerCareOfName = oAddress.CareofName Else .OfficerCareOfName = ""
            Dim strCountry As String = GetCountryDetails(oAddress.Item)
            If Not strCountry Is Nothing Then .OfficerCountry = strCountry Else .OfficerCountry = ""
        End With
        Return oAR_Officer
    End Function

    ''' <summary>
    ''' AppDate becomes OfficerAppointed as given. The caller sets OfficerDesignatedInd afterwards.
    ''' </summary>
    Private Function Add_HumanLLP_Member(ByVal oMemberPerson As MemberTypePerson, ByVal AppDate As Date) As ClientManager_BLL.AR_Officer
        Dim oAR_Officer As New ClientManager_BLL.AR_Officer
        Dim OriginalOfficerAddress As New CompanyAddressType
        Dim oResidentialAddress As New ResidentialAddressType
        Dim oAbstractAddress As AddressBaseType = Nothing
        'Here we are potentially not storing the OBFUSCATED address:
        'Instead we are storing the REG address which is extracted from the Company Object procured earlier
        If oMemberPerson.ServiceAddress.Item.GetType() Is GetType(CompanyAddressType) Then
            OriginalOfficerAddress = CType(oMemberPerson.ServiceAddress.Item, CompanyAddressType)
        ElseIf oMemberPerson.ServiceAddress.Item.GetType() Is GetType(ServiceAddressTypeSameAsRegisteredOffice) Then
            If oMemberPerson.ServiceAddress.Item = ServiceAddressTypeSameAsRegisteredOffice.[true] Then
                'Here the Residential Address is the 'same as registered office', so we can mark it as REG
                oAR_Officer.OfficerAddressType = "REG"
                Dim oChFreformattedAddress As CHFilerClasses.UKAddressType
                oChFreformattedAddress = Me.FormatRegisteredOffice(Me.RegisteredOfficeAddress)
                OriginalOfficerAddress.CareofName = oChFreformattedAddress.CareofName
                OriginalOfficerAddress.County = oChFreformattedAddress.County
                OriginalOfficerAddress.PoBox = oChFreformattedAddress.PoBox
                OriginalOfficerAddress.Postcode = oChFreformattedAddress.Postcode
                OriginalOfficerAddress.PostTown = oChFreformattedAddress.PostTown
                OriginalOfficerAddress.Premise = oChFreformattedAddress.Premise
                OriginalOfficerAddress.Street = oChFreformattedAddress.Street
                OriginalOfficerAddress.Thoroughfare = oChFreformattedAddress.Thoroughfare
                ' Item holds the country as text, so GetCountryDetails returns it unchanged
                ' through its String branch rather than converting it with CountryCode.
                OriginalOfficerAddress.Item = oChFreformattedAddress.Country.ToString
            Else
                'Here the Residential Address is 'Not the same as registered office', so we can not mark the director as 'REG'
                'This is acceptable, as people don't have to use their REG address as thei Service address, even if they could
                'So we can check this doesn't belong in 'REG' but we cannot check that it belongs in 'OTH'
                oAR_Officer.OfficerAddressType = "OTH"
            End If

        End If
        ' ResidentialAddress must not be Nothing, or GetType throws.
        If oMemberPerson.ResidentialAddress.GetType() Is GetType(ResidentialAddressType) Then
            'We need to populate a temp object with the residential address, taken appropriately from the structure of the oSecretary object
            oResidentialAddress = oMemberPerson.ResidentialAddress
            'Populate a temporary residential address object from the oResidentialAddress
            If Not oResidentialAddress.Items Is Nothing Then
                For Each item As Object In oResidentialAddress.Items
                    'Note that in general here we are populating the ACTUAL residential with either:
                    'The actual Residential address if in object form
                    'The Registered Office if not, (as the actual value is not available) - This is somewhat academic, as the checking code 
                    'Only checks if the residential address is the Regsitered address, and if it is, adds it as 'REG', and if it's not add it as
                    'OTH
                    If item.GetType Is GetType(AddressBaseType) Then
                        oAbstractAddress = item
                    End If
                Next
                ' Any RES marked here is normally replaced by the REG or OTH decision below, which
                ' runs whenever a service address object exists.
                If OriginalOfficerAddress.Equals(oResidentialAddress) Then
                    oAR_Officer.OfficerAddressType = "RES"
                End If
            End If

        End If
        With oAR_Officer
            .OfficerSource = FromCh
            .OfficerAppointed = AppDate
            .OfficerType = "LLP Member"
            .OfficerIsCorporate = "FALSE"
            If Not oMemberPerson.Surname Is Nothing Then .OfficerName = oMemberPerson.Surname Else .OfficerName = ""
            If Not oMemberPerson.Forename Is Nothing Then .OfficerForename = oMemberPerson.Forename Else .OfficerForename = ""
            If Not oMemberPerson.OtherForenames Is Nothing Then .OfficerForename = .OfficerForename & oMemberPerson.OtherForenames
            If oMemberPerson.DOB <> Nothing Then .OfficerDOB = oMemberPerson.DOB Else .OfficerDOB = ""
            If Not oMemberPerson.Title Is Nothing Then .OfficerTitle = oMemberPerson.Title Else .OfficerTitle = ""

            'Now the OfficerAddress
            If Not OriginalOfficerAddress Is Nothing Then
                'If the first object in the ServiceAddress is numeric (And not nothing) then the premise is actually just a number
                'And we should append the street to the premise as this will be the street number
                If IsNumeric(OriginalOfficerAddress.Premise) Then
                    OriginalOfficerAddress.Premise = OriginalOfficerAddress.Premise & " " & OriginalOfficerAddress.Street
                    OriginalOfficerAddress.Street = ""
                End If
                If OriginalOfficerAddress.Premise = "" Or String.IsNullOrEmpty(OriginalOfficerAddress.Premise) Then
                    OriginalOfficerAddress.Premise = OriginalOfficerAddress.Street
                    OriginalOfficerAddress.Street = ""
                End If
                If OriginalOfficerAddress.Thoroughfare <> "" Then
                    If OriginalOfficerAddress.Street.Length > 0 Then
                        OriginalOfficerAddress.Street = OriginalOfficerAddress.Street & " " & OriginalOfficerAddress.Thoroughfare
                    Else
                        OriginalOfficerAddress.Street = OriginalOfficerAddress.Thoroughfare
                    End If
                    OriginalOfficerAddress.Thoroughfare = ""
                End If

                If Not OriginalOfficerAddress.Premise Is Nothing Then .OfficerPremise = OriginalOfficerAddress.Premise Else .OfficerPremise = ""
                If Not OriginalOfficerAddress.Street Is Nothing Then .OfficerStreet = OriginalOfficerAddress.Street Else .OfficerStreet = ""
                If Not OriginalOfficerAddress.Thoroughfare Is Nothing Then .OfficerThoroughfare = OriginalOfficerAddress.Thoroughfare Else .OfficerThoroughfare = ""
                If Not .OfficerThoroughfare = "" Then
                    If .OfficerStreet.Length > 0 Then
                        .OfficerStreet = .OfficerStreet & " " & .OfficerThoroughfare
                    Else
                        .OfficerStreet = .OfficerThoroughfare
                    End If
                    .OfficerThoroughfare = ""
                End If
                If Not OriginalOfficerAddress.County Is Nothing Then .OfficerCounty = OriginalOfficerAddress.County Else .OfficerCounty = ""
                If Not OriginalOfficerAddress.Postcode Is Nothing Then .OfficerPostcode = OriginalOfficerAddress.Postcode Else .OfficerPostcode = ""
                If Not OriginalOfficerAddress.PostTown Is Nothing Then .OfficerPostTown = OriginalOfficerAddress.PostTown Else .OfficerPostTown = ""
                If Not OriginalOfficerAddress.PoBox Is Nothing Then .OfficerPoBox = OriginalOfficerAddress.PoBox Else .OfficerPoBox = ""
                If Not OriginalOfficerAddress.CareofName Is Nothing Then .OfficerCareOfName = OriginalOfficerAddress.CareofName Else .OfficerCareOfName = ""
                If Not OriginalOfficerAddress.CareofName Is Nothing Then .OfficerCareOfName = OriginalOfficerAddress.CareofName Else .OfficerCareOfName = ""  'If it is the same as the reg office, then check if it is a 'REG' address

                Dim CountryCode As String = GetCountryDetails(OriginalOfficerAddress.Item)
                ' LLP members fall back to "UNDEF" here, where directors and secretaries fall back
                ' to an empty string.
                If Not CountryCode Is Nothing Then .OfficerCountry = CountryCode Else .OfficerCountry = "UNDEF"

                If OriginalOfficerAddress.Equals(Me.FormatRegisteredOffice(Me.RegisteredOfficeAddress)) Then
                    Dim c As String = If(Not OriginalOfficerAddress.Item Is Nothing, General.Helpers.get_CountryCode(OriginalOfficerAddress.Item.ToString), "UNDEF")

                    If Not c Is Nothing Then
                        Select Case Not Nothing
                            Case c = General.Helpers.get_CountryCode(RegisteredOfficeAddress.Country.ToString) : .OfficerAddressType = "REG"
                            Case m_lstHomeNations.Contains(c) And m_lstHomeNations.Contains(RegisteredOfficeAddress.Country.ToString) : .OfficerAddressType = "REG"
                            Case Else : .OfficerAddressType = "OTH"
                        End Select
                    End If
                Else
                    .OfficerAddressType = "OTH"
                End If
            End If

            'Now the OfficerResidentialAddress
            If Not oAbstractAddress Is Nothing Then
                If Not oAbstractAddress.Premise Is Nothing Then .ResidentialPremise = oAbstractAddress.Premise Else .ResidentialPremise = ""
                If Not oAbstractAddress.Street Is Nothing Then .ResidentialStreet = oAbstractAddress.Street Else .ResidentialStreet = ""
                If Not oAbstractAddress.Thoroughfare Is Nothing Then .ResidentialThoroughfare = oAbstractAddress.Thoroughfare Else .ResidentialThoroughfare = ""
                If Not oAbstractAddress.PostTown Is Nothing Then .ResidentialPostTown = oAbstractAddress.PostTown Else .ResidentialPostTown = ""
                If Not oAbstractAddress.Postcode Is Nothing Then .ResidentialPostcode = oAbstractAddress.Postcode Else .ResidentialPostcode = ""
                If Not oAbstractAddress.County Is Nothing Then .ResidentialCounty = oAbstractAddress.County Else .ResidentialCounty = ""
                If Not oAbstractAddress.Item Is Nothing Then .ResidentialCountry = General.Helpers.get_CountryCode(oAbstractAddress.Item.ToString) Else .ResidentialCountry = "UNDEF"
                'If the first object in the ServiceAddress is numeric (And not nothing) then the premise is actually just a number
                'And we should append the street to the premise as this will be the street number
                If IsNumeric(.ResidentialPremise) Then
                    .ResidentialPremise = .ResidentialPremise & " " & .ResidentialStreet
                    .ResidentialStreet = ""
                End If
                If .ResidentialPremise = "" Or String.IsNullOrEmpty(.ResidentialPremise) Then
                    .ResidentialPremise = .ResidentialStreet
                    .ResidentialStreet = ""
                End If
                If .ResidentialThoroughfare <> "" Then
                    If .ResidentialStreet.Length > 0 Then
                        .ResidentialStreet = .ResidentialStreet & " " & .ResidentialThoroughfare
                    Else
                        .ResidentialStreet = .ResidentialThoroughfare
                    End If
                    .ResidentialThoroughfare = ""
                End If
            End If

        End With
        Return oAR_Officer
    End Function

    ''' <summary>
    ''' The address and CompanyIdentification follow the same rules as Add_CorporateDirector. The
    ''' address is folded in place in the record.
    ''' </summary>
    Private Function Add_CorporateLLP_Member(ByVal oCorporateOfficerType As CorporateOfficerType) As ClientManager_BLL.AR_Officer
        'Here a Corporate LLP Member is being added to the Officer Database
        Dim oAR_Officer As New ClientManager_BLL.AR_Officer
        Dim oAddress As New CompanyAddressType
        oAddress = oCorporateOfficerType.Address
        Dim oEEAData As New EEA_Data
        oEEAData = GetEEA_Details(oCorporateOfficerType.CompanyIdentification)

        With oAR_Officer
            .OfficerGovLaw = oEEAData.OfficerLegalForm
            .OfficerSource = FromCh
            .OfficerType = "Corporate LLP Member"
            .OfficerIsCorporate = "TRUE"
            If Not oCorporateOfficerType.CorporateName Is Nothing Then .OfficerCorporateName = oCorporateOfficerType.CorporateName Else .OfficerCorporateName = ""
            If Not oCorporateOfficerType.CorporateName Is Nothing Then .OfficerName = oCorporateOfficerType.CorporateName Else .OfficerName = ""
            If Not oEEAData.OfficerIsEEA Is Nothing Then .OfficerIsEEA = oEEAData.OfficerIsEEA Else .OfficerIsEEA = ""
            If Not oEEAData.OfficerPlaceOfReg Is Nothing Then .OfficerPlaceOfReg = oEEAData.OfficerPlaceOfReg Else .OfficerPlaceOfReg = ""
            ' Same padding rule as for corporate directors. For example, "1234567" registered in
            ' "England & Wales" becomes "01234567".
            If Not oEEAData.OfficerRegNo Is Nothing Then
                'Need to Pad Regisered number if if it is a 7 digit company number in England & Wales
                If oEEAData.OfficerPlaceOfReg IsNot Nothing AndAlso oEEAData.OfficerPlaceOfReg.Trim.ToLower = "england & wales" Then
                    If General.Helpers.IsInteger(oEEAData.OfficerRegNo) Then
                        If (oEEAData.OfficerRegNo.Length < 8) Then
                            oEEAData.OfficerRegNo = oEEAData.OfficerRegNo.PadLeft(8, "0"c)
                        End If
                    End If
                End If
                .OfficerRegNo = oEEAData.OfficerRegNo
            Else
                .OfficerRegNo = ""
            End If
            If Not oEEAData.OfficerLegalForm Is Nothing Then .OfficerLegalForm = oEEAData.OfficerLegalForm Else .OfficerLegalForm = ""
            If Not oEEAData.OfficerLegalForm Is Nothing Then .OfficerGovLaw = oEEAData.OfficerLegalForm Else .OfficerGovLaw = ""
            If IsNumeric(oAddress.Premise) Then
                oAddress.Premise = oAddress.Premise & " " & oAddress.Street
                oAddress.Street = ""
            End If
            If oAddress.Premise = "" Or String.IsNullOrEmpty(oAddress.Premise) Then
                oAddress.Premise = oAddress.Street
                oAddress.Street = ""
            End If
            If oAddress.Thoroughfare <> "" Then
                If oAddress.Street.Length > 0 Then
                    oAddress.Street = oAddress.Street & " " & oAddress.Thoroughfare
                Else
                    oAddress.Street = oAddress.Thoroughfare
                End If
                oAddress.Thoroughfare = ""
            End If

            If Not oAddress.Premise Is Nothing Then .OfficerPremise = oAddress.Premise Else .OfficerPremise = ""
            If Not oAddress.Street Is Nothing Then .OfficerStreet = oAddress.Street Else .OfficerStreet = ""
            If Not oAddress.Thoroughfare Is Nothing Then .OfficerThoroughfare = oAddress.Thoroughfare Else .OfficerThoroughfare = ""
            If Not .OfficerThoroughfare = "" Then
                If .OfficerStreet.Length > 0 Then
                    .OfficerStreet = .OfficerStreet & " " & .OfficerThoroughfare
                Else
                    .OfficerStreet = .OfficerThoroughfare
                End If
                .OfficerThoroughfare = ""
            End If
            If Not oAddress.County Is Nothing Then .OfficerCounty = oAddress.County Else .OfficerCounty = ""
            If Not oAddress.Postcode Is Nothing Then .OfficerPostcode = oAddress.Postcode Else .OfficerPostcode = ""
            If Not oAddress.PostTown Is Nothing Then .OfficerPostTown = oAddress.PostTown Else .OfficerPostTown = ""
            If Not oAddress.PoBox Is Nothing Then .OfficerPoBox = oAddress.PoBox Else .OfficerPoBox = ""
            If Not oAddress.CareofName Is Nothing Then .OfficerCareOfName = oAddress.CareofName Else .OfficerCareOfName = ""
            If Not oAddress.CareofName Is Nothing Then .OfficerCareOfName = oAddress.CareofName Else .OfficerCareOfName = ""
            Dim strCountry As String = GetCountryDetails(oAddress.Item)
            If Not strCountry Is Nothing Then .OfficerCountry = strCountry Else .OfficerCountry = "UNDEF"
        End With

        Return oAR_Officer
    End Function

    ''' <summary>
    ''' Builds one shareholder record. The class and count are passed in because they belong to the
    ''' holding, not to the holder.
    ''' </summary>
    Private Function Add_Shareholder(ByVal oShareholder As CompanyDataShareholdingsShareholders, ByVal Numberheld_In As Integer, ByVal ShareClass_In As String) As ClientManager_BLL.AR_Shareholder
        '########-The following code populates the Name and Forename with the best vaues it can, but there is no guarantee the spare bits from the CH info will be 
        'accurarely represented in the Main name and Forenameparts of the AR_Director and AR_Secretary classes.
        'It COULD be that all we know for sure is that these values are pure natural language representations. Its usually a good assumption that the pure Surname will be
        'listed at the end of the names contained in the Corporate field (i.e. Company House store corporate (and usually human) names firstmiddlelast). This code
        ' is a crude attempt to read the odd shaped tree which represents director names housed by Companies House.
        'It is possible that better information will be rendered by testing on many more examples to try and represent all the weird and wonderful ways people
        'set up their corporate officers.
        '$$$$$$$$$ THE ONLY WAY TO BE SURE IS TO MAKE THESE FIELDS MANDATORY!!!!!!
        Dim oAR_Shareholder As New ClientManager_BLL.AR_Shareholder
        Dim strName As String = ""
        Dim strForename As String = ""
        ' strName and strForename start as "", so a name with no Surname, CorporateName or
        ' Forename item gives empty strings.
        GetShareholderName(oShareholder.Name, strName, strForename)
        With oAR_Shareholder
            .ShareholderSource = FromCh
            'Type has to be 'shareholder'
            If Not ShareClass_In Is Nothing Then .ShareClass = ShareClass_In Else .ShareClass = ""
            If Not Numberheld_In = Nothing Then .NumberHeld = Numberheld_In Else .NumberHeld = 0
            ' ProperCase upper-cases the first letter of each word and lower-cases the rest. For
            ' example, "JOHN PAUL" becomes "John Paul".
            If Not strName Is Nothing Then .ShareholderName = StrConv(strName, VbStrConv.ProperCase) Else .ShareholderName = ""
            If Not strForename Is Nothing Then .ShareholderForename = StrConv(strForename, VbStrConv.ProperCase) Else .ShareholderForename = ""
            ' Only the raw address parts are copied, with no premise or street folding. Without an
            ' Address, the shareholder address fields are left unset.
            If Not oShareholder.Address Is Nothing Then
                If Not oShareholder.Address.Premise Is Nothing Then .ShareholderPremise = oShareholder.Address.Premise Else .ShareholderPremise = ""
                Dim strCountry As String = GetCountryDetails(oShareholder.Address.Item)
                If Not strCountry Is Nothing Then .ShareholderCountry = strCountry Else .ShareholderCountry = ""
                If Not oShareholder.Address.Street Is Nothing Then .ShareholderStreet = oShareholder.Address.Street Else .ShareholderStreet = ""
                If Not oShareholder.Address.County Is Nothing Then .ShareholderCounty = oShareholder.Address.County Else .ShareholderCounty = ""
                If Not oShareholder.Address.Postcode Is Nothing Then .ShareholderPostcode = oShareholder.Address.Postcode Else .ShareholderPostcode = ""
                If Not oShareholder.Address.PostTown Is Nothing Then .ShareholderPostTown = oShareholder.Address.PostTown Else .ShareholderPostTown = ""
                If Not oShareholder.Address.Thoroughfare Is Nothing Then .ShareholderThoroughfare = oShareholder.Address.Thoroughfare Else .ShareholderThoroughfare = ""
            End If
        End With
        Return oAR_Shareholder
    End Function

    ''' <summary>
    ''' Returns Nothing when there are no officers. Each recognised director, secretary or LLP
    ''' member yields one entry, and Nothing elements are skipped.
    ''' </summary>
    Public Function GetListOfAR_Officer() As List(Of ClientManager_BLL.AR_Officer)
        'The purpose of this method is to convert the CH list of sections into 2 separate PM data elements. The distinction between Members and Directors is important.
        'We are making basic assumption about the status of particular individuals passed from CH. For instance we assume all Members are residents
        'and that all secretaries will have previously been directors. We are not making assumptions about Former officers (ended directors and secretaries)
        'Details of previous and co-optees are discarded.
        'It is TOTALLY important to get the exact documentation behind these assumptions.
        If Officers Is Nothing Then Return Nothing
        Dim ls_Officers As New List(Of ClientManager_BLL.AR_Officer)
        Dim j As Integer = 0
        ' The output keeps the order of Officers. j advances for every element, including Nothing,
        ' so Officers(j) is always the current Officer.
        For Each Officer As Object In Officers
            If Officer IsNot Nothing Then
                If TypeOf (Officer) Is DirectorReturnTypeApp Then
                    'Type is a Director
                    'So, type is not a Person! We can NOT make this assumption and so the field is returned as a DirectorReturnType App with a CHOICE of either a director 
                    'or a Corporate Director.
                    'If it is a DirectorAppointment then it should either have an individual Director or a CorporateSecretary in it, which of these it is can be found
                    'By running the script below
                    'Here we are assuming a Director is a Person with Isitem = PersonReturnType
                    Dim oDirector As DirectorReturnTypeApp = CType(Officers(j), DirectorReturnTypeApp)
                    'Now we need to know if this is an individual or a corporate director.
                    If TypeOf (oDirector.Item) Is DirectorPersonType Then
                        'Here this type is an individual,
                        Dim oDirectoritem As DirectorPersonType = CType(oDirector.Item, DirectorPersonType)
                        ' CType after CObj is a runtime cast. It succeeds only when the item
                        ' really is a DirectorPersonTypeDL or a type derived from it; otherwise it
                        ' throws InvalidCastException.
                        ls_Officers.Add(Add_HumanDirector(CType(CObj(oDirectoritem), DirectorPersonTypeDL)))
                    End If
                    If TypeOf (oDirector.Item) Is CorporateOfficerType Then
                        'Here the type is a CorporateOfficerType
                        'Here this type is a corporate officer
                        Dim oDirectoritem As CorporateOfficerType = CType(oDirector.Item, CorporateOfficerType)
                        ls_Officers.Add(Add_CorporateDirector(oDirectoritem))
                    End If
                    ' This writes to the last list entry, so it relies on one of the two branches
                    ' above having just added this director.
                    If oDirector.AppointmentDate <> Nothing Then ls_Officers(ls_Officers.Count - 1).OfficerAppointed = oDirector.AppointmentDate
                End If
                If TypeOf (Officer) Is SecretaryAppointmentTypeapp Then
                    'Type is a Secretary
                    'So, type is not a Person! We can NOT make this assumption and so the field is returned as a DirectorReturnType App with a CHOICE of either a director 
                    'or a Corporate Director.
                    'If it is a DirectorAppointment then it should either have an individual Director or a CorporateSecretary in it, which of these it is can be found
                    'By running the script below
                    'Here we are assuming a Director is a Person with Isitem = PersonReturnType
                    Dim oSecretary As SecretaryAppointmentTypeapp = CType(Officers(j), SecretaryAppointmentTypeapp)
                    'Now we need to know if this is an individual or a corporate director.
                    If TypeOf (oSecretary.Item) Is SecretaryAppointmentTypePerson Then
                        'Here this type is an individual,
                        Dim oSecretaryPerson As SecretaryAppointmentTypePerson = CType(oSecretary.Item, SecretaryAppointmentTypePerson)
                        ls_Officers.Add(Add_HumanSecretary(oSecretaryPerson))
                        If oSecretary.AppointmentDate <> Nothing Then ls_Officers(ls_Officers.Count - 1).OfficerAppointed = oSecretary.AppointmentDate
                    End If
                    If TypeOf (oSecretary.Item) Is CorporateOfficerAppointmentType Then
                        'Here the type is a CorporateOfficerType
                        'Here this type is a corporate officer
                        Dim oSecretarycorp As CorporateOfficerAppointmentType = CType(oSecretary.Item, CorporateOfficerAppointmentType)
                        ls_Officers.Add(Add_CorporateSecretary(oSecretarycorp))
                    End If
                    If oSecretary.AppointmentDate <> Nothing Then ls_Officers(ls_Officers.Count - 1).OfficerAppointed = oSecretary.AppointmentDate
                End If
                If TypeOf (Officer) Is MemberType Then
                    'Here the type of Officer is a Member
                    Dim oLLP_Member As MemberType = CType(Officers(j), MemberType)
                    If TypeOf (oLLP_Member.Item) Is MemberTypePerson Then
                        'Here this type is an individual,
                        Dim oLLP_MemberPerson As MemberTypePerson = CType(oLLP_Member.Item, MemberTypePerson)
                        ' AppointmentDate is passed as is. An unset date arrives as the default
                        ' Date value.
                        Dim AR_Officer As AR_Officer = Add_HumanLLP_Member(oLLP_MemberPerson, oLLP_Member.AppointmentDate)
                        AR_Officer.OfficerDesignatedInd = oLLP_Member.DesignatedInd
                        ls_Officers.Add(AR_Officer)
                    End If
                    If TypeOf (oLLP_Member.Item) Is CorporateOfficerType Then
                        'Here the type is a CorporateOfficerType
                        'Here this type is a corporate officer
                        Dim oLLP_MemberCorporateOfficerType As CorporateOfficerType = CType(oLLP_Member.Item, CorporateOfficerType)
                        Dim AR_Officer As AR_Officer = Add_CorporateLLP_Member(oLLP_MemberCorporateOfficerType)
                        AR_Officer.OfficerDesignatedInd = oLLP_Member.DesignatedInd
                        ls_Officers.Add(AR_Officer)
                    End If
                End If
            End If
            j += 1
        Next
        Return ls_Officers
 
    End Function

    ''' <summary>
    ''' Returns Nothing when there are no shareholdings. Otherwise it gives one record per holder
    ''' per holding, in input order, and skips Nothing holdings.
    ''' </summary>
    Public Function GetListOfAR_Shareholder() As List(Of ClientManager_BLL.AR_Shareholder)
        If Shareholdings Is Nothing Then Return Nothing
        Dim ls_AR_Shareholder As New List(Of ClientManager_BLL.AR_Shareholder)
        Dim j As Integer = 0
        For Each Shareholding As CompanyDataShareholdings In Shareholdings
            If Shareholding IsNot Nothing Then
                Dim oShareholding As New CompanyDataShareholdings
                oShareholding = Shareholdings(j)
                ' NumberHeld is converted with CInt. A fractional value rounds to the nearest
                ' integer, with halves going to even, and a value above Integer.MaxValue throws
                ' OverflowException.
                AddShareholders(oShareholding.Shareholders, CInt(oShareholding.NumberHeld), oShareholding.ShareClass, ls_AR_Shareholder)
            End If
            j += 1
        Next

        Return ls_AR_Shareholder

    End Function
    Public Function GetListOfSHareholding() As List(Of ClientManager_BLL.clsShareData)
        If Shareholdings Is Nothing Then Return Nothing
        Dim lstSharesFromPMG As New List(Of CompanyDataShareholdings)
        Dim j As Integer = 0
        For Each Shareholding As CompanyDataShareholdings In Shareholdings
            If Shareholding IsNot Nothing Then
                lstSharesFromPMG.Add(CType(Shareholding, CompanyDataShareholdings))
            End If
            j += 1
        Next
    End Function
#Region "Add shareholders to the Main Register of shareholders and allotment register."
    'Now add shareholder to the main register of shareholders
    Private Sub AddShareholders(ByVal oShareHolders As CompanyDataShareholdingsShareholders(), ByVal Numberheld_In As Integer, ByVal ShareClass_In As String, _
ByRef ls_AR_Shareholder As List(Of ClientManager_BLL.AR_Shareholder))
        ' Every joint holder gets the full NumberHeld of the holding. For example, 100 shares held
        ' by two holders produce two records of 100 each. oShareHolders must not be Nothing.
        For Each oShareholder As CompanyDataShareholdingsShareholders In oShareHolders
            ls_AR_Shareholder.Add(Add_Shareholder(oShareholder, Numberheld_In, ShareClass_In))
        Next
        Return
    End Sub

#End Region
#End Region


#End Region


#Region "Generate to CHFilerClasses"

    Public Sub GetShareholderName(ByVal Name_In As CompanyDataShareholdingsShareholdersName, ByRef MainName_Out As String, ByRef Forename_Out As String)
        With Name_In
            'Email MD16 quote about shareholder names "" If set the multiple shareholders are treated as joint holders of these shares"
            'In other words anyone listed their MUST own their entire shareholding - on their own unless stated otherwise as a joint holding. 

            'So there should be a field in the AR_Shareholder class for 'joint' holder (amending this slightly brings the rest f the code up to date with the
            'EasyfFiling AR_shareholder values) - ShareholderJointHolder_Forename??
            'So, if there are two or more shareholders with only ONE ITEM IN ITEMELEMENTNAME, they should be assumed to be halves - (FUTURE PROOF - unless told otherwise)
            For i As Integer = 0 To Name_In.ItemsElementName.Length - 1 Step 1
                If Name_In.ItemsElementName(i) = CHFilerClasses.ItemsChoiceType2.Forename Then
                    Forename_Out = Name_In.Items(i).ToString()
                Else
                    If Name_In.ItemsElementName(i) = CHFilerClasses.ItemsChoiceType2.Surname Then
                        ' Surname and CorporateName both write MainName_Out, so whichever appears
                        ' last in the arrays wins. A repeated Forename also keeps only the last
                        ' value.
                        MainName_Out = Name_In.Items(i).ToString()
                    Else
                        If Name_In.ItemsElementName(i) = CHFilerClasses.ItemsChoiceType2.CorporateName Then
                            'Must be corporate name
                            'It seems that this isn't returned when the company is a corporate shareholder, but instead we need to test the type of shareholder
                            MainName_Out = Name_In.Items(i).ToString()
                        End If
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' oCompanyIdentification_In and its Item must not be Nothing. Non-EEA fills all four fields.
    ''' EEA forces LegalForm and GovLaw to "". Any other Item type leaves the EEA_Data fields unset.
    ''' OfficerIsEEA is the text "TRUE" or "FALSE", not a Boolean.
    ''' </summary>
    Public Function GetEEA_Details(ByVal oCompanyIdentification_In As CompanyIdentification) As EEA_Data
        Dim EEA_Details As New EEA_Data
        Dim oItemType As Type = oCompanyIdentification_In.Item.GetType()
        If oItemType = GetType(CompanyIdentificationNonEEA) Then
            Dim oCompanyIDNon As New CompanyIdentificationNonEEA
            oCompanyIDNon = CType(oCompanyIdentification_In.Item, CompanyIdentificationNonEEA)
            EEA_Details.OfficerIsEEA = "FALSE"
            If Not oCompanyIDNon.RegistrationNumber Is Nothing Then EEA_Details.OfficerRegNo = oCompanyIDNon.RegistrationNumber Else EEA_Details.OfficerRegNo = ""
            If Not oCompanyIDNon.PlaceRegistered Is Nothing Then EEA_Details.OfficerPlaceOfReg = oCompanyIDNon.PlaceRegistered Else EEA_Details.OfficerPlaceOfReg = ""
            If Not oCompanyIDNon.LegalForm Is Nothing Then EEA_Details.OfficerLegalForm = oCompanyIDNon.LegalForm Else EEA_Details.OfficerLegalForm = ""
            If Not oCompanyIDNon.LawGoverned Is Nothing Then EEA_Details.OfficerGovLaw = oCompanyIDNon.LawGoverned Else EEA_Details.OfficerGovLaw = ""
            oCompanyIDNon = Nothing
        Else
            If oItemType = GetType(CompanyIdentificationEEA) Then
                Dim oCompanyIDEEA As New CompanyIdentificationEEA
                oCompanyIDEEA = CType(oCompanyIdentification_In.Item, CompanyIdentificationEEA)
                EEA_Details.OfficerIsEEA = "TRUE"
                If Not oCompanyIDEEA.RegistrationNumber Is Nothing Then EEA_Details.OfficerRegNo = oCompanyIDEEA.RegistrationNumber Else EEA_Details.OfficerRegNo = ""
                If Not oCompanyIDEEA.PlaceRegistered Is Nothing Then EEA_Details.OfficerPlaceOfReg = oCompanyIDEEA.PlaceRegistered Else EEA_Details.OfficerPlaceOfReg = ""
                EEA_Details.OfficerLegalForm = ""
                EEA_Details.OfficerGovLaw = ""
                oCompanyIDEEA = Nothing
            End If
        End If
        Return EEA_Details
    End Function

    ''' <summary>
    ''' o_in.item is late bound, so o_in may be any object with an item member. Nothing gives "". A
    ''' same-as-registered-office item gives RegOfficeText whatever its value.
    ''' </summary>
    Public Function GetServiceAddressDetails(ByVal o_in As Object) As String
        Dim strOut As String = ""
        If o_in Is Nothing Then Return strOut
        Dim itemtype As Type = o_in.item.GetType()
        If itemtype Is GetType(CompanyAddressType) Then
            Dim oAddress As New CompanyAddressType
            oAddress = CType(o_in.item, CompanyAddressType)
            ' Parts are joined with single spaces, in the order care-of, premise, thoroughfare,
            ' street. Empty parts leave double spaces inside the string, and only the ends are
            ' trimmed.
            strOut = oAddress.CareofName & " " & _
                    oAddress.Premise & " " & _
                    oAddress.Thoroughfare & " " & _
                    oAddress.Street & " " & _
                    oAddress.PostTown & " " & _
                    oAddress.Postcode & " " & _
                    oAddress.County & " " & _
                    GetCountryDetails(oAddress.Item) & " " & _
                    oAddress.PoBox
            oAddress = Nothing
        ElseIf itemtype Is GetType(ServiceAddressTypeSameAsRegisteredOffice) Then
            ' The flag value is not checked here, so a false flag also gives RegOfficeText.
            strOut = General.CustomerGlobal.RegOfficeText
        Else
            strOut = "Invalid Type:" & o_in.Item.GetType.Name.ToString
        End If
        Return strOut.Trim
    End Function

    ''' <summary>
    ''' Nothing gives "UNDEF". An AddressBaseTypeCountry value goes through CountryCode using its
    ''' name. A String is returned as it is, with no conversion.
    ''' </summary>
    Public Function GetCountryDetails(ByVal o_in As Object) As String
        Dim strOut As String = ""
        If o_in Is Nothing Then Return "UNDEF"
        Dim itemtype As Type = o_in.GetType()
        If itemtype Is GetType(AddressBaseTypeCountry) Then
            strOut = General.Helpers.get_CountryCode(o_in.ToString)
        ElseIf itemtype Is GetType(String) Then
            strOut = CType(o_in, String)
        Else
            strOut = "Invalid Type:" & o_in.Item.GetType.Name.ToString
        End If
        Return strOut
    End Function

#End Region

End Class
End Namespace
