' Models the XML messages the application exchanges with a filing gateway. It sends a company data
' request, a status acknowledgement and a submission status query, and it reads back company data
' and submission status. Each outgoing class follows the same steps: its constructor fills the
' xsi:schemaLocation attribute from General.Versions_xsd, and a public method then validates its
' inputs into a shared error list and copies them into properties. That method serializes the
' object in memory with Helpers.SerializeInMemory and hands the XML to GovTalkMessage.Create_XML,
' which writes it to a path. These methods return True when anything failed, and they stop before
' writing if validation failed. Load_CompanyData reads incoming data by pulling the CompanyData
' element out of an envelope file and deserializing it.
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHGovClasses
Imports System.Xml
Imports System.IO
Imports System.Xml.Serialization

Namespace CHFilerClasses


#Region "CompanyData"
''' <summary>
''' One company member. Item holds either a corporate officer or a person, and XmlSerializer picks
''' the element name Corporate or Person from the runtime type of the stored object. Reading works
''' the same way in reverse. Storing an object of any other type makes serialization fail with an
''' unexpected-type error.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://xmlgw.companieshouse.gov.uk")> _
Public Class MemberType

    ''' <summary>
    ''' Declared as Object so it can take either of the two types listed on Item; only those
    ''' attributes limit what it may hold.
    ''' </summary>
    Private itemField As Object

    ''' <summary>
    ''' Written as xs:date, so only the date part of this value reaches the XML.
    ''' </summary>
    Private appointmentDateField As Date

    Private designatedBoolInd As Boolean

    <System.Xml.Serialization.XmlElementAttribute("Corporate", GetType(CorporateOfficerType)), _
     System.Xml.Serialization.XmlElementAttribute("Person", GetType(MemberTypePerson))> _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set(ByVal value As Object)
            Me.itemField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property AppointmentDate() As Date
        Get
            Return Me.appointmentDateField
        End Get
        Set(ByVal value As Date)
            Me.appointmentDateField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as xs:boolean. It is a plain value type with no companion Specified member, so the
    ''' element is emitted even when left at its default of False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="boolean")> _
    Public Property DesignatedInd() As Boolean
        Get
            Return Me.designatedBoolInd
        End Get
        Set(ByVal value As Boolean)
            Me.designatedBoolInd = value
        End Set
    End Property
End Class


''' <summary>
''' The person form of a member. It extends PersonBaseType with service and residential addresses,
''' date of birth and country of residence. It is written without a named type, inside the Person
''' element of MemberType.Item.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")> _
Public Class MemberTypePerson
    Inherits PersonBaseType


    Private serviceAddressField As ServiceAddressType
    Private dOBField As Date
    Private countryOfResidenceField As String
    Private residentialAddressField As ResidentialAddressType

    Public Property ServiceAddress() As ServiceAddressType
        Get
            Return Me.serviceAddressField
        End Get
        Set(ByVal value As ServiceAddressType)
            Me.serviceAddressField = value
        End Set
    End Property

    ''' <summary>
    ''' If DOB is never set, the Date default (year 1, January 1) is serialized, because a
    ''' non-nullable value type is always written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property DOB() As Date
        Get
            Return Me.dOBField
        End Get
        Set(ByVal value As Date)
            Me.dOBField = value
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

    Public Property ResidentialAddress() As ResidentialAddressType
        Get
            Return Me.residentialAddressField
        End Get
        Set(ByVal value As ResidentialAddressType)
            Me.residentialAddressField = value
        End Set
    End Property
End Class

