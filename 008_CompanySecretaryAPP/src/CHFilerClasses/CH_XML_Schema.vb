' Defines the serializable object model for an annual return and for several officer-change
' records, plus the routine that checks an annual return and turns it into a filing message. Each
' private field backs a property, and the XML attributes on those properties set element names,
' date formats and wrappers. For Object-typed Item properties, the attributes also map each
' element name to the one concrete class allowed under it. AnnualReturn is the root: its
' Create_XML runs every validator against one shared error list and stops if any of them flags a
' problem. Otherwise it serializes itself in memory, wraps the result in a form submission and
' then in a GovTalk message built with the supplied path. A True result from Create_XML means
' something was flagged at some stage, so callers must read it as failure, not success.
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel


Namespace CHFilerClasses

    ''' <summary>
    ''' Holds the changed details of a corporate member: name, address, identification, designation
    ''' and consent. It is serialized as an anonymous type in the filing namespace, so it only
    ''' appears nested inside its parent element.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class CorporateMemberChangeTypeChange

        Private corporateNameField As String
        Private addressField As CompanySecretary_APP.CHFilerClasses.CompanyAddressType
        Private companyIdentificationField As CompanySecretary_APP.CHFilerClasses.CompanyIdentification
        Private designatedIndField As CorporateMemberChangeTypeChangeDesignatedInd
        Private supportingInformationField As CompanySecretary_APP.CHFilerClasses.CorporateMemberChangeTypeChangeSupportingInformation
        ''' <summary>
        ''' Starts as an empty string rather than Nothing, so the serializer writes an empty
        ''' ConsentToAct element when no value has been set. Only assigning Nothing makes the
        ''' element disappear from the output.
        ''' </summary>
        Private ConsentToActField As String = String.Empty
        ''' <summary>
        ''' Backing store for DesignatedInd as free text. Starting at an empty string means an empty
        ''' DesignatedInd element is written until a caller assigns a real value.
        ''' </summary>
        Private _DesignatedInd As String = ""

        Public Property CorporateName As String
            Get
                Return Me.corporateNameField
            End Get
            Set(value As String)
                Me.corporateNameField = value
            End Set
        End Property
        Public Property Address As CompanySecretary_APP.CHFilerClasses.CompanyAddressType
            Get
                Return Me.addressField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.CompanyAddressType)
                Me.addressField = value
            End Set
        End Property
        Public Property CompanyIdentification As CompanySecretary_APP.CHFilerClasses.CompanyIdentification
            Get
                Return Me.companyIdentificationField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.CompanyIdentification)
                Me.companyIdentificationField = value
            End Set
        End Property
        ''' <summary>
        ''' Reads and writes the string in _DesignatedInd with no conversion or checking, so
        ''' whatever text the caller supplies goes into the XML as it stands.
        ''' </summary>
        Public Property DesignatedInd() As String
            Get
                Return Me._DesignatedInd
            End Get
            Set(value As String)
                Me._DesignatedInd = value
            End Set
        End Property
        ''' <summary>
        ''' Element name is fixed explicitly, so renaming the property will not change the XML the
        ''' gateway receives.
        ''' </summary>
        <XmlElement("ConsentToAct")>
        Public Property ConsentToAct As String
            Get
                Return Me.ConsentToActField
            End Get
            Set(value As String)
                Me.ConsentToActField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Supporting information for a corporate member change: a forename and surname plus any number
    ''' of authentication attributes.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class CorporateMemberChangeTypeChangeSupportingInformation

        Private forenameField As String
        Private surnameField As String
        Private authenticationField() As PersonalAttributeType

        Public Property Forename As String
            Get
                Return Me.forenameField
            End Get
            Set(value As String)
                Me.forenameField = value
            End Set
        End Property
        Public Property Surname As String
            Get
                Return Me.surnameField
            End Get
            Set(value As String)
                Me.surnameField = value
            End Set
        End Property
        ''' <summary>
        ''' An XmlElement attribute on an array flattens it into repeated Authentication elements
        ''' with no wrapping element. An array of three entries gives three sibling elements, and
        ''' Nothing gives none.
        ''' </summary>
        <XmlElement("Authentication")>
        Public Property Authentication() As PersonalAttributeType()
            Get
                Return Me.authenticationField
            End Get
            Set(value As PersonalAttributeType())
                Me.authenticationField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Person form of a member change. The inherited PersonChangeType members are serialized first,
    ''' then DOB and the nested Change details.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class OfficerChangeDetailsTypeMemberPerson
        Inherits PersonChangeType

        Private dOBField As Date
        Private changeField As OfficerChangeDetailsTypeMemberPersonChange

        ''' <summary>
        ''' DataType date makes the serializer write only the calendar part, so any time of day is
        ''' dropped. An unset Date is written as 0001-01-01 rather than being left out.
        ''' </summary>
        <XmlElement(DataType:="date")>
        Public Property DOB As Date
            Get
                Return Me.dOBField
            End Get
            Set(value As Date)
                Me.dOBField = value
            End Set
        End Property
        ''' <summary>
        ''' Holds the member-specific change details, which extend the shared person-change details
        ''' shown below.
        ''' </summary>
        Public Property Change As OfficerChangeDetailsTypeMemberPersonChange
            Get
                Return Me.changeField
            End Get
            Set(value As OfficerChangeDetailsTypeMemberPersonChange)
                Me.changeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Extends the shared PersonChangeDetails with the fields a member change can carry on top:
    ''' residential address, country of residence, designation, authentication and consent.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class OfficerChangeDetailsTypeMemberPersonChange
        Inherits CompanySecretary_APP.CHFilerClasses.PersonChangeDetails

        Private residentialAddressField As CompanySecretary_APP.CHFilerClasses.ResidentialAddressType
        Private countryOfResidenceField As String
        Private designatedIndField As OfficerChangeDetailsTypeMemberPersonChangeDesignatedInd
        Private authenticationField() As PersonalAttributeType
        ''' <summary>
        ''' Empty by default, so an empty ConsentToAct element is emitted unless a value is set or
        ''' the field is set to Nothing.
        ''' </summary>
        Private ConsentToActField As String = String.Empty
        ''' <summary>
        ''' Text backing for DesignatedInd. It starts empty, so an empty element is written until a
        ''' value is assigned.
        ''' </summary>
        Private _DesignatedInd As String = ""

        Public Property ResidentialAddress As CompanySecretary_APP.CHFilerClasses.ResidentialAddressType
            Get
                Return Me.residentialAddressField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.ResidentialAddressType)
                Me.residentialAddressField = value
            End Set
        End Property

        Public Property CountryOfResidence As String
            Get
                Return Me.countryOfResidenceField
            End Get
            Set(value As String)
                Me.countryOfResidenceField = value
            End Set
        End Property

        ''' <summary>
        ''' Passes the designation through as plain text. Any validation of its content has to
        ''' happen before the object is serialized.
        ''' </summary>
        Public Property DesignatedInd() As String
            Get
                Return Me._DesignatedInd
            End Get
            Set(value As String)
                Me._DesignatedInd = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Authentication elements with no wrapper, one per array entry.
        ''' </summary>
        <XmlElement("Authentication")>
        Public Property Authentication() As PersonalAttributeType()
            Get
                Return Me.authenticationField
            End Get
            Set(value As PersonalAttributeType())
                Me.authenticationField = value
            End Set
        End Property

        <XmlElement("ConsentToAct")>
        Public Property ConsentToAct As String
            Get
                Return Me.ConsentToActField
            End Get
            Set(value As String)
                Me.ConsentToActField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Wrapper for a secretary change that holds exactly one of two shapes in its Item property.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class OfficerChangeDetailsTypeSecretary

        Private itemField As Object

        ''' <summary>
        ''' The serializer picks the element name from Item's runtime type: a CorporateChangeType is
        ''' written as Corporate, and an OfficerChangeDetailsTypeSecretaryPerson as Person. If Item
        ''' is Nothing, no element is written. Any other type makes serialization throw, so only
        ''' these two classes may be assigned.
        ''' </summary>
        <XmlElement("Corporate", GetType(CorporateChangeType)),
         XmlElement("Person", GetType(OfficerChangeDetailsTypeSecretaryPerson))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Person form of a secretary change. Unlike the member version, Change uses the base
    ''' PersonChangeDetails directly, because a secretary has no extra change fields.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class OfficerChangeDetailsTypeSecretaryPerson
        Inherits PersonChangeType

        Private changeField As PersonChangeDetails

        Public Property Change As PersonChangeDetails
            Get
                Return Me.changeField
            End Get
            Set(value As PersonChangeDetails)
                Me.changeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Root element of the annual return document; XmlRoot gives the top-level element its
    ''' namespace. Implementing ITransportable lets callers drive it through Create_XML like other
    ''' filings.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk"),
     XmlRoot(Namespace:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)>
    Public Class AnnualReturn
        Implements ITransportable

        Private companyCategoryField As CompanySecretary_APP.CHFilerClasses.CompanyCategory
        ''' <summary>
        ''' Runs in parallel with itemsElementNameField: entry i of one array is described by entry
        ''' i of the other, so the two must always have the same length.
        ''' </summary>
        Private itemsField() As Boolean
        Private itemsElementNameField() As CompanySecretary_APP.CHFilerClasses.ItemsChoiceType
        Private madeUpDateField As Date
        Private sICCodesField() As String
        Private registeredOfficeAddressField As CompanySecretary_APP.CHFilerClasses.UKAddressType
        Private sailAddressField As CompanySecretary_APP.CHFilerClasses.UKAddressType
        Private sailRegisterListField() As CompanySecretary_APP.CHFilerClasses.AnnualReturnSailRegisterList
        Private officerField() As CompanySecretary_APP.CHFilerClasses.AnnualReturnOfficer
        Private statementOfCapitalField() As CompanySecretary_APP.CHFilerClasses.StatementOfCapitalTypeCapital
        Private typeOfMembersListField As CompanySecretary_APP.CHFilerClasses.AnnualReturnTypeOfMembersList
        Private shareholdingsField() As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings
        Private subsidiaryAssociatedUndertakingsField() As CompanySecretary_APP.CHFilerClasses.SubsidiaryAndAssociatedUndertakingsType

        ''' <summary>
        ''' Written as the xsi:schemaLocation attribute on the root element. Its initial value comes
        ''' from the shared schema-version settings, so changing that setting changes every annual
        ''' return produced afterwards.
        ''' </summary>
        <XmlAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String = General.Versions_xsd.AnnualReturn

        Public Property CompanyCategory As CompanySecretary_APP.CHFilerClasses.CompanyCategory
            Get
                Return Me.companyCategoryField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.CompanyCategory)
                Me.companyCategoryField = value
            End Set
        End Property

        ''' <summary>
        ''' A choice of three Boolean elements. For each entry in Items, the ItemsChoiceType value
        ''' at the same index in ItemsElementName decides which of the three element names is
        ''' written. For example, Items {True, False} paired with the DTR5Applies and
        ''' TradingOnMarket choices produces two elements holding true and false. Mismatched array
        ''' lengths make serialization fail.
        ''' </summary>
        <XmlElement("DTR5Applies", GetType(Boolean)),
         XmlElement("TradingOnMarket", GetType(Boolean)),
         XmlElement("TradingOnRegulatedMarket", GetType(Boolean)),
         XmlChoiceIdentifier("ItemsElementName")>
        Public Property Items() As Boolean()
            Get
                Return Me.itemsField
            End Get
            Set(value As Boolean())
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this array out of the XML itself; it exists only so the choice
        ''' identifier on Items can pick each element's name.
        ''' </summary>
        <XmlElement("ItemsElementName"),
         XmlIgnore()>
        Public Property ItemsElementName() As CompanySecretary_APP.CHFilerClasses.ItemsChoiceType()
            Get
                Return Me.itemsElementNameField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.ItemsChoiceType())
                Me.itemsElementNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a date without a time part. Create_XML treats the default Date value as
        ''' "not entered".
        ''' </summary>
        <XmlElement(DataType:="date")>
        Public Property MadeUpDate As Date
            Get
                Return Me.madeUpDateField
            End Get
            Set(value As Date)
                Me.madeUpDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a SICCodes wrapper element with one SICCode child per array entry. Create_XML
        ''' requires this array to be non-Nothing unless the company category is LLP.
        ''' </summary>
        <XmlArrayItem("SICCode", IsNullable:=False)>
        Public Property SICCodes() As String()
            Get
                Return Me.sICCodesField
            End Get
            Set(value As String())
                Me.sICCodesField = value
            End Set
        End Property

        Public Property RegisteredOfficeAddress As CompanySecretary_APP.CHFilerClasses.UKAddressType
            Get
                Return Me.registeredOfficeAddressField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.UKAddressType)
                Me.registeredOfficeAddressField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional second address. Create_XML validates it only when it is present and never
        ''' demands it.
        ''' </summary>
        Public Property SailAddress() As CompanySecretary_APP.CHFilerClasses.UKAddressType
            Get
                Return Me.sailAddressField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.UKAddressType)
                Me.sailAddressField = value
            End Set
        End Property

        ''' <summary>
        ''' The array is flattened into repeated SailRegisterList elements with no enclosing
        ''' wrapper.
        ''' </summary>
        <XmlElement("SailRegisterList")>
        Public Property SailRegisterList() As CompanySecretary_APP.CHFilerClasses.AnnualReturnSailRegisterList()
            Get
                Return Me.sailRegisterListField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.AnnualReturnSailRegisterList())
                Me.sailRegisterListField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry becomes an Officer element directly under the root. Create_XML walks
        ''' this array by index to validate every director, secretary and member.
        ''' </summary>
        <XmlElement("Officer")>
        Public Property Officer() As CompanySecretary_APP.CHFilerClasses.AnnualReturnOfficer()
            Get
                Return Me.officerField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.AnnualReturnOfficer())
                Me.officerField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a StatementOfCapital wrapper holding one Capital element per currency entry,
        ''' unlike Officer and Shareholdings, which have no wrapper.
        ''' </summary>
        <XmlArrayItem("Capital", IsNullable:=False)>
        Public Property StatementOfCapital() As CompanySecretary_APP.CHFilerClasses.StatementOfCapitalTypeCapital()
            Get
                Return Me.statementOfCapitalField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.StatementOfCapitalTypeCapital())
                Me.statementOfCapitalField = value
            End Set
        End Property

        Public Property TypeOfMembersList As CompanySecretary_APP.CHFilerClasses.AnnualReturnTypeOfMembersList
            Get
                Return Me.typeOfMembersListField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.AnnualReturnTypeOfMembersList)
                Me.typeOfMembersListField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Shareholdings elements with no wrapper. The whole array is validated as one
        ''' block in Create_XML.
        ''' </summary>
        <XmlElement("Shareholdings")>
        Public Property Shareholdings() As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings()
            Get
                Return Me.shareholdingsField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings())
                Me.shareholdingsField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated SubsidiaryAssociatedUndertakings elements. Create_XML does not validate this
        ''' array before serializing.
        ''' </summary>
        <XmlElement("SubsidiaryAssociatedUndertakings")>
        Public Property SubsidiaryAssociatedUndertakings() As CompanySecretary_APP.CHFilerClasses.SubsidiaryAndAssociatedUndertakingsType()
            Get
                Return Me.subsidiaryAssociatedUndertakingsField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.SubsidiaryAndAssociatedUndertakingsType())
                Me.subsidiaryAssociatedUndertakingsField = value
            End Set
        End Property

        ''' <summary>
        ''' Validates the whole return, then builds the outgoing message. Messages accumulate in
        ''' ErrListInOut in check order. A failing general-company, registered-office, SAIL-address
        ''' or shareholdings block is closed with an END_OF_BLOCK entry naming the block and the
        ''' selected client. Returns True if anything was flagged at any stage and False only when
        ''' every check and both message-building steps reported nothing. ReturnedSubmissionNo is
        ''' passed on by reference to the form-submission step.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal PathIn As String, ByVal CH_FilerFields As Dictionary(Of String, Object), Optional ByRef ReturnedSubmissionNo As String = "", Optional AdditionalInformationIn As System.Xml.XmlElement = Nothing, Optional ByVal DocumentArrayIn As CHFormClasses.FormSubmissionDocument() = Nothing, Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML
            'CH_FilerFields: A dictionary of the fields in the XML (not nullable) Fields constrainefd by length and validation
            Try

                '1) Validate these fields that have been entered.
                Dim RecSaved As Boolean = False
                ' Sticky failure flag: checks can set it to True but nothing ever resets it. That
                ' lets later checks still run and add their messages after an earlier one has
                ' failed.
                Dim PartlyFiled As Boolean = False
                Dim ClientName As String = ""
                Dim Errormessage As String = "" 'Current form being validated
                Dim ErrPrefix As String = "" 'Particular block of code - Prefix so user knows where in form

                '1) Common validations
                Dim TypeOfCompany As String = ""
                ' TypeOfCompany stays empty only when the category's text is empty. The
                ' company-type validator then receives the empty string and reports on it.
                If Not (String.IsNullOrEmpty(Me.CompanyCategory.ToString)) Then
                    TypeOfCompany = Me.CompanyCategory.ToString
                End If
                ' The code treats a True return from each validator as a failed check. That result
                ' is folded into PartlyFiled straight away, because RecSaved is overwritten by the
                ' very next check.
                RecSaved = CompanySecretary_APP.CHFilerClasses.CompanyType.Validate(ErrListInOut, TypeOfCompany)
                If RecSaved = True Then
                    PartlyFiled = True
                End If
                Dim _date As String = ""
                ' A Date left unset equals Nothing (0001-01-01), so it is passed as an empty
                ' string. This lets the date validator report it as missing rather than as a real
                ' date. When set, the text follows the current culture's short date format.
                If Me.MadeUpDate <> Nothing Then
                    _date = Me.MadeUpDate.ToShortDateString
                End If
                RecSaved = CompanySecretary_APP.CHFilerClasses.AnyDate.Validate(ErrListInOut, "MadeUpDate", _date)
                If RecSaved = True Then
                    PartlyFiled = True
                End If
                ' Only the category text "LLP" skips the SIC requirement; every other category
                ' needs SIC codes.
                If Me.CompanyCategory.ToString <> "LLP" Then
                    ' Only a Nothing array triggers the error. An empty array passes this check,
                    ' and RecSaved keeps the result of the date check.
                    If IsNothing(Me.SICCodes) Then
                        RecSaved = True
                        ErrListInOut.Add(New General.CompSec_Errors With {.ErrMessage = "A SIC code is required"})

                    End If
                End If
                ' RecSaved here reflects the date check or the SIC check, not the company-type
                ' check. So the General Company block marker is added only when one of those two
                ' failed, even though a company-type failure has already set PartlyFiled.
                If RecSaved = True Then
                    PartlyFiled = True
                    ' Uses the globally selected client so the block marker tells the user which
                    ' client's return failed.
                    ClientName = General_SelectedClient.ClientName
                    Errormessage = "General Company"
                    ErrListInOut.Add(New General.CompSec_Errors With
                           {.ErrNo = "END_OF_BLOCK", .ErrMessage = General.ErrorMessage.Get_ErrorBlock(Errormessage, ClientName)})
                End If

                ' Index kept alongside the For Each loop so the code can reach
                ' Me.Officer(iRec).Item through the typed array while iterating loosely as Object.
                Dim iRec As Integer = 0
                If Not (Me.Officer Is Nothing) Then
                    For Each _Item As Object In Me.Officer
                        ' Skips Nothing entries and anything that is not an AnnualReturnOfficer;
                        ' those contribute no messages and do not stop the loop.
                        If _Item IsNot Nothing AndAlso TypeOf _Item Is AnnualReturnOfficer Then
                            ' The director validator takes a DirectorReturnType, so the AR
                            ' wrapper's Item is copied into a temporary one. Only the copy is
                            ' validated; the serialized document still carries the original
                            ' DirectorReturnTypeAR.
                            If TypeOf Me.Officer(iRec).Item Is DirectorReturnTypeAR Then
                                Dim TempType As New CompanySecretary_APP.CHFilerClasses.DirectorReturnType
                                TempType.Item = CType(Me.Officer(iRec).Item, DirectorReturnTypeAR).Item
                                Dim DirectorValidation As New CompanySecretary_APP.CHFilerClasses.DirectorReturnValidation(TempType)
                                RecSaved = DirectorValidation.Validate(ErrListInOut)
                                If RecSaved = True Then
                                    PartlyFiled = True
                                End If
                            ElseIf TypeOf Me.Officer(iRec).Item Is SecretaryReturnType Then 'Person
                                Dim SecretaryValidation As New CompanySecretary_APP.CHFilerClasses.SecretaryReturnValidation(CType(Me.Officer(iRec).Item, SecretaryReturnType))
                                RecSaved = SecretaryValidation.Validate(ErrListInOut)
                                If RecSaved = True Then
                                    PartlyFiled = True
                                End If
                            ElseIf TypeOf Me.Officer(iRec).Item Is MemberReturnType Then
                                Dim MemberValidation As New CompanySecretary_APP.CHFilerClasses.MemberReturnValidation(CType(Me.Officer(iRec).Item, MemberReturnType))
                                RecSaved = MemberValidation.Validate(ErrListInOut)
                                If RecSaved = True Then
                                    PartlyFiled = True
                                End If
                            End If
                        End If
                        ' Advanced on every pass, including skipped entries. Without this, iRec
                        ' would drift from the loop position and validate the wrong officer.
                        iRec = iRec + 1
                    Next
                Else
                    ' A missing Officer array is a hard failure. An empty array, by contrast, runs
                    ' the loop zero times and adds no error.
                    PartlyFiled = True
                    ErrListInOut.Add(New General.CompSec_Errors With {.ErrMessage = "No Officers exist. A company must have a minimum of 1 officer"})
                End If


                If Not (Me.RegisteredOfficeAddress Is Nothing) Then
                    ' The address validates itself and is also passed as the argument, so both
                    ' refer to the same object.
                    RecSaved = Me.RegisteredOfficeAddress.Validate_UKAddress(ErrListInOut, Me.RegisteredOfficeAddress)
                    If RecSaved = True Then
                        PartlyFiled = True
                        ClientName = General_SelectedClient.ClientName
                        Errormessage = "Reg.Office"
                        ErrListInOut.Add(New General.CompSec_Errors With
                               {.ErrNo = "END_OF_BLOCK", .ErrMessage = General.ErrorMessage.Get_ErrorBlock(Errormessage,
                                ClientName)})
                    End If
                Else
                    ' The registered office is mandatory: leaving it Nothing marks the return as
                    ' failed with its own message.
                    PartlyFiled = True
                    ErrListInOut.Add(New General.CompSec_Errors With {.ErrMessage = "No Registered Office Address. A company must have a Registered Office Address"})
                End If
                ' The SAIL address is optional. When it is Nothing, no message is added and
                ' PartlyFiled is not touched.
                If Not (Me.SailAddress Is Nothing) Then
                    RecSaved = Me.SailAddress.Validate_UKAddress(ErrListInOut, Me.SailAddress)
                    If RecSaved = True Then
                        PartlyFiled = True
                        ClientName = General_SelectedClient.ClientName
                        Errormessage = "SAIL Address"
                        ErrListInOut.Add(New General.CompSec_Errors With
                               {.ErrNo = "END_OF_BLOCK", .ErrMessage = General.ErrorMessage.Get_ErrorBlock(Errormessage, ClientName)})
                    End If
                End If

                'Validate_Shareholdings
                '1
                If Not IsNothing(Me.Shareholdings) Then
                    ' The whole shareholdings array goes to one validator, which reports for all
                    ' entries together. A failure is closed with its own block marker.
                    Dim tempValidateObj As New CompanySecretary_APP.CHFilerClasses.ShareholdingsValidation(Shareholdings)
                    RecSaved = tempValidateObj.Validate(ErrListInOut)
                    If RecSaved = True Then
                        PartlyFiled = True
                        ClientName = General_SelectedClient.ClientName
                        Errormessage = "Shareholdings"
                        ErrListInOut.Add(New General.CompSec_Errors With
                               {.ErrNo = "END_OF_BLOCK", .ErrMessage = General.ErrorMessage.Get_ErrorBlock(Errormessage, ClientName)})
                    End If
                End If
                '2
                If Not IsNothing(Me.StatementOfCapital) Then
                    ' Statement of capital failures set PartlyFiled but add no END_OF_BLOCK
                    ' marker. Its messages therefore sit in whatever block follows or at the end
                    ' of the list.
                    Dim tempValidateObj As New CompanySecretary_APP.CHFilerClasses.StatementOfCapitalValidation(StatementOfCapital)
                    RecSaved = tempValidateObj.Validate(ErrListInOut)
                    If RecSaved = True Then
                        PartlyFiled = True
                    End If
                End If

                ' Stops before any XML is produced if any check above failed, and returns True.
                ' Nothing is serialized or packaged for a return with known problems.
                If PartlyFiled = True Then
                    Create_XML = PartlyFiled
                    Return Create_XML
                End If
                '-----------------------------------------------------------------------------------------------------------
                'Serialise the Form XML
                Dim xmlele As System.Xml.XmlElement = General.Helpers.SerializeInMemory(Me)
                ' Starts as Nothing and is passed first to the form-submission step and then to
                ' the GovTalk message step. It links the two stages.
                Dim XMLDocFilename As System.Xml.XmlElement = Nothing
                'Form Submission XML - Add this to the above XML
                Dim FormSubmissionXML As New CHFormClasses.FormSubmission
                ' With no reference supplied, the form submission uses its own default numbering.
                ' Otherwise the given reference is passed through so a resubmission can reuse it.
                If String.IsNullOrEmpty(UseThisRefNoIn) Then
                    RecSaved = FormSubmissionXML.Create_XML(ErrListInOut, xmlele, XMLDocFilename, "AnnualReturn", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn)
                Else
                    RecSaved = FormSubmissionXML.Create_XML(ErrListInOut, xmlele, XMLDocFilename, "AnnualReturn", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, UseThisRefNoIn)
                End If

                ' From here on a failure does not stop processing. The GovTalk step still runs,
                ' and the flag only shapes the final return value.
                If RecSaved = True Then
                    PartlyFiled = True
                End If

                Dim GovTalkMessageXML As New CHGovClasses.GovTalkMessage
                'Use the Sender ID and password as from Registration Form 
                RecSaved = GovTalkMessageXML.Create_XML(ErrListInOut, PathIn, "AnnualReturn", XMLDocFilename, General.CustomerGlobal.SenderID_GeneralFiles, General.CustomerGlobal.Password_GeneralFiles, , UseThisRefNoIn)
                If RecSaved = True Then
                    PartlyFiled = True
                End If
                ' True if any validation, the form-submission step or the GovTalk step flagged a
                ' problem; False only when all of them succeeded.
                Create_XML = PartlyFiled
            Catch ex As Exception
                ' Shows the full exception text to the user, then rethrows, so callers still see
                ' the failure and must handle it themselves.
                MsgBox(ex.ToString)
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Checks an officer array by type and returns True if any validator flagged a problem.
        ''' </summary>
        Private Function Validate_Officers(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal Officers_In As CompanySecretary_APP.CHFilerClasses.AnnualReturnOfficer()) As Boolean
            Dim Result As Boolean = False
            ' A Nothing array returns False here, meaning no problems are reported. Create_XML, by
            ' contrast, adds an explicit error in the same situation.
            If Officers_In Is Nothing Then
                Return False
            End If
            ' Index advanced on every pass so that Officer(iRec) is read at the same position as
            ' the loop.
            Dim iRec As Integer = 0
            For Each _Item As Object In Officers_In
                If _Item IsNot Nothing AndAlso TypeOf _Item Is AnnualReturnOfficer Then
                    If TypeOf Officer(iRec).Item Is DirectorReturnType Then
                        Dim DirectorValidation As New CompanySecretary_APP.CHFilerClasses.DirectorReturnValidation(CType(Officer(iRec).Item, DirectorReturnType))
                        Dim TempRes As Boolean = DirectorValidation.Validate(ErrListInOut)
                        If TempRes = True Then
                            Result = True
                        End If

                    ElseIf TypeOf _Item Is SecretaryReturnType Then 'Person
                        Dim SecretaryValidation As New CompanySecretary_APP.CHFilerClasses.SecretaryAppointmentValidation(CType(Officer(iRec).Item, SecretaryAppointmentType))
                        Dim TempRes As Boolean = SecretaryValidation.Validate(ErrListInOut)
                        If TempRes = True Then
                            Result = True
                        End If
                    ElseIf TypeOf _Item Is MemberReturnType Then
                        Dim MemberValidation As New CompanySecretary_APP.CHFilerClasses.MemberAppointmentValidation(CType(Officer(iRec).Item, MemberAppointmentType))
                        Dim TempRes As Boolean = MemberValidation.Validate(ErrListInOut)
                        If TempRes = True Then
                            Result = True
                        End If
                    End If
                End If
                iRec = iRec + 1
            Next
            ' Result is True as soon as any one validator returned True. Later validators still
            ' run so all their messages are collected.
            Return Result
        End Function
    End Class

    ''' <summary>
    ''' One entry of the SAIL register list, identifying which register record type is kept at the
    ''' SAIL address.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class AnnualReturnSailRegisterList

        Private recordTypeField As CompanySecretary_APP.CHFilerClasses.RecordType

        Public Property RecordType As CompanySecretary_APP.CHFilerClasses.RecordType
            Get
                Return Me.recordTypeField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.RecordType)
                Me.recordTypeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One officer on the annual return. The serializer names the element after Item's runtime
    ''' type: DirectorReturnTypeAR becomes Director, MemberReturnType becomes Member and
    ''' SecretaryReturnType becomes Secretary. Any other type makes serialization fail.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class AnnualReturnOfficer

        Private itemField As Object

        <XmlElement("Director", GetType(DirectorReturnTypeAR)),
         XmlElement("Member", GetType(MemberReturnType)),
         XmlElement("Secretary", GetType(SecretaryReturnType))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Director wrapper whose Person element maps to DirectorPersonTypeDL. This is the form the
    ''' director validator accepts, which is why Create_XML copies AR items into it.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class DirectorReturnType

        Private itemField As Object

        <XmlElement("Corporate", GetType(CorporateOfficerType)),
         XmlElement("Person", GetType(DirectorPersonTypeDL))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Director wrapper used on the annual return itself. It shares the Corporate mapping with
    ''' DirectorReturnType, but its Person element maps to DirectorPersonType instead.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class DirectorReturnTypeAR

        Private itemField As Object

        <XmlElement("Corporate", GetType(CorporateOfficerType)),
         XmlElement("Person", GetType(DirectorPersonType))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Director wrapper that pairs the officer with an appointment date. It carries none of the
    ''' type-level attributes the other classes here have.
    ''' </summary>
    Public Class DirectorReturnTypeApp

        Private itemField As Object
        Private appointmentDateField As Date

        <XmlElement("Corporate", GetType(CorporateOfficerType)),
         XmlElement("Person", GetType(DirectorPersonTypeDL))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a date only. An unset value appears as 0001-01-01 rather than being omitted.
        ''' </summary>
        <XmlElement(DataType:="date")>
        Public Property AppointmentDate As Date
            Get
                Return Me.appointmentDateField
            End Get
            Set(value As Date)
                Me.appointmentDateField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Corporate officer shape shared by director, member and secretary wrappers: a corporate name,
    ''' a company address and identification details.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class CorporateOfficerType

        Private corporateNameField As String
        Private addressField As CompanySecretary_APP.CHFilerClasses.CompanyAddressType
        Private companyIdentificationField As CompanySecretary_APP.CHFilerClasses.CompanyIdentification

        Public Property CorporateName As String
            Get
                Return Me.corporateNameField
            End Get
            Set(value As String)
                Me.corporateNameField = value
            End Set
        End Property

        Public Property Address As CompanySecretary_APP.CHFilerClasses.CompanyAddressType
            Get
                Return Me.addressField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.CompanyAddressType)
                Me.addressField = value
            End Set
        End Property

        Public Property CompanyIdentification As CompanySecretary_APP.CHFilerClasses.CompanyIdentification
            Get
                Return Me.companyIdentificationField
            End Get
            Set(value As CompanySecretary_APP.CHFilerClasses.CompanyIdentification)
                Me.companyIdentificationField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Member wrapper that carries a designation indicator next to the Corporate or Person item.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class MemberReturnType

        Private designatedIndField As MemberReturnTypeDesignatedInd
        Private itemField As Object

        Public Property DesignatedInd() As MemberReturnTypeDesignatedInd
            Get
                Return Me.designatedIndField
            End Get
            Set(value As MemberReturnTypeDesignatedInd)
                Me.designatedIndField = value
            End Set
        End Property

        ''' <summary>
        ''' Corporate maps to CorporateOfficerType and Person to MemberReturnTypePerson, chosen by
        ''' Item's runtime type at serialization.
        ''' </summary>
        <XmlElement("Corporate", GetType(CorporateOfficerType)),
         XmlElement("Person", GetType(MemberReturnTypePerson))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Person form of a member on the return. The inherited PersonBaseType fields come first,
    ''' followed by service address, date of birth, country of residence and previous names.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class MemberReturnTypePerson
        Inherits PersonBaseType

        Private serviceAddressField As ServiceAddressType
        Private dOBField As Date
        Private countryOfResidenceField As String
        Private previousNamesField() As PreviousNameType

        Public Property ServiceAddress As ServiceAddressType
            Get
                Return Me.serviceAddressField
            End Get
            Set(value As ServiceAddressType)
                Me.serviceAddressField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a calendar date only, so any time portion is discarded.
        ''' </summary>
        <XmlElement(DataType:="date")>
        Public Property DOB As Date
            Get
                Return Me.dOBField
            End Get
            Set(value As Date)
                Me.dOBField = value
            End Set
        End Property

        Public Property CountryOfResidence As String
            Get
                Return Me.countryOfResidenceField
            End Get
            Set(value As String)
                Me.countryOfResidenceField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated PreviousNames elements with no wrapper. Nothing writes no element at all.
        ''' </summary>
        <XmlElement("PreviousNames")>
        Public Property PreviousNames() As PreviousNameType()
            Get
                Return Me.previousNamesField
            End Get
            Set(value As PreviousNameType())
                Me.previousNamesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Secretary wrapper: Item is either a CorporateOfficerType written as Corporate or a
    ''' SecretaryReturnTypePerson written as Person.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class SecretaryReturnType

        Private itemField As Object

        <XmlElement("Corporate", GetType(CorporateOfficerType)),
         XmlElement("Person", GetType(SecretaryReturnTypePerson))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Person form of a secretary. Unlike a member, it has no date of birth or country of
    ''' residence, only a service address and previous names on top of the base person fields.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class SecretaryReturnTypePerson
        Inherits PersonBaseType

        Private serviceAddressField As ServiceAddressType
        Private previousNamesField() As PreviousNameType

        Public Property ServiceAddress As ServiceAddressType
            Get
                Return Me.serviceAddressField
            End Get
            Set(value As ServiceAddressType)
                Me.serviceAddressField = value
            End Set
        End Property

        ''' <summary>
        ''' Each previous name becomes its own PreviousNames element with no wrapping element.
        ''' </summary>
        <XmlElement("PreviousNames")>
        Public Property PreviousNames() As PreviousNameType()
            Get
                Return Me.previousNamesField
            End Get
            Set(value As PreviousNameType())
                Me.previousNamesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One currency line of the statement of capital: totals for that currency plus the share
    ''' classes that make them up.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038"),
     DebuggerStepThrough(),
     DesignerCategory("code"),
     XmlType(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>
    Public Class StatementOfCapitalTypeCapital

        ''' <summary>
        ''' Stores the raw assigned value. The clamping and rounding happen only on read, which
        ''' includes every serialization.
        ''' </summary>
        Private m_totalAmountUnpaid As Decimal
        Private totalNumberOfIssuedSharesField As String
        Private shareCurrencyField As current_iso3currency
        Private totalAggregateNominalValueField As Decimal
        Private sharesField() As StatementOfCapitalTypeCapitalShares

        Public Property TotalAmountUnpaid As Decimal
            Get
                ' A negative amount is reported as zero. Anything else is rounded to six decimal
                ' places with banker's rounding, so 10.1234567 reads back as 10.123457 and -5
                ' reads back as 0.
                If m_totalAmountUnpaid < 0 Then
                    Return 0D
                Else
                    Return Decimal.Round(m_totalAmountUnpaid, 6)
                End If
            End Get
            Set(value As Decimal)
                m_totalAmountUnpaid = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text so a share count larger than the Long range passes through unchanged. The
        ''' schema type positiveInteger means it should hold only digits and be at least 1.
        ''' </summary>
        <XmlElement(DataType:="positiveInteger")>
        Public Property TotalNumberOfIssuedShares As String
            Get
                Return Me.totalNumberOfIssuedSharesField
            End Get
            Set(value As String)
                Me.totalNumberOfIssuedSharesField = value
            End Set
        End Property

        ''' <summary>
        ''' The currency this capital line is stated in, which ties the totals and shares below to a
        ''' single currency.
        ''' </summary>
        Public Property ShareCurrency As current_iso3currency
            Get
                Return Me.shareCurrencyField
            End Get
            Set(value As current_iso3currency)
                Me.shareCurrencyField = value
            End Set
        End Property

        ''' <summary>
        ''' Returned exactly as stored: unlike TotalAmountUnpaid, it is neither clamped nor rounded.
        ''' </summary>
        Public Property TotalAggregateNominalValue As Decimal
            Get
                Return Me.totalAggregateNominalValueField
            End Get
            Set(value As Decimal)
                Me.totalAggregateNominalValueField = value
            End Set
        End Property

        ''' <summary>
        ''' Each share class is written as a repeated Shares element directly inside its Capital
        ''' element.
        ''' </summary>
        <XmlElement("Shares")>
        Public Property Shares() As StatementOfCapitalTypeCapitalShares()
            Get
                Return Me.sharesField
            End Get
            Set(value As StatementOfCapitalTypeCapitalShares())
                Me.sharesField = value
            End Set
        End Property

    End Class
End Namespace
