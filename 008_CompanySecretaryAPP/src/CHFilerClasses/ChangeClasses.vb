' Defines the XML-serializable model for officer resignations and officer detail changes sent to
' the Companies House XML gateway, and two root types that turn a filled-in model into a
' submission. OfficerResignationType and OfficerChangeDetailsType are the entry points: a caller
' sets the date and the Item graph, then calls Create_XML. Create_XML validates, serializes the
' root in memory, wraps the result in a FormSubmission, and hands that form element to
' GovTalkMessage with the CustomerGlobal sender credentials and PathIn. Many Item properties are
' typed As Object and carry one of several element choices, and XmlSerializer picks the XML
' element name from the runtime type of the value.
Imports System.Xml
Imports System.Xml.Serialization
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHFormClasses
Imports CompanySecretary_APP.CHGovClasses

Namespace CHFilerClasses

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
  <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class PreviousNameType

    ''' <summary>
    ''' Holds one former name. The person classes below declare PreviousNames as a flat array, so
    ''' each entry becomes its own PreviousNames element with no wrapper. A Nothing string here is
    ''' left out of the XML rather than written as an empty element.
    ''' </summary>
    Private forenameField As String

    Private surnameField As String


    Public Property Forename() As String
      Get
        Return Me.forenameField
      End Get
      Set(ByVal value As String)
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
  End Class


  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  Xml.Serialization.XmlIncludeAttribute(GetType(DirectorPersonType)), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class PersonBaseType

    ''' <summary>
    ''' Holds the name fields shared by appointment persons. MemberAppointmentTypePerson and
    ''' SecretaryAppointmentTypePerson inherit these, and XmlSerializer writes base members before
    ''' derived ones. The XmlInclude for DirectorPersonType lets a member typed as this base hold
    ''' that derived type, which is then written with an xsi:type.
    ''' </summary>
    Private titleField As String

    Private forenameField As String

    Private otherForenamesField As String

    Private surnameField As String


    Public Property Title() As String
      Get
        Return Me.titleField
      End Get
      Set(ByVal value As String)
        Me.titleField = value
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


    Public Property OtherForenames() As String
      Get
        Return Me.otherForenamesField
      End Get
      Set(ByVal value As String)
        Me.otherForenamesField = value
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
  End Class
  ''' <summary>
  ''' Plain auto-property holder with the base name fields plus Nationality and DOB. It carries no
  ''' XmlType namespace and no date DataType, so any XML made from it uses the default namespace and
  ''' writes DOB as a full date-time. An unset DOB is Date.MinValue because Date is a value type.
  ''' </summary>
  Public Class PersonBaseTypeDL

    Public Property Title() As String
    Public Property Forename() As String
    Public Property OtherForenames() As String
    Public Property Surname() As String
    Public Property Nationality() As String
    Public Property DOB() As Date
  End Class


  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class MemberAppointmentType

    ''' <summary>
    ''' No DesignatedIndSpecified companion exists, so this enum is always serialized. If it is
    ''' never set, it goes out as the enum's zero value.
    ''' </summary>
    Private designatedIndField As MemberAppointmentTypeDesignatedInd

    Private itemField As Object


    Public Property DesignatedInd() As MemberAppointmentTypeDesignatedInd
      Get
        Return Me.designatedIndField
      End Get
      Set(ByVal value As MemberAppointmentTypeDesignatedInd)
        Me.designatedIndField = value
      End Set
    End Property


    ''' <summary>
    ''' The runtime type of the value selects the element. A CorporateOfficerAppointmentType is
    ''' written as Corporate and a MemberAppointmentTypePerson as Person. Any other type makes
    ''' XmlSerializer throw when it serializes, and Nothing writes no element.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Corporate", GetType(CorporateOfficerAppointmentType)), _
    Xml.Serialization.XmlElementAttribute("Person", GetType(MemberAppointmentTypePerson))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property


  End Class


  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class MemberAppointmentTypePerson
    Inherits PersonBaseType

    ''' <summary>
    ''' Member appointee: the inherited name fields, then service address, DOB, country of
    ''' residence, previous names and residential address, in that element order.
    ''' </summary>
    Private serviceAddressField As ServiceAddressType

    ''' <summary>
    ''' Date is a value type, so an unset DOB is Date.MinValue and is still written, because date
    ''' fields have no Specified switch.
    ''' </summary>
    Private dOBField As Date

    Private countryOfResidenceField As String

    Private previousNamesField() As PreviousNameType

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
    ''' DataType date writes only the calendar part, e.g. a DOB of 3 Mar 1970 14:00 becomes
    ''' 1970-03-03.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute(DataType:="date")> _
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


    ''' <summary>
    ''' The array is emitted as repeated PreviousNames elements. A Nothing or empty array emits
    ''' none.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("PreviousNames")> _
    Public Property PreviousNames() As PreviousNameType()
      Get
        Return Me.previousNamesField
      End Get
      Set(ByVal value() As PreviousNameType)
        Me.previousNamesField = value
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


  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class SecretaryAppointmentType

    Private itemField As Object


    ''' <summary>
    ''' Same choice as in MemberAppointmentType, except that a person must be a
    ''' SecretaryAppointmentTypePerson, which has no DOB or residential address.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Corporate", GetType(CorporateOfficerAppointmentType)), _
    Xml.Serialization.XmlElementAttribute("Person", GetType(SecretaryAppointmentTypePerson))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property
  End Class
  ''' <summary>
  ''' Auto-property version of SecretaryAppointmentType with an extra AppointmentDate. It has no
  ''' class-level XmlType namespace, so its elements serialize in the default namespace, while the
  ''' Item choice mapping matches SecretaryAppointmentType.
  ''' </summary>
  Public Class SecretaryAppointmentTypeapp
    <Xml.Serialization.XmlElementAttribute("Corporate", GetType(CorporateOfficerAppointmentType)), _
    Xml.Serialization.XmlElementAttribute("Person", GetType(SecretaryAppointmentTypePerson))> _
    Public Property Item() As Object
    ''' <summary>
    ''' Written as a date-only value; an unset AppointmentDate goes out as Date.MinValue.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property AppointmentDate() As Date
  End Class
  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class SecretaryAppointmentTypePerson
    Inherits PersonBaseType

    ''' <summary>
    ''' Secretary appointee: the inherited name fields plus service address and previous names only.
    ''' Unlike the member person, there is no DOB, residential address or country of residence.
    ''' </summary>
    Private serviceAddressField As ServiceAddressType

    Private previousNamesField() As PreviousNameType

    Public Property ServiceAddress() As ServiceAddressType
      Get
        Return Me.serviceAddressField
      End Get
      Set(ByVal value As ServiceAddressType)
        Me.serviceAddressField = value
      End Set
    End Property

    <Xml.Serialization.XmlElementAttribute("PreviousNames")> _
    Public Property PreviousNames() As PreviousNameType()
      Get
        Return Me.previousNamesField
      End Get
      Set(ByVal value() As PreviousNameType)
        Me.previousNamesField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlRootAttribute("OfficerResignation", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False), _
  Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
      System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
      Serializable(), _
      System.Diagnostics.DebuggerStepThrough(), _
      System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class OfficerResignationType
    Implements ITransportable

    ''' <summary>
    ''' Required by Create_XML, where DateIsRequired checks it before anything is serialized.
    ''' </summary>
    Private resignationDateField As Date

    Private itemField As Object

    ''' <summary>
    ''' Written as the xsi:schemaLocation attribute on the OfficerResignation root element. The
    ''' constructor sets it from Versions_xsd.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(AttributeName:="schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public schemaLocation As String

    <Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property ResignationDate() As Date
      Get
        Return Me.resignationDateField
      End Get
      Set(ByVal value As Date)
        Me.resignationDateField = value
      End Set
    End Property

    ''' <summary>
    ''' Exactly these three types are accepted, and Create_XML branches on the same three to pick a
    ''' validator. The element becomes Director, Member or Secretary according to the runtime type.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Director", GetType(DirectorResignationType)), _
     Xml.Serialization.XmlElementAttribute("Member", GetType(MemberResignationType)), _
     Xml.Serialization.XmlElementAttribute("Secretary", GetType(SecretaryResignationType))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property

    ''' <summary>
    ''' XmlSerializer also calls this parameterless constructor when it deserializes. A
    ''' schemaLocation attribute in the input overwrites the value set here, and when the attribute
    ''' is absent this value remains.
    ''' </summary>
    Public Sub New()
      Me.schemaLocation = Versions_xsd.OfficerResignation
    End Sub

    ''' <summary>
    ''' Returns True when any stage reported a problem and False when all stages passed; details are
    ''' appended to ErrListInOut. ReturnedSubmissionNo is passed ByRef into
    ''' FormSubmission.Create_XML, so any number assigned there reaches the caller. UseThisRefNoIn
    ''' is passed to both the form and message steps.
    ''' </summary>
    Public Function Create_XML(ByRef ErrListInOut As List(Of CompSec_Errors), _
                               ByVal PathIn As String, _
                               ByVal CH_FilerFields As Dictionary(Of String, Object), _
                               Optional ByRef ReturnedSubmissionNo As String = "", _
                               Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing, _
                               Optional ByVal DocumentArrayIn As FormSubmissionDocument() = Nothing, _
                               Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML

      ' Each helper's True result means it reported errors, so Success holds the latest raw result
      ' and HasErrors accumulates them.
      Dim Success As Boolean = False
      Dim HasErrors As Boolean = False

      ' GetSetting reads the ShowSchema value from the application's registry settings, with a
      ' default of "0". Only the exact string "1" shows the schema location in a message box
      ' before filing continues.
      Dim Value As String = GetSetting("cm+", "controls", "ShowSchema", "0")
      If Value = "1" Then
        MessageBox.Show(schemaLocation)
      End If

      'Validation first
      Success = PersonValidation.DateIsRequired(ErrListInOut, "ResignationDate Date", Me.ResignationDate)
      ' A True result means the date check logged an error. Execution continues into the
      ' officer-specific check, so both sets of errors are collected in one pass.
      If Success Then
        HasErrors = True
      End If

      ' Validation is chosen by the runtime type of Item. If Item is Nothing or some other type,
      ' only the resignation date is checked.
      If TypeOf (Me.Item) Is DirectorResignationType Then
        'Director change
        Dim v As New DirectorResignationValidation(CType(Me.Item, DirectorResignationType))
        ' The validator receives the director resignation payload and appends its own messages to
        ' ErrListInOut.
        Success = v.Validate(ErrListInOut)
        If Success Then
          HasErrors = True
        End If
      ElseIf TypeOf (Me.Item) Is SecretaryResignationType Then
        ' Same pattern for a secretary resignation, whose Person carries no DOB.
        Dim v As New SecretaryResignationValidation(CType(Me.Item, SecretaryResignationType))
        Success = v.Validate(ErrListInOut)
        If Success Then
          HasErrors = True
        End If
      ElseIf TypeOf (Me.Item) Is MemberResignationType Then
        ' Same pattern for a member resignation.
        Dim v As New MemberResignationValidation(CType(Me.Item, MemberResignationType))
        Success = v.Validate(ErrListInOut)
        If Success Then
          HasErrors = True
        End If
      End If

      ' Any validation error returns True here, before any XML is built. For example, a missing
      ' resignation date with a valid director payload still ends here, so no form or message is
      ' created.
      If HasErrors Then
        Return HasErrors
      End If

      '2nd write the Client XML and do the links to the Form and the Message Class 
      '1st serialize this class
      Dim ClientXml As XmlElement = Helpers.SerializeInMemory(Me)

      ' FormXMLElement starts as Nothing and carries the form-level XML from
      ' FormSubmission.Create_XML into the GovTalkMessage call.
      Dim FormXMLElement As XmlElement = Nothing
      Dim FormObj As New FormSubmission
      ' Both branches pass the same arguments except the reference number. A Nothing or empty
      ' UseThisRefNoIn is sent as "", and any other value is passed through unchanged.
      If String.IsNullOrEmpty(UseThisRefNoIn) Then
        Success = FormObj.Create_XML(ErrListInOut, ClientXml, FormXMLElement, _
                                "OfficerResignation", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, "", "")
      Else
        Success = FormObj.Create_XML(ErrListInOut, ClientXml, FormXMLElement, "OfficerResignation", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, UseThisRefNoIn, "")

      End If

      ' The form step's result only raises HasErrors, and control goes on to the message step
      ' whatever the outcome.
      If Success Then
        HasErrors = True
      End If

      'create post string
      Dim mesObj As New GovTalkMessage
      ' The same "OfficerResignation" name is passed as for the form. The general-files sender ID
      ' and password come from CustomerGlobal, and PathIn is forwarded unchanged.
      Success = mesObj.Create_XML(ErrListInOut, PathIn, "OfficerResignation", FormXMLElement, CustomerGlobal.SenderID_GeneralFiles, CustomerGlobal.Password_GeneralFiles, "", UseThisRefNoIn)
      If Success Then
        HasErrors = True
      End If

      ' True if the form step or the message step reported errors, otherwise False.
      Return HasErrors

    End Function


  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class DirectorResignationType

    Private itemField As Object

    ''' <summary>
    ''' A String value is written as CorporateName text, e.g. "Acme Ltd" becomes a CorporateName
    ''' element holding that text. A DirectorResignationTypePerson is written as Person.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("CorporateName", GetType(String)), _
     Xml.Serialization.XmlElementAttribute("Person", GetType(DirectorResignationTypePerson))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class DirectorResignationTypePerson
    Inherits PersonChangeType

    ''' <summary>
    ''' The resigning director is identified by the PersonChangeType name fields plus this DOB.
    ''' </summary>
    Private dOBField As Date

    <Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property DOB() As Date
      Get
        Return Me.dOBField
      End Get
      Set(ByVal value As Date)
        Me.dOBField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class PersonChangeType

    ''' <summary>
    ''' Identifies an existing person by name. XmlSerializer writes elements in declaration order,
    ''' here Title, Surname, Forename, OtherForenames, which differs from PersonBaseType, so
    ''' reordering these properties changes the XML.
    ''' </summary>
    Private titleField As String

    Private surnameField As String

    Private forenameField As String

    Private otherForenamesField As String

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

    Public Property OtherForenames() As String
      Get
        Return Me.otherForenamesField
      End Get
      Set(ByVal value As String)
        Me.otherForenamesField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class MemberResignationType

    Private itemField As Object

    ''' <summary>
    ''' Same choice as DirectorResignationType: a corporate member is named by a string, a person by
    ''' MemberResignationTypePerson.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("CorporateName", GetType(String)), _
     Xml.Serialization.XmlElementAttribute("Person", GetType(MemberResignationTypePerson))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class MemberResignationTypePerson
    Inherits PersonChangeType

    ''' <summary>
    ''' Together with the inherited name fields, this DOB identifies the resigning member.
    ''' </summary>
    Private dOBField As Date

    <Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property DOB() As Date
      Get
        Return Me.dOBField
      End Get
      Set(ByVal value As Date)
        Me.dOBField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class SecretaryResignationType

    Private itemField As Object

    ''' <summary>
    ''' A secretary person is a bare PersonChangeType, so secretary resignations carry names only
    ''' and no DOB.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("CorporateName", GetType(String)), _
     Xml.Serialization.XmlElementAttribute("Person", GetType(PersonChangeType))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlRootAttribute("OfficerChangeDetails", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False), _
  Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
      System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
      Serializable(), _
      System.Diagnostics.DebuggerStepThrough(), _
      System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class OfficerChangeDetailsType
    Implements ITransportable

    ''' <summary>
    ''' A value type, so an unset DateOfChange is Date.MinValue. Create_XML checks it with
    ''' DateIsRequired under the label "Date Of Change".
    ''' </summary>
    Private dateOfChangeField As Date

    Private itemField As Object

    ''' <summary>
    ''' Emitted as xsi:schemaLocation on the OfficerChangeDetails root. It is filled from
    ''' Versions_xsd.OfficerChange in the constructor.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(AttributeName:="schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public schemaLocation As String

    <Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property DateOfChange() As Date
      Get
        Return Me.dateOfChangeField
      End Get
      Set(ByVal value As Date)
        Me.dateOfChangeField = value
      End Set
    End Property

    ''' <summary>
    ''' The element name follows the runtime type, and Create_XML dispatches validation on the same
    ''' three types.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Director", GetType(OfficerChangeDetailsTypeDirector)), _
     Xml.Serialization.XmlElementAttribute("Member", GetType(OfficerChangeDetailsTypeMember)), _
     Xml.Serialization.XmlElementAttribute("Secretary", GetType(OfficerChangeDetailsTypeSecretary))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property

    ''' <summary>
    ''' Runs for both construction and deserialization. A schemaLocation read from XML replaces this
    ''' value.
    ''' </summary>
    Public Sub New()
      Me.schemaLocation = Versions_xsd.OfficerChange
    End Sub

    ''' <summary>
    ''' Same pipeline as the resignation filing: validate, serialize, build the form, build the
    ''' message. There is no ShowSchema prompt. Returns True when any stage reported errors.
    ''' </summary>
    Public Function Create_XML(ByRef ErrListInOut As List(Of CompSec_Errors), _
                            ByVal PathIn As String, _
                            ByVal CH_FilerFields As Dictionary(Of String, Object), _
                            Optional ByRef ReturnedSubmissionNo As String = "", _
                            Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing, _
                            Optional ByVal DocumentArrayIn As FormSubmissionDocument() = Nothing, _
                            Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML
      Dim Success As Boolean = False
      Dim HasErrors As Boolean = False

      'Validation first
      Success = PersonValidation.DateIsRequired(ErrListInOut, "Date Of Change", Me.DateOfChange)
      ' A True result from DateIsRequired means the change date failed its check. Execution still
      ' continues, so officer errors are collected too.
      If Success Then
        HasErrors = True
      End If

      ' If Item is Nothing or an unmatched type, no officer-level validation runs and only the
      ' date check counts.
      If TypeOf (Me.Item) Is OfficerChangeDetailsTypeDirector Then
        'Director change
        Dim v As New DirectorChangesValidation(CType(Me.Item, OfficerChangeDetailsTypeDirector))
        ' The director validator receives the Director choice object, either Corporate or Person,
        ' and appends its messages.
        Success = v.Validate(ErrListInOut)
        If Success Then
          HasErrors = True
        End If
      ElseIf TypeOf (Me.Item) Is OfficerChangeDetailsTypeSecretary Then
        Dim v As New SecretaryChangesValidation(CType(Me.Item, OfficerChangeDetailsTypeSecretary))
        ' Secretary changes use their own validator on the Secretary choice object.
        Success = v.Validate(ErrListInOut)
        If Success Then
          HasErrors = True
        End If
      ElseIf TypeOf (Me.Item) Is OfficerChangeDetailsTypeMember Then
        Dim v As New MemberChangesValidation(CType(Me.Item, OfficerChangeDetailsTypeMember))
        ' Member changes use MemberChangesValidation on the Member choice object.
        Success = v.Validate(ErrListInOut)
        If Success Then
          HasErrors = True
        End If
      End If

      ' Invalid data never reaches serialization, so on this path no form or message is built.
      If HasErrors Then
        Return HasErrors
      End If

      '2nd write the Client XML and do the links to the Form and the Message Class 
      '1st serialize this class
      Dim ClientXml As XmlElement = Helpers.SerializeInMemory(Me)

      Dim FormXMLElement As XmlElement = Nothing
      Dim FormObj As New FormSubmission
      ' Normalizes a Nothing reference number to "" for the form step. A non-empty value reuses
      ' that reference.
      If String.IsNullOrEmpty(UseThisRefNoIn) Then
        Success = FormObj.Create_XML(ErrListInOut, ClientXml, FormXMLElement, _
                                "OfficerChangeDetails", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, "", "")
      Else
        Success = FormObj.Create_XML(ErrListInOut, ClientXml, FormXMLElement, "OfficerChangeDetails", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, UseThisRefNoIn, "")
      End If

      ' A form failure sets HasErrors, but the message step below runs regardless.
      If Success Then
        HasErrors = True
      End If

      'create post string
      Dim mesObj As New GovTalkMessage
      ' Uses the same general-files credentials as the resignation filing, with
      ' "OfficerChangeDetails" as the form name.
      Success = mesObj.Create_XML(ErrListInOut, PathIn, "OfficerChangeDetails", FormXMLElement, CustomerGlobal.SenderID_GeneralFiles, CustomerGlobal.Password_GeneralFiles, "", UseThisRefNoIn)
      If Success Then
        HasErrors = True
      End If

      ' True if the form step or the message step flagged errors.
      Return HasErrors


    End Function

  End Class

  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class OfficerChangeDetailsTypeDirector

    Private itemField As Object

    ''' <summary>
    ''' A CorporateChangeType value becomes a Corporate element and an
    ''' OfficerChangeDetailsTypeDirectorPerson becomes a Person element. Any other type cannot be
    ''' serialized.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Corporate", GetType(CorporateChangeType)), _
     Xml.Serialization.XmlElementAttribute("Person", GetType(OfficerChangeDetailsTypeDirectorPerson))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class CorporateChangeType

    ''' <summary>
    ''' CorporateName identifies the existing corporate officer, and Change holds the new values
    ''' being filed.
    ''' </summary>
    Private corporateNameField As String

    Private changeField As CorporateChangeTypeChange

    Public Property CorporateName() As String
      Get
        Return Me.corporateNameField
      End Get
      Set(ByVal value As String)
        Me.corporateNameField = value
      End Set
    End Property

    Public Property Change() As CorporateChangeTypeChange
      Get
        Return Me.changeField
      End Get
      Set(ByVal value As CorporateChangeTypeChange)
        Me.changeField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class CorporateChangeTypeChange

    ''' <summary>
    ''' Holds replacement values only. Members left as Nothing are omitted from the XML, so a
    ''' name-only change writes just the CorporateName element inside Change.
    ''' </summary>
    Private corporateNameField As String

    Private addressField As CompanyAddressType

    Private companyIdentificationField As CompanyIdentification

    Public Property CorporateName() As String
      Get
        Return Me.corporateNameField
      End Get
      Set(ByVal value As String)
        Me.corporateNameField = value
      End Set
    End Property

    Public Property Address() As CompanyAddressType
      Get
        Return Me.addressField
      End Get
      Set(ByVal value As CompanyAddressType)
        Me.addressField = value
      End Set
    End Property


    Public Property CompanyIdentification() As CompanyIdentification
      Get
        Return Me.companyIdentificationField
      End Get
      Set(ByVal value As CompanyIdentification)
        Me.companyIdentificationField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class OfficerChangeDetailsTypeDirectorPerson
    Inherits PersonChangeType

    ''' <summary>
    ''' The inherited name fields and this DOB identify the director as currently recorded, and
    ''' Change carries the new details.
    ''' </summary>
    Private dOBField As Date

    Private changeField As OfficerChangeDetailsTypeDirectorPersonChange

    ''' <summary>
    ''' Date-only, e.g. 1 Jan 1980 is written as 1980-01-01. An unset value is written as
    ''' Date.MinValue's date.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property DOB() As Date
      Get
        Return Me.dOBField
      End Get
      Set(ByVal value As Date)
        Me.dOBField = value
      End Set
    End Property

    Public Property Change() As OfficerChangeDetailsTypeDirectorPersonChange
      Get
        Return Me.changeField
      End Get
      Set(ByVal value As OfficerChangeDetailsTypeDirectorPersonChange)
        Me.changeField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class OfficerChangeDetailsTypeDirectorPersonChange
    Inherits PersonChangeDetails

    ''' <summary>
    ''' New director details. The inherited Name and ServiceAddress are written first, then
    ''' ResidentialAddress, Nationality, CountryOfResidence and Occupation, each omitted when
    ''' Nothing.
    ''' </summary>
    Private residentialAddressField As ResidentialAddressType

    Private nationalityField As String

    Private countryOfResidenceField As String

    Private occupationField As String

    Public Property ResidentialAddress() As ResidentialAddressType
      Get
        Return Me.residentialAddressField
      End Get
      Set(ByVal value As ResidentialAddressType)
        Me.residentialAddressField = value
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

    Public Property Occupation() As String
      Get
        Return Me.occupationField
      End Get
      Set(ByVal value As String)
        Me.occupationField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
   System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
   Serializable(), _
   System.Diagnostics.DebuggerStepThrough(), _
   System.ComponentModel.DesignerCategoryAttribute("code")> _
   Partial Public Class PersonChangeDetails

    ''' <summary>
    ''' Base for per-person change blocks. Name holds the replacement name and ServiceAddress the
    ''' new service address, and either is left out of the XML when Nothing.
    ''' </summary>
    Private nameField As NewNameDetailsType

    Private serviceAddressField As PersonChangeDetailsServiceAddress

    Public Property Name() As NewNameDetailsType
      Get
        Return Me.nameField
      End Get
      Set(ByVal value As NewNameDetailsType)
        Me.nameField = value
      End Set
    End Property

    Public Property ServiceAddress() As PersonChangeDetailsServiceAddress
      Get
        Return Me.serviceAddressField
      End Get
      Set(ByVal value As PersonChangeDetailsServiceAddress)
        Me.serviceAddressField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class NewNameDetailsType

    ''' <summary>
    ''' Replacement name, serialized in declaration order Title, Surname, Forename, OtherForenames,
    ''' which is the same order as PersonChangeType.
    ''' </summary>
    Private titleField As String

    Private surnameField As String

    Private forenameField As String

    Private otherForenamesField As String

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

    Public Property OtherForenames() As String
      Get
        Return Me.otherForenamesField
      End Get
      Set(ByVal value As String)
        Me.otherForenamesField = value
      End Set
    End Property
  End Class


  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
  System.Diagnostics.DebuggerStepThrough(), _
  System.ComponentModel.DesignerCategoryAttribute("code")> _
  Partial Public Class PersonChangeDetailsServiceAddress
    Inherits ServiceAddressType

    ''' <summary>
    ''' Serialized only when ResidentialAddressUnchangedIndSpecified is True. Otherwise no element
    ''' is written, even if a value was assigned.
    ''' </summary>
    Private residentialAddressUnchangedIndField As PersonChangeDetailsServiceAddressResidentialAddressUnchangedInd

    Private residentialAddressUnchangedIndFieldSpecified As Boolean

    Public Property ResidentialAddressUnchangedInd() As PersonChangeDetailsServiceAddressResidentialAddressUnchangedInd
      Get
        Return Me.residentialAddressUnchangedIndField
      End Get
      Set(ByVal value As PersonChangeDetailsServiceAddressResidentialAddressUnchangedInd)
        Me.residentialAddressUnchangedIndField = value
      End Set
    End Property

    ''' <summary>
    ''' XmlSerializer links a Boolean property named after another member plus "Specified" to that
    ''' member. It is XmlIgnore'd so it never appears in the XML itself, and it must be set to True
    ''' for the indicator to be written or read back.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ResidentialAddressUnchangedIndSpecified() As Boolean
      Get
        Return Me.residentialAddressUnchangedIndFieldSpecified
      End Get
      Set(ByVal value As Boolean)
        Me.residentialAddressUnchangedIndFieldSpecified = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
  Serializable(), _
   System.Diagnostics.DebuggerStepThrough(), _
   System.ComponentModel.DesignerCategoryAttribute("code")> _
   Partial Public Class OfficerChangeDetailsTypeMember

    Private itemField As Object

    ''' <summary>
    ''' A CorporateMemberChangeType value is written as a Corporate element and an
    ''' OfficerChangeDetailsTypeMemberPerson as a Person element. MemberChangesValidation receives
    ''' this object from OfficerChangeDetailsType.Create_XML.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Corporate", GetType(CorporateMemberChangeType)), _
     Xml.Serialization.XmlElementAttribute("Person", GetType(OfficerChangeDetailsTypeMemberPerson))> _
    Public Property Item() As Object
      Get
        Return Me.itemField
      End Get
      Set(ByVal value As Object)
        Me.itemField = value
      End Set
    End Property
  End Class

  <Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
    Serializable(), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
   Partial Public Class CorporateMemberChangeType

    ''' <summary>
    ''' Names the existing corporate member.
    ''' </summary>
    Private corporateNameField As String

    ''' <summary>
    ''' Holds the replacement details for the corporate member. When Nothing, no Change element is
    ''' written.
    ''' </summary>
    Private changeField As CorporateMemberChangeTypeChange

    Public Property CorporateName() As String
      Get
        Return Me.corporateNameField
      End Get
      Set(ByVal value As String)
        Me.corporateNameField = value
      End Set
    End Property

    Public Property Change() As CorporateMemberChangeTypeChange
      Get
        Return Me.changeField
      End Get
      Set(ByVal value As CorporateMemberChangeTypeChange)
        Me.changeField = value
      End Set
    End Property
  End Class


End Namespace
