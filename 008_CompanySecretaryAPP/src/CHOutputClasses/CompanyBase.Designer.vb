Namespace CHOutputClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlRootAttribute("RegAddress", [Namespace]:="", IsNullable:=False)> _
    Public Class RegAddressType

        Private careOfNameField As String

        Private pOBoxField As String

        Private addressLineField() As String

        Public Property CareOfName() As String
            Get
                Return Me.careOfNameField
            End Get
            Set(ByVal value As String)
                Me.careOfNameField = value
            End Set
        End Property

        Public Property POBox() As String
            Get
                Return Me.pOBoxField
            End Get
            Set(ByVal value As String)
                Me.pOBoxField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("AddressLine")> _
        Public Property AddressLine() As String()
            Get
                Return Me.addressLineField
            End Get
            Set(ByVal value As String())
                Me.addressLineField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlRootAttribute("DuplicateOfficerSearchItem", [Namespace]:="", IsNullable:=False)> _
   Public Class OfficerSearchItemBase

        Private titleField As String

        Private surnameField As String

        Private forenameField As String

        Private dOBField As Date

        Private postTownField As String

        Private postcodeField As String

        Private countryOfResidenceField As String

        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property Surname() As String
            Get
                Return Me.surnameField
            End Get
            Set(ByVal value As String)
                Me.surnameField = value
            End Set
        End Property

        Public Property Forename() As String
            Get
                Return Me.forenameField
            End Get
            Set(ByVal value As String)
                Me.forenameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property DOB() As Date
            Get
                Return Me.dOBField
            End Get
            Set(ByVal value As Date)
                Me.dOBField = value
            End Set
        End Property

        Public Property PostTown() As String
            Get
                Return Me.postTownField
            End Get
            Set(ByVal value As String)
                Me.postTownField = value
            End Set
        End Property

        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(ByVal value As String)
                Me.postcodeField = value
            End Set
        End Property

        Public Property CountryOfResidence() As String
            Get
                Return Me.countryOfResidenceField
            End Get
            Set(ByVal value As String)
                Me.countryOfResidenceField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlRootAttribute("CoSearchItem", [Namespace]:="", IsNullable:=False)> _
    Public Class CoSearchCPLXType

        Private companyNameField As String

        Private companyNumberField As String

        Private dataSetField As DataSet

        Private companyIndexStatusField As CompanyIndexStatus

        Private companyIndexStatusFieldSpecified As Boolean

        Private companyDateField As Date

        Private companyDateFieldSpecified As Boolean

        Private searchMatchField As SearchMatch

        Private searchMatchFieldSpecified As Boolean

        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set(ByVal value As String)
                Me.companyNameField = value
            End Set
        End Property

        Public Property CompanyNumber() As String
            Get
                Return Me.companyNumberField
            End Get
            Set(ByVal value As String)
                Me.companyNumberField = value
            End Set
        End Property

        Public Property DataSet() As DataSet
            Get
                Return Me.dataSetField
            End Get
            Set(ByVal value As DataSet)
                Me.dataSetField = value
            End Set
        End Property

        Public Property CompanyIndexStatus() As CompanyIndexStatus
            Get
                Return Me.companyIndexStatusField
            End Get
            Set(ByVal value As CompanyIndexStatus)
                Me.companyIndexStatusField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CompanyIndexStatusSpecified() As Boolean
            Get
                Return Me.companyIndexStatusFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.companyIndexStatusFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property CompanyDate() As Date
            Get
                Return Me.companyDateField
            End Get
            Set(ByVal value As Date)
                Me.companyDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CompanyDateSpecified() As Boolean
            Get
                Return Me.companyDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.companyDateFieldSpecified = value
            End Set
        End Property

        Public Property SearchMatch() As SearchMatch
            Get
                Return Me.searchMatchField
            End Get
            Set(ByVal value As SearchMatch)
                Me.searchMatchField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SearchMatchSpecified() As Boolean
            Get
                Return Me.searchMatchFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.searchMatchFieldSpecified = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlRootAttribute("Person", [Namespace]:="", IsNullable:=False)> _
    Public Class PersonType

        Private corporateIndicatorField As Boolean

        Private corporateIndicatorFieldSpecified As Boolean

        Private forenameField() As String

        Private surnameField As String

        Private titleField As String

        Private dOBField As Date

        Private dOBFieldSpecified As Boolean

        Private nationalityField As String

        Private countryOfResidenceField As String

        Private personAddressField As PersonAddrType

        Public Property CorporateIndicator() As Boolean
            Get
                Return Me.corporateIndicatorField
            End Get
            Set(ByVal value As Boolean)
                Me.corporateIndicatorField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CorporateIndicatorSpecified() As Boolean
            Get
                Return Me.corporateIndicatorFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.corporateIndicatorFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Forename")> _
        Public Property Forename() As String()
            Get
                Return Me.forenameField
            End Get
            Set(ByVal value As String())
                Me.forenameField = value
            End Set
        End Property

        Public Property Surname() As String
            Get
                Return Me.surnameField
            End Get
            Set(ByVal value As String)
                Me.surnameField = value
            End Set
        End Property

        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property DOB() As Date
            Get
                Return Me.dOBField
            End Get
            Set(ByVal value As Date)
                Me.dOBField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DOBSpecified() As Boolean
            Get
                Return Me.dOBFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.dOBFieldSpecified = value
            End Set
        End Property

        Public Property Nationality() As String
            Get
                Return Me.nationalityField
            End Get
            Set(ByVal value As String)
                Me.nationalityField = value
            End Set
        End Property

        Public Property CountryOfResidence() As String
            Get
                Return Me.countryOfResidenceField
            End Get
            Set(ByVal value As String)
                Me.countryOfResidenceField = value
            End Set
        End Property

        Public Property PersonAddress() As PersonAddrType
            Get
                Return Me.personAddressField
            End Get
            Set(ByVal value As PersonAddrType)
                Me.personAddressField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlRootAttribute("PersonAddress", [Namespace]:="", IsNullable:=False)> _
    Public Class PersonAddrType

        Private careOfNameField As String

        Private pOBoxField As String

        Private addressLineField() As String

        Private postTownField As String

        Private countyField As String

        Private countryField As String

        Private postcodeField As String

        Public Property CareOfName() As String
            Get
                Return Me.careOfNameField
            End Get
            Set(ByVal value As String)
                Me.careOfNameField = value
            End Set
        End Property

        Public Property POBox() As String
            Get
                Return Me.pOBoxField
            End Get
            Set(ByVal value As String)
                Me.pOBoxField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("AddressLine")> _
        Public Property AddressLine() As String()
            Get
                Return Me.addressLineField
            End Get
            Set(ByVal value As String())
                Me.addressLineField = value
            End Set
        End Property

        Public Property PostTown() As String
            Get
                Return Me.postTownField
            End Get
            Set(ByVal value As String)
                Me.postTownField = value
            End Set
        End Property

        Public Property County() As String
            Get
                Return Me.countyField
            End Get
            Set(ByVal value As String)
                Me.countyField = value
            End Set
        End Property

        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set(ByVal value As String)
                Me.countryField = value
            End Set
        End Property

        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(ByVal value As String)
                Me.postcodeField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlRootAttribute("PreviousNames", [Namespace]:="", IsNullable:=False)> _
    Public Class PreviousNamesType

        Private cONDateField As Date

        Private companyNameField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property CONDate() As Date
            Get
                Return Me.cONDateField
            End Get
            Set(ByVal value As Date)
                Me.cONDateField = value
            End Set
        End Property

        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set(ByVal value As String)
                Me.companyNameField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlRootAttribute("SICCodes", [Namespace]:="", IsNullable:=False)> _
    Public Class SicCodesType

        Private sicTextField() As String

        <System.Xml.Serialization.XmlElementAttribute("SicText")> _
        Public Property SicText() As String()
            Get
                Return Me.sicTextField
            End Get
            Set(ByVal value As String())
                Me.sicTextField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class CompanyDetailsReturns

        Private nextDueDateField As Date

        Private nextDueDateFieldSpecified As Boolean

        Private overdueField As Overdue

        Private lastMadeUpDateField As Date

        Private lastMadeUpDateFieldSpecified As Boolean

        Private documentAvailableField As Boolean

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property NextDueDate() As Date
            Get
                Return Me.nextDueDateField
            End Get
            Set(ByVal value As Date)
                Me.nextDueDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NextDueDateSpecified() As Boolean
            Get
                Return Me.nextDueDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.nextDueDateFieldSpecified = value
            End Set
        End Property

        Public Property Overdue() As Overdue
            Get
                Return Me.overdueField
            End Get
            Set(ByVal value As Overdue)
                Me.overdueField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property LastMadeUpDate() As Date
            Get
                Return Me.lastMadeUpDateField
            End Get
            Set(ByVal value As Date)
                Me.lastMadeUpDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LastMadeUpDateSpecified() As Boolean
            Get
                Return Me.lastMadeUpDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.lastMadeUpDateFieldSpecified = value
            End Set
        End Property

        Public Property DocumentAvailable() As Boolean
            Get
                Return Me.documentAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.documentAvailableField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class CompanyDetailsMortgages

        Private mortgageIndField As MortgageInd

        Private numMortChargesField As String

        Private numMortOutstandingField As String

        Private numMortPartSatisfiedField As String

        Private numMortSatisfiedField As String

        Public Property MortgageInd() As MortgageInd
            Get
                Return Me.mortgageIndField
            End Get
            Set(ByVal value As MortgageInd)
                Me.mortgageIndField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property NumMortCharges() As String
            Get
                Return Me.numMortChargesField
            End Get
            Set(ByVal value As String)
                Me.numMortChargesField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property NumMortOutstanding() As String
            Get
                Return Me.numMortOutstandingField
            End Get
            Set(ByVal value As String)
                Me.numMortOutstandingField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property NumMortPartSatisfied() As String
            Get
                Return Me.numMortPartSatisfiedField
            End Get
            Set(ByVal value As String)
                Me.numMortPartSatisfiedField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property NumMortSatisfied() As String
            Get
                Return Me.numMortSatisfiedField
            End Get
            Set(ByVal value As String)
                Me.numMortSatisfiedField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class CompanyDetailsLimitedPartnerships

        Private numGenPartnersField As String

        Private numLimPartnersField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property NumGenPartners() As String
            Get
                Return Me.numGenPartnersField
            End Get
            Set(ByVal value As String)
                Me.numGenPartnersField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
        Public Property NumLimPartners() As String
            Get
                Return Me.numLimPartnersField
            End Get
            Set(ByVal value As String)
                Me.numLimPartnersField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
    System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
    Public Class OfficerSearchItem
        Inherits OfficerSearchItemBase

        Private personIDField As String

        Private searchMatchField As SearchMatch

        Private searchMatchFieldSpecified As Boolean

        Private duplicateOfficersField() As OfficerSearchItemBase

        Public Property PersonID() As String
            Get
                Return Me.personIDField
            End Get
            Set(ByVal value As String)
                Me.personIDField = value
            End Set
        End Property

        Public Property SearchMatch() As SearchMatch
            Get
                Return Me.searchMatchField
            End Get
            Set(ByVal value As SearchMatch)
                Me.searchMatchField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SearchMatchSpecified() As Boolean
            Get
                Return Me.searchMatchFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.searchMatchFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("DuplicateOfficerSearchItem", IsNullable:=False)> _
        Public Property DuplicateOfficers() As OfficerSearchItemBase()
            Get
                Return Me.duplicateOfficersField
            End Get
            Set(ByVal value As OfficerSearchItemBase())
                Me.duplicateOfficersField = value
            End Set
        End Property
    End Class
End Namespace