''' <summary>
''' One shareholding: a share class, the number of shares held and the holders of that number.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")> _
Public Class CompanyDataShareholdings

    Private shareClassField As String

    Private numberHeldField As String

    Private shareholdersField() As CompanyDataShareholdingsShareholders

    Public Property ShareClass() As String
        Get
            Return Me.shareClassField
        End Get
        Set(ByVal value As String)
            Me.shareClassField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as String while the schema type is xs:integer, so the value is not bounded by the range
    ''' of a .NET integer type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
    Public Property NumberHeld() As String
        Get
            Return Me.numberHeldField
        End Get
        Set(ByVal value As String)
            Me.numberHeldField = value
        End Set
    End Property

    ''' <summary>
    ''' The array has no wrapper element, so each entry becomes its own repeated Shareholders
    ''' element. A Nothing array writes no elements at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Shareholders")> _
    Public Property Shareholders() As CompanyDataShareholdingsShareholders()
        Get
            Return Me.shareholdersField
        End Get
        Set(ByVal value As CompanyDataShareholdingsShareholders())
            Me.shareholdersField = value
        End Set
    End Property
End Class

''' <summary>
''' One holder of a shareholding, made up of a name part and an address based on AddressBaseType.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")> _
Public Class CompanyDataShareholdingsShareholders

    Private nameField As CompanyDataShareholdingsShareholdersName

    Private addressField As AddressBaseType

    Public Property Name() As CompanyDataShareholdingsShareholdersName
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As CompanyDataShareholdingsShareholdersName)
            Me.nameField = value
        End Set
    End Property

    Public Property Address() As AddressBaseType
        Get
            Return Me.addressField
        End Get
        Set(ByVal value As AddressBaseType)
            Me.addressField = value
        End Set
    End Property
End Class


#End Region

#Region "CompanyData Request MSG"

