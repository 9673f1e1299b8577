' Models an officer appointment for XML serialization in the Companies House gateway namespace: an
' appointment date, a consent-to-act flag, and one director, member or secretary detail object.
' Create_XML first validates the date, the consent flag and whichever detail type Item holds,
' adding messages to the caller's error list. It returns True before building anything if any
' check failed. Otherwise it serializes itself in memory, wraps that node in a form submission,
' and passes the submission node to a GovTalk message built with PathIn. True means some step
' reported an error.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Xml.Serialization
Imports CompanySecretary_APP.General

Namespace CHFilerClasses


    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
     System.Xml.Serialization.XmlRootAttribute("OfficerAppointment", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class OfficerApptType
        Implements ITransportable

        Private appointmentDateField As Date

        Private itemField As Object

        ''' <summary>
        ''' Only the exact lowercase text "false" blocks filing; empty or any other value passes.
        ''' </summary>
        Private ConsentToActField As String = String.Empty

        ''' <summary>
        ''' Serialized as xs:date, so only the date part of the value is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property AppointmentDate() As Date
            Get
                Return Me.appointmentDateField
            End Get
            Set(ByVal value As Date)
                Me.appointmentDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ConsentToAct")> _
        Public Property ConsentToAct() As String
            Get
                Return ConsentToActField
            End Get
            Set(ByVal Value As String)
                Me.ConsentToActField = Value
            End Set
        End Property

        ''' <summary>
        ''' The XML element name follows the runtime type of Item, so Item must hold one of these
        ''' three types to serialize.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Director", GetType(DirectorAppointmentType)), _
         System.Xml.Serialization.XmlElementAttribute("Member", GetType(MemberAppointmentType)), _
         System.Xml.Serialization.XmlElementAttribute("Secretary", GetType(SecretaryAppointmentType))> _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object)
                Me.itemField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            ' Every new instance carries the schema location, so the serialized root gets an
            ' xsi:schemaLocation attribute.
            Me.schemaLocation = Versions_xsd.OfficerAppointment
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String

        ''' <summary>
        ''' ReturnedSubmissionNo is handed through by reference to the form submission step.
        ''' </summary>
        Function Create_XML(ByRef ErrListInOut As List(Of CompSec_Errors), ByVal PathIn As String, ByVal CH_FilerFields As Generic.Dictionary(Of String, Object), Optional ByRef ReturnedSubmissionNo As String = "", Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing, Optional ByVal DocumentArrayIn() As CHFormClasses.FormSubmissionDocument = Nothing, Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML

            Dim ReturnedErrVal As Boolean = False
            Dim ContinueIn As Boolean = False

            'Validate the appointment date as general p/ccation
            ReturnedErrVal = PersonValidation.DateIsRequired(ErrListInOut, "Appointment Date", Me.AppointmentDate)
            ' ContinueIn works as a sticky error flag: later steps overwrite ReturnedErrVal but
            ' only ever set ContinueIn to True.
            If ReturnedErrVal = True Then ContinueIn = True

            'CUSTOMER REQUEST
            If Me.ConsentToAct = "false" Then
                ErrListInOut.Add(New CompSec_Errors() With {.ErrMessage = " Please tick the consent to act on the officer screen.",
                                                 .ErrNo = 6000,
                                                 .ErrSource = "Officer Changes"})

                ReturnedErrVal = True
                ContinueIn = True
            End If

            ' When Item is Nothing or of another type, no detail validation runs.
            If TypeOf (Me.Item) Is DirectorAppointmentType Then
                Dim DirectorAppointmentValidation As New DirectorAppointmentValidation(CType(Me.Item, DirectorAppointmentType))
                ReturnedErrVal = DirectorAppointmentValidation.Validate(ErrListInOut)
                If ReturnedErrVal = True Then ContinueIn = True
            ElseIf TypeOf (Me.Item) Is SecretaryAppointmentType Then
                Dim SecretaryAppointmentValidation As New SecretaryAppointmentValidation(CType(Me.Item, SecretaryAppointmentType))
                ReturnedErrVal = SecretaryAppointmentValidation.Validate(ErrListInOut)
                If ReturnedErrVal = True Then ContinueIn = True
            ElseIf TypeOf (Me.Item) Is MemberAppointmentType Then
                Dim MemberAppointmentValidation As New MemberAppointmentValidation(CType(Me.Item, MemberAppointmentType))
                ReturnedErrVal = MemberAppointmentValidation.Validate(ErrListInOut)
                If ReturnedErrVal = True Then ContinueIn = True
            End If

            ' Stops before serialization when any validation failed, so no submission is built
            ' from invalid data.
            If ContinueIn = True Then
                Return ContinueIn
            End If


            ' Serializes this object with the attributes above, giving an OfficerAppointment root
            ' in the gateway namespace.
            Dim OfficerApptNode As XmlElement = Helpers.SerializeInMemory(Me)
            Dim FormSubmissionNode As System.Xml.XmlElement = Nothing

            Dim CH_FilerFormSubmission As New CHFormClasses.FormSubmission

            ' A Nothing or empty reference number is passed on as an empty string.
            If String.IsNullOrEmpty(UseThisRefNoIn) Then
                ReturnedErrVal = CH_FilerFormSubmission.Create_XML(ErrListInOut, OfficerApptNode, FormSubmissionNode, "OfficerAppointment", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, "", "")
            Else
                ReturnedErrVal = CH_FilerFormSubmission.Create_XML(ErrListInOut, OfficerApptNode, FormSubmissionNode, "OfficerAppointment", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, UseThisRefNoIn, "")
            End If

            If ReturnedErrVal = True Then
                ContinueIn = True
            End If

            Dim _CHFilerGov As New CHGovClasses.GovTalkMessage
            ' Runs even when the form submission step reported an error. It uses the general-files
            ' sender ID and password from CustomerGlobal.
            ReturnedErrVal = _CHFilerGov.Create_XML(ErrListInOut, PathIn, "OfficerAppointment", FormSubmissionNode, CustomerGlobal.SenderID_GeneralFiles, CustomerGlobal.Password_GeneralFiles, "", UseThisRefNoIn)

            If ReturnedErrVal = True Then
                ContinueIn = True
            End If

            ' True if validation passed but either build step reported an error.
            Return ContinueIn

        End Function

    End Class
End Namespace
