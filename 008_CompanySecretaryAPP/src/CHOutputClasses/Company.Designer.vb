Namespace CHOutputClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
    Public Class CompanyDetails

        Private companyNameField As String

        Private companyNumberField As String

        Private hasInconsistenciesField As Boolean

        Private hasInconsistenciesFieldSpecified As Boolean

        Private regAddressField As RegAddressType

        Private companyCategoryField As String

        Private companyStatusField As String

        Private countryOfOriginField As String

        Private registrationDateField As Date

        Private registrationDateFieldSpecified As Boolean

        Private regDateTypeField As Object

        Private dissolutionDateField As Date

        Private dissolutionDateFieldSpecified As Boolean

        Private incorporationDateField As Date

        Private incorporationDateFieldSpecified As Boolean

        Private closureDateField As Date

        Private closureDateFieldSpecified As Boolean

        Private previousNamesField() As PreviousNamesType

        Private accountsField As CompanyDetailsAccounts

        Private returnsField As CompanyDetailsReturns

        Private mortgagesField As CompanyDetailsMortgages

        Private sICCodesField As SicCodesType

        Private lastFullMemDateField As Date

        Private lastFullMemDateFieldSpecified As Boolean

        Private lastBulkShareDateField As Date

        Private lastBulkShareDateFieldSpecified As Boolean

        Private weededDateField As Date

        Private weededDateFieldSpecified As Boolean

        Private hasUKestablishmentField As Boolean

        Private hasAppointmentsField As Boolean

        Private inLiquidationField As Boolean

        Private limitedPartnershipsField As CompanyDetailsLimitedPartnerships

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

        Public Property HasInconsistencies() As Boolean
            Get
                Return Me.hasInconsistenciesField
            End Get
            Set(ByVal value As Boolean)
                Me.hasInconsistenciesField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property HasInconsistenciesSpecified() As Boolean
            Get
                Return Me.hasInconsistenciesFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.hasInconsistenciesFieldSpecified = value
            End Set
        End Property

        Public Property RegAddress() As RegAddressType
            Get
                Return Me.regAddressField
            End Get
            Set(ByVal value As RegAddressType)
                Me.regAddressField = value
            End Set
        End Property

        Public Property CompanyCategory() As String
            Get
                Return Me.companyCategoryField
            End Get
            Set(ByVal value As String)
                Me.companyCategoryField = value
            End Set
        End Property

        Public Property CompanyStatus() As String
            Get
                Return Me.companyStatusField
            End Get
            Set(ByVal value As String)
                Me.companyStatusField = value
            End Set
        End Property

        Public Property CountryOfOrigin() As String
            Get
                Return Me.countryOfOriginField
            End Get
            Set(ByVal value As String)
                Me.countryOfOriginField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property RegistrationDate() As Date
            Get
                Return Me.registrationDateField
            End Get
            Set(ByVal value As Date)
                Me.registrationDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RegistrationDateSpecified() As Boolean
            Get
                Return Me.registrationDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.registrationDateFieldSpecified = value
            End Set
        End Property

        Public Property RegDateType() As Object
            Get
                Return Me.regDateTypeField
            End Get
            Set(ByVal value As Object)
                Me.regDateTypeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property DissolutionDate() As Date
            Get
                Return Me.dissolutionDateField
            End Get
            Set(ByVal value As Date)
                Me.dissolutionDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DissolutionDateSpecified() As Boolean
            Get
                Return Me.dissolutionDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.dissolutionDateFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property IncorporationDate() As Date
            Get
                Return Me.incorporationDateField
            End Get
            Set(ByVal value As Date)
                Me.incorporationDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IncorporationDateSpecified() As Boolean
            Get
                Return Me.incorporationDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.incorporationDateFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property ClosureDate() As Date
            Get
                Return Me.closureDateField
            End Get
            Set(ByVal value As Date)
                Me.closureDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ClosureDateSpecified() As Boolean
            Get
                Return Me.closureDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.closureDateFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("PreviousNames")> _
        Public Property PreviousNames() As PreviousNamesType()
            Get
                Return Me.previousNamesField
            End Get
            Set(ByVal value As PreviousNamesType())
                Me.previousNamesField = value
            End Set
        End Property

        Public Property Accounts() As CompanyDetailsAccounts
            Get
                Return Me.accountsField
            End Get
            Set(ByVal value As CompanyDetailsAccounts)
                Me.accountsField = value
            End Set
        End Property

        Public Property Returns() As CompanyDetailsReturns
            Get
                Return Me.returnsField
            End Get
            Set(ByVal value As CompanyDetailsReturns)
                Me.returnsField = value
            End Set
        End Property

        Public Property Mortgages() As CompanyDetailsMortgages
            Get
                Return Me.mortgagesField
            End Get
            Set(ByVal value As CompanyDetailsMortgages)
                Me.mortgagesField = value
            End Set
        End Property

        Public Property SICCodes() As SicCodesType
            Get
                Return Me.sICCodesField
            End Get
            Set(ByVal value As SicCodesType)
                Me.sICCodesField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property LastFullMemDate() As Date
            Get
                Return Me.lastFullMemDateField
            End Get
            Set(ByVal value As Date)
                Me.lastFullMemDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LastFullMemDateSpecified() As Boolean
            Get
                Return Me.lastFullMemDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.lastFullMemDateFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property LastBulkShareDate() As Date
            Get
                Return Me.lastBulkShareDateField
            End Get
            Set(ByVal value As Date)
                Me.lastBulkShareDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LastBulkShareDateSpecified() As Boolean
            Get
                Return Me.lastBulkShareDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.lastBulkShareDateFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property WeededDate() As Date
            Get
                Return Me.weededDateField
            End Get
            Set(ByVal value As Date)
                Me.weededDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property WeededDateSpecified() As Boolean
            Get
                Return Me.weededDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.weededDateFieldSpecified = value
            End Set
        End Property

        Public Property HasUKestablishment() As Boolean
            Get
                Return Me.hasUKestablishmentField
            End Get
            Set(ByVal value As Boolean)
                Me.hasUKestablishmentField = value
            End Set
        End Property

        Public Property HasAppointments() As Boolean
            Get
                Return Me.hasAppointmentsField
            End Get
            Set(ByVal value As Boolean)
                Me.hasAppointmentsField = value
            End Set
        End Property

        Public Property InLiquidation() As Boolean
            Get
                Return Me.inLiquidationField
            End Get
            Set(ByVal value As Boolean)
                Me.inLiquidationField = value
            End Set
        End Property

        Public Property LimitedPartnerships() As CompanyDetailsLimitedPartnerships
            Get
                Return Me.limitedPartnershipsField
            End Get
            Set(ByVal value As CompanyDetailsLimitedPartnerships)
                Me.limitedPartnershipsField = value
            End Set
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class CompanyDetailsAccounts

        Private accountRefDateField As String

        Private accountRefDateFieldSpecified As Boolean

        Private nextDueDateField As Date

        Private nextDueDateFieldSpecified As Boolean

        Private overdueField As Overdue

        Private lastMadeUpDateField As Date

        Private lastMadeUpDateFieldSpecified As Boolean

        Private accountCategoryField As String

        Private documentAvailableField As Boolean

        Public Property AccountRefDate() As String
            Get
                Return Me.accountRefDateField
            End Get
            Set(ByVal value As String)
                Me.accountRefDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AccountRefDateSpecified() As Boolean
            Get
                Return Me.accountRefDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.accountRefDateFieldSpecified = value
            End Set
        End Property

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

        Public Property AccountCategory() As String
            Get
                Return Me.accountCategoryField
            End Get
            Set(ByVal value As String)
                Me.accountCategoryField = value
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

End Namespace