''' <summary>
''' Root element of a request for a company's data. Create_Request_XML builds it from a company
''' number, an authentication code and today's date. Load_CompanyData, also on this class, reads the
''' matching reply from a file.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk"),  _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)>  _
Public Class CompanyDataRequest

    ''' <summary>
    ''' Holds the number produced by the prefix handling in Create_Request_XML, not necessarily the
    ''' text the user typed.
    ''' </summary>
    Private companyNumberField As String

    ''' <summary>
    ''' Set only when a recognised prefix is found; otherwise it keeps the enum's default member.
    ''' </summary>
    Private companyTypeField As CompanyDataRequestCompanyType

    Private companyAuthenticationCodeField As String

    ''' <summary>
    ''' Filled with Today just before serialization, so the request always carries the day it was
    ''' built.
    ''' </summary>
    Private madeUpDateField As Date

    <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>
    Public Property CompanyNumber() As String
        Get
            Return Me.companyNumberField
        End Get
        Set(ByVal value As String)
            Me.companyNumberField = value
        End Set
    End Property

    Public Property CompanyType() As CompanyDataRequestCompanyType
        Get
            Return Me.companyTypeField
        End Get
        Set(ByVal value As CompanyDataRequestCompanyType)
            Me.companyTypeField = value
        End Set
    End Property

    Public Property CompanyAuthenticationCode() As String
        Get
            Return Me.companyAuthenticationCodeField
        End Get
        Set(ByVal value As String)
            Me.companyAuthenticationCodeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
    Public Property MadeUpDate() As Date
        Get
            Return Me.madeUpDateField
        End Get
        Set(ByVal value As Date)
            Me.madeUpDateField = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized as the xsi:schemaLocation attribute on the root element; the constructor sets its
    ''' value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")>
    Public schemaLocation As String

    ''' <summary>
    ''' A set ModGlobal.PMUseTestGateway selects the alpha schema location. The choice is made once
    ''' here, so changing the flag later does not affect an instance that already exists.
    ''' </summary>
    Public Sub New()
        If ModGlobal.PMUseTestGateway Then
            Me.schemaLocation = General.Versions_xsd.CompanyDataRequest_Alpha
        Else
            Me.schemaLocation = General.Versions_xsd.CompanyDataRequest
        End If
    End Sub

    ''' <summary>
    ''' Validates the company number and authentication code into ErrListIn, fills the request, and
    ''' writes the wrapped message to PathIn. It returns True on any failure. Every check runs
    ''' before the early return, so the caller gets all faults in one pass, and nothing is written
    ''' if any check failed.
    ''' </summary>
    Public Function Create_Request_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String,
                                       ByVal CompanyNumberIn As String,
                                       ByVal CAC_In As String) As Boolean
        Dim CreateError As Boolean = False
        Dim HoldPrefix As String = ""
        Dim CompanyNumberFinal As String = 0
        Dim Type As String = ""
        Dim HoldCompanyNumWithoutPrefix As String = CompanyNumberIn
        ' The following lines read Type, CompanyNumberFinal and HoldPrefix, relying on this
        ' converter to fill all three from the entered number.
        Dim ConvertedNumber As String = Helpers.CompanyPrefixConverter(HoldCompanyNumWithoutPrefix, Type, CompanyNumberFinal, HoldPrefix)

        ' For this type, the number is used exactly as the user entered it, replacing whatever the
        ' converter put in CompanyNumberFinal.
        If Type = "England & Wales Company" Then CompanyNumberFinal = CompanyNumberIn
        ' An "INVALID" type records one error but does not stop the method, so the prefix, number
        ' and code are still checked and their faults are added too.
        If Type = "INVALID" Then
            ErrListIn.Add(New CompSec_Errors With {.ErrMessage = "Company Number invalid registration number format",
                                                   .ErrSource = "FormSubmissionFormHeader.Create_XML"})
            CreateError = True
        End If
        ' An empty prefix or "XX" skips the prefix check entirely and leaves CompanyType as it
        ' was.
        If Not String.IsNullOrEmpty(HoldPrefix) And HoldPrefix <> "XX" Then
            ' As everywhere in this method, Validate returns True when it found a fault, and in
            ' that case it has already added the message to ErrListIn.
            If CompanyNumber_Prefix.Validate(ErrListIn, HoldPrefix) Then
                CreateError = True
            Else
                ' Maps each prefix to the enum member of the same name; for example, prefix "SC"
                ' sets CompanyType to SC. A prefix that passes validation but is not listed here
                ' leaves CompanyType unchanged.
                Select Case HoldPrefix
                    Case "EW" : Me.CompanyType = CompanyDataRequestCompanyType.EW
                    Case "SC" : Me.CompanyType = CompanyDataRequestCompanyType.SC
                    Case "NI" : Me.CompanyType = CompanyDataRequestCompanyType.NI
                    Case "R" : Me.CompanyType = CompanyDataRequestCompanyType.R
                    Case "OC" : Me.CompanyType = CompanyDataRequestCompanyType.OC
                    Case "SO" : Me.CompanyType = CompanyDataRequestCompanyType.SO
                    Case "NC" : Me.CompanyType = CompanyDataRequestCompanyType.NC
                End Select
            End If
        End If
        ' The name is fully qualified because, inside this class, a plain CompanyNumber would
        ' resolve to the class's own CompanyNumber property instead of the validator.
        If Global.CompanySecretary_APP.CHFilerClasses.CompanyNumber.Validate(ErrListIn, CompanyNumberFinal) Then
            CreateError = True
        Else
            Me.CompanyNumber = CompanyNumberFinal
        End If
        If CHFormClasses.CompanyAuthenticationCode.Validate(ErrListIn, CAC_In, "Company Authentication Code (CAC)") Then CreateError = True

        ' Returns before MadeUpDate and the code are set and before any output is written; the
        ' error list already holds every message.
        If CreateError Then Return CreateError
        Me.MadeUpDate = Today
        Me.CompanyAuthenticationCode = CAC_In


        ' Serialization captures the current property values, so all assignments must come before
        ' this call.
        Dim xRoot = Helpers.SerializeInMemory(Me)

        Dim GovTalkMSG As New GovTalkMessage
        ' The trailing arguments are passed as empty strings here. A True result from Create_XML
        ' counts as failure, the same as a validation error.
        If GovTalkMSG.Create_XML(ErrListIn, PathIn, "CompanyDataRequest", xRoot, General.CustomerGlobal.SenderID_GeneralFiles, General.CustomerGlobal.Password_GeneralFiles, "", "") Then CreateError = True
        Return CreateError
    End Function

    ''' <summary>
    ''' Finds the first CompanyData element in the envelope namespace of a reply file and
    ''' deserializes it. It returns Nothing for an empty path (after a message box), when no such
    ''' element exists, or on any load or parse error. On success it shows the company name in a
    ''' message box. It uses no state of this instance.
    ''' </summary>
    Public Function Load_CompanyData(ByVal CH_XMLFilePath As String) As CompanyData

        Dim CData As New CompanyData

        Try
            Dim xDoc As New System.Xml.XmlDocument
            ' With no resolver, external DTDs or entities referenced by the file are not fetched
            ' while loading.
            xDoc.XmlResolver = Nothing
            If String.IsNullOrEmpty(CH_XMLFilePath) Then
                MsgBox("Nothing to deserialize")
                Return Nothing
            End If
            xDoc.Load(CH_XMLFilePath)
            Dim nsmgr As New XmlNamespaceManager(xDoc.NameTable)
            ' The prefix exists only for the XPath query below. Because of "//", the whole
            ' document is searched and the first match in document order is used.
            nsmgr.AddNamespace("myprefix", "http://www.govtalk.gov.uk/CM/envelope")
            Dim xnList As System.Xml.XmlNode = xDoc.SelectSingleNode("//myprefix:CompanyData", nsmgr)
            ' If nothing matched, xnList is Nothing and this line throws; the Catch then turns
            ' that into a Nothing result.
            Dim attr As XmlAttribute = xnList.OwnerDocument.CreateAttribute("xmlns")
            attr.Value = "http://xmlgw.companieshouse.gov.uk"

            ' The appended attribute becomes part of OuterXml, so the text given to the serializer
            ' declares the namespace that this file's types are mapped to.
            xnList.Attributes.Append(attr)

            Dim SingleDirectorialSerializer As New XmlSerializer(GetType(CompanyData))
            ' The element's markup is parsed as a document of its own, which separates it from the
            ' surrounding envelope.
            Using oStringReader As New StringReader(xnList.OuterXml)
                CData = CType(SingleDirectorialSerializer.Deserialize(oStringReader), CompanyData)
            End Using
            MsgBox(CData.CompanyName)
        Catch ex As Exception
            Return Nothing
        End Try

        Return CData
    End Function
End Class

''' <summary>
''' Root element of a status acknowledgement. It carries no data beyond schemaLocation, so sending
''' it needs no input checks.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk"),  _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)>  _
Public Class StatusAck

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public schemaLocation As String

    ''' <summary>
    ''' Unlike CompanyDataRequest, this constructor ignores the test gateway flag and always uses
    ''' the same schema location.
    ''' </summary>
    Public Sub New()
        Me.schemaLocation = General.Versions_xsd.StatusAck
    End Sub

    ''' <summary>
    ''' Passes the Create_XML result straight back: True means the message could not be built or
    ''' written.
    ''' </summary>
    Public Function Generate_StatusAcknowlegement_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String) As Boolean
        Dim xRoot = Helpers.SerializeInMemory(Me)
        Dim GovTalkMsg As New GovTalkMessage
        Return GovTalkMsg.Create_XML(ErrListIn, PathIn, "StatusAck", xRoot, General.CustomerGlobal.SenderID_GeneralFiles, General.CustomerGlobal.Password_GeneralFiles, "", "")
    End Function
End Class

''' <summary>
''' Root element of a submission status query: a presenter ID plus one choice element holding either
''' a company number or a submission number. Each of the three public methods fills a different
''' subset of these.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk"),  _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)>  _
Public Class GetSubmissionStatus

    Private itemField As String

    ''' <summary>
    ''' The serializer never writes this member itself. XmlChoiceIdentifier points it at this member
    ''' to decide which element name Item gets. Both choices are String, so only this value tells
    ''' them apart.
    ''' </summary>
    Private itemElementNameField As ItemChoiceType

    Private presenterIDField As String

    ''' <summary>
    ''' For example, setting ItemElementName to SubmissionNumber and Item to "123" writes a
    ''' SubmissionNumber element containing 123. Setting Item alone leaves the enum's default choice
    ''' in effect.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CompanyNumber", GetType(String), DataType:="integer"),  _
     System.Xml.Serialization.XmlElementAttribute("SubmissionNumber", GetType(String)),  _
     System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
    Public Property Item() As String
        Get
            Return Me.itemField
        End Get
        Set(ByVal value As String)
            Me.itemField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ItemElementName() As ItemChoiceType
        Get
            Return Me.itemElementNameField
        End Get
        Set(ByVal value As ItemChoiceType)
            Me.itemElementNameField = value
        End Set
    End Property

    Public Property PresenterID() As String
        Get
            Return Me.presenterIDField
        End Get
        Set(ByVal value As String)
            Me.presenterIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public schemaLocation As String

    ''' <summary>
    ''' The schema location is fixed and does not depend on the test gateway flag.
    ''' </summary>
    Public Sub New()
        Me.schemaLocation = General.Versions_xsd.GetSubmissionStatus
    End Sub

    ''' <summary>
    ''' Requires a non-empty presenter ID, then serializes and wraps the query. Item and
    ''' ItemElementName are not set here, so they keep whatever values they already had. Returns
    ''' True on failure.
    ''' </summary>
    Public Function ByPresenterID(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String, ByVal PresenterIDIn As String) As Boolean
        Dim CreateError As Boolean = False
        ' When the ShowSchema setting under "cm+"/"controls" is "1", the schema location is shown
        ' before anything else runs. A missing key defaults to "0" and skips the message.
        If GetSetting("cm+", "controls", "ShowSchema", "0") = "1" Then MessageBox.Show(schemaLocation)

        ' Helpers.Required returns True, and adds to ErrListIn, when the value is missing.
        CreateError = Helpers.Required(ErrListIn, PresenterIDIn, " PresenterID")
        If CreateError Then Return CreateError
        Me.PresenterID = PresenterIDIn

        Dim xRoot = Helpers.SerializeInMemory(Me)
        Dim GovTalkMSG As New GovTalkMessage
        CreateError = GovTalkMSG.Create_XML(ErrListIn, PathIn, "GetSubmissionStatus", xRoot, General.CustomerGlobal.SenderID_GeneralFiles, General.CustomerGlobal.Password_GeneralFiles, "", "")
        Return CreateError
    End Function

    ''' <summary>
    ''' Returns the outcome as text: "True" on error and "False" otherwise. Both inputs are checked
    ''' before returning, so every fault lands in ErrListIn. An exception is shown in a message box,
    ''' and "True" is returned.
    ''' </summary>
    Public Function ByPresenterID_And_SubmissionNumber(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String, ByVal PresenterIDIn As String, ByVal SubmissionNumberIn As String) As String
        Dim CreateError As Boolean = False
        ' Req keeps the first failure, because CreateError is overwritten by the next check.
        ' Without Req, a missing presenter ID would be lost whenever the submission number is
        ' valid.
        Dim Req As Boolean = False

        If GetSetting("cm+", "controls", "ShowSchema", "0") = "1" Then MessageBox.Show(schemaLocation)

        Try

            CreateError = Helpers.Required(ErrListIn, PresenterIDIn, " PresenterID")
            If CreateError Then
                Req = True
            Else
                Me.PresenterID = PresenterIDIn
            End If

            CreateError = SubmissionNumber.Validate(ErrListIn, SubmissionNumberIn)
            If CreateError Then
                Req = True
            Else
                ' The choice is set before Item, so the value is written as a SubmissionNumber
                ' element.
                Me.ItemElementName = ItemChoiceType.SubmissionNumber
                Me.Item = SubmissionNumberIn
            End If
            ' Req is a Boolean, so it reaches the caller as the text "True".
            If Req Then Return Req

            Dim xRoot = Helpers.SerializeInMemory(Me)
            Dim GovTalkMSG As New GovTalkMessage
            ' Only this method also passes the submission number to Create_XML; the other methods
            ' pass an empty string there.
            CreateError = GovTalkMSG.Create_XML(ErrListIn, PathIn, "GetSubmissionStatus", xRoot, General.CustomerGlobal.SenderID_GeneralFiles, General.CustomerGlobal.Password_GeneralFiles, SubmissionNumberIn, "")
        Catch ex As Exception
            MsgBox(ex.Message)
            CreateError = True
        End Try
        Return CreateError
    End Function

    ''' <summary>
    ''' Same flow as the submission number query, but the choice holds a company number. There is no
    ''' Try block, so an exception reaches the caller. Both checks run before the early return.
    ''' </summary>
    Public Function ByPresenterID_And_CompanyNumber(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String, ByVal PresenterIDIn As String, ByVal CompanyNumberIn As String) As Boolean
        Dim CreateError As Boolean = False
        If GetSetting("cm+", "controls", "ShowSchema", "0") = "1" Then MessageBox.Show(schemaLocation)

        ' A single-line If/Else: either the failure flag is set or the ID is stored, never both.
        If Helpers.Required(ErrListIn, PresenterIDIn, " PresenterID") Then CreateError = True Else Me.PresenterID = PresenterIDIn

        ' Here the unqualified CompanyNumber refers to the validator, because this class has no
        ' property with that name.
        If CompanyNumber.Validate(ErrListIn, CompanyNumberIn) Then
            CreateError = True
        Else
            Me.ItemElementName = ItemChoiceType.CompanyNumber
            Me.Item = CompanyNumberIn
        End If

        If CreateError Then Return CreateError
        Dim xRoot = Helpers.SerializeInMemory(Me)
        Dim GovTalkMSG As New GovTalkMessage
        CreateError = GovTalkMSG.Create_XML(ErrListIn, PathIn, "GetSubmissionStatus", xRoot, General.CustomerGlobal.SenderID_GeneralFiles, General.CustomerGlobal.Password_GeneralFiles, "", "")
        Return CreateError
    End Function
End Class

''' <summary>
''' Root element of a status reply. Each submission is a separate Status element with no wrapper
''' around them.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk"),  _
 System.Xml.Serialization.XmlRootAttribute(Namespace:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)>  _
Public Class SubmissionStatus

    Private statusField() As SubmissionStatusStatus

    <System.Xml.Serialization.XmlElementAttribute("Status")> _
    Public Property Status() As SubmissionStatusStatus()
        Get
            Return Me.statusField
        End Get
        Set(ByVal value As SubmissionStatusStatus())
            Me.statusField = value
        End Set
    End Property
End Class

''' <summary>
''' One submission's status: its number, status code and company number, plus optional groups for
''' rejections, incorporation, change of name, charges and examiner. Groups absent from the reply
''' stay Nothing after deserialization.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>  _
Public Class SubmissionStatusStatus

    Private submissionNumberField As String

    Private statusCodeField As SubmissionStatusStatusStatusCode

    Private companyNumberField As String

    Private rejectionsField As SubmissionStatusStatusRejections

    Private incorporationDetailsField As SubmissionStatusStatusIncorporationDetails

    Private changeOfNameDetailsField As SubmissionStatusStatusChangeOfNameDetails

    Private examinerField As SubmissionStatusStatusExaminer

    Private chargeDetailsField As SubmissionStatusStatusChargeDetails

    Public Property SubmissionNumber() As String
        Get
            Return Me.submissionNumberField
        End Get
        Set(ByVal value As String)
            Me.submissionNumberField = value
        End Set
    End Property

    Public Property StatusCode() As SubmissionStatusStatusStatusCode
        Get
            Return Me.statusCodeField
        End Get
        Set(ByVal value As SubmissionStatusStatusStatusCode)
            Me.statusCodeField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as String while the schema type is xs:integer, like CompanyNumber on the request.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")> _
    Public Property CompanyNumber() As String
        Get
            Return Me.companyNumberField
        End Get
        Set(ByVal value As String)
            Me.companyNumberField = value
        End Set
    End Property

    Public Property Rejections() As SubmissionStatusStatusRejections
        Get
            Return Me.rejectionsField
        End Get
        Set(ByVal value As SubmissionStatusStatusRejections)
            Me.rejectionsField = value
        End Set
    End Property

    Public Property IncorporationDetails() As SubmissionStatusStatusIncorporationDetails
        Get
            Return Me.incorporationDetailsField
        End Get
        Set(ByVal value As SubmissionStatusStatusIncorporationDetails)
            Me.incorporationDetailsField = value
        End Set
    End Property

    Public Property ChangeOfNameDetails() As SubmissionStatusStatusChangeOfNameDetails
        Get
            Return Me.changeOfNameDetailsField
        End Get
        Set(ByVal value As SubmissionStatusStatusChangeOfNameDetails)
            Me.changeOfNameDetailsField = value
        End Set
    End Property

    Public Property ChargeDetails() As SubmissionStatusStatusChargeDetails
        Get
            Return Me.chargeDetailsField
        End Get
        Set(ByVal value As SubmissionStatusStatusChargeDetails)
            Me.chargeDetailsField = value
        End Set
    End Property

    Public Property Examiner() As SubmissionStatusStatusExaminer
        Get
            Return Me.examinerField
        End Get
        Set(ByVal value As SubmissionStatusStatusExaminer)
            Me.examinerField = value
        End Set
    End Property
End Class


''' <summary>
''' Rejections of one submission: a flat list of Reject elements plus one reference string for the
''' whole set.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>  _
Public Class SubmissionStatusStatusRejections

    Private rejectField() As SubmissionStatusStatusRejectionsReject

    Private rejectReferenceField As String

    <System.Xml.Serialization.XmlElementAttribute("Reject")> _
    Public Property Reject() As SubmissionStatusStatusRejectionsReject()
        Get
            Return Me.rejectField
        End Get
        Set(ByVal value As SubmissionStatusStatusRejectionsReject())
            Me.rejectField = value
        End Set
    End Property

    Public Property RejectReference() As String
        Get
            Return Me.rejectReferenceField
        End Get
        Set(ByVal value As String)
            Me.rejectReferenceField = value
        End Set
    End Property
End Class

''' <summary>
''' A single rejection reason, given as a code, a description and an instance number.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")>  _
Public Class SubmissionStatusStatusRejectionsReject

    Private rejectCodeField As String

    Private descriptionField As String

    Private instanceNumberField As Object

    Public Property RejectCode() As String
        Get
            Return Me.rejectCodeField
        End Get
        Set(ByVal value As String)
            Me.rejectCodeField = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property

    Public Property InstanceNumber() As Object
        Get
            Return Me.instanceNumberField
        End Get
        Set(ByVal value As Object)
            Me.instanceNumberField = value
        End Set
    End Property
End Class

''' <summary>
''' Details sent back for an incorporation: a document request key, the incorporation date and an
''' authentication code.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")> _
Public Class SubmissionStatusStatusIncorporationDetails

    Private docRequestKeyField As String

    Private incorporationDateField As Date

    Private authenticationCodeField As String

    Public Property DocRequestKey() As String
        Get
            Return Me.docRequestKeyField
        End Get
        Set(ByVal value As String)
            Me.docRequestKeyField = value
        End Set
    End Property

    ''' <summary>
    ''' Read as xs:date. If the element is absent, the property keeps the Date default, because it
    ''' is a non-nullable value type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property IncorporationDate() As Date
        Get
            Return Me.incorporationDateField
        End Get
        Set(ByVal value As Date)
            Me.incorporationDateField = value
        End Set
    End Property

    Public Property AuthenticationCode() As String
        Get
            Return Me.authenticationCodeField
        End Get
        Set(ByVal value As String)
            Me.authenticationCodeField = value
        End Set
    End Property
End Class

''' <summary>
''' Contact details from an examiner: a telephone number and free-text comment.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://xmlgw.companieshouse.gov.uk")> _
Public Class SubmissionStatusStatusExaminer

    Private telephoneField As String

    Private commentField As String

    Public Property Telephone() As String
        Get
            Return Me.telephoneField
        End Get
        Set(ByVal value As String)
            Me.telephoneField = value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return Me.commentField
        End Get
        Set(ByVal value As String)
            Me.commentField = value
        End Set
    End Property
End Class

#End Region


End Namespace
