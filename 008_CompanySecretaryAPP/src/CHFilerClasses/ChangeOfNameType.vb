' Models the ChangeOfName form for XML serialisation in the gateway namespace and builds the
' filing message for it. Create_XML checks the proposed name first. It then serialises this object
' in memory and hands that element to FormSubmission, which builds the submission element. That
' element goes to GovTalkMessage, which writes the envelope using PathIn and the general-files
' sender credentials. The submission element is passed ByRef between the two calls, so the GovTalk
' step depends on FormSubmission filling it in.
Imports System.Xml.Serialization
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.Helpers


Namespace CHFilerClasses

    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")> _
    <DebuggerStepThrough()> _
    <System.ComponentModel.DesignerCategory("code")> _
    <XmlType([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    <XmlRoot("ChangeOfName", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class ChangeOfNameType
        Implements ITransportable

        Private methodOfChangeField As ChangeOfNameTypeMethodOfChange

        Private proposedCompanyNameField As String

        Private meetingDateField As Date

        ''' <summary>
        ''' XmlSerializer pairs this flag with MeetingDate by the Specified naming convention.
        ''' MeetingDate is written only while the flag is True, so a caller that sets a date must
        ''' also set this flag, and the date is left out while it stays False.
        ''' </summary>
        Private meetingDateFieldSpecified As Boolean

        Private sameDayField As Nullable(Of Boolean)

        ''' <summary>
        ''' Same Specified convention for SameDay: while this stays False the element is omitted
        ''' even when SameDay holds a value.
        ''' </summary>
        Private sameDayFieldSpecified As Boolean

        Private noticeGivenField As ChangeOfNameTypeNoticeGiven

        Public Property MethodOfChange() As ChangeOfNameTypeMethodOfChange
            Get
                Return Me.methodOfChangeField
            End Get
            Set(ByVal value As ChangeOfNameTypeMethodOfChange)
                Me.methodOfChangeField = value
            End Set
        End Property

        Public Property ProposedCompanyName() As String
            Get
                Return Me.proposedCompanyNameField
            End Get
            Set(ByVal value As String)
                Me.proposedCompanyNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialised as xs:date, so only the date part is written and any time of day is dropped.
        ''' </summary>
        <XmlElement(DataType:="date")> _
        Public Property MeetingDate() As Date
            Get
                Return Me.meetingDateField
            End Get
            Set(ByVal value As Date)
                Me.meetingDateField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property MeetingDateSpecified() As Boolean
            Get
                Return Me.meetingDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.meetingDateFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' IsNullable lets a Nothing value be written as an element marked xsi:nil instead of being
        ''' left out, provided SameDaySpecified is True.
        ''' </summary>
        <XmlElement(IsNullable:=True)> _
        Public Property SameDay() As Nullable(Of Boolean)
            Get
                Return Me.sameDayField
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                Me.sameDayField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property SameDaySpecified() As Boolean
            Get
                Return Me.sameDayFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.sameDayFieldSpecified = value
            End Set
        End Property

        Public Property NoticeGiven() As ChangeOfNameTypeNoticeGiven
            Get
                Return Me.noticeGivenField
            End Get
            Set(ByVal value As ChangeOfNameTypeNoticeGiven)
                Me.noticeGivenField = value
            End Set
        End Property

#Region "Ported from prototype"
        ''' <summary>
        ''' Written as the xsi:schemaLocation attribute on the root element, taken from the shared
        ''' schema version values so the message names the schema it follows.
        ''' </summary>
        <XmlAttribute(AttributeName:="schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String = CompanySecretary_APP.General.Versions_xsd.NameChangeByResolution

#Region "Public Methods"

        ''' <summary>
        ''' The result is True if any stage sets it. Errors from each stage are collected in
        ''' ErrListIn, and ReturnedSubmissionNo is passed ByRef to FormSubmission so its value can
        ''' come back to the caller.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String, _
        ByVal CH_FilerFields As Dictionary(Of String, Object), Optional ByRef ReturnedSubmissionNo As String = "", _
        Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing, _
        Optional ByVal DocumentArrayIn As CHFormClasses.FormSubmissionDocument() = Nothing, _
        Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML


            Dim IsWholeMessageValid As Boolean = False

            ' Reads the ShowSchema value from the application's stored settings, defaulting to
            ' "0"; a value of "1" shows the schema location in a message box before the message is
            ' built.
            If GetSetting("cm+", "controls", "ShowSchema", "0") = "1" Then
                MessageBox.Show(schemaLocation)
            End If

            'validation of complete message is not poss due to import error corrections.
            If CompanySecretary_APP.CHFilerClasses.ProposedCompanyName.Validate(ErrListIn, Me.ProposedCompanyName) = True Then
                IsWholeMessageValid = True
                Return IsWholeMessageValid
            End If

            'Serialize this element to an xmlElement
            Dim SerializedClass As System.Xml.XmlElement
            ' SerializeInMemory turns this object, honouring the Specified flags, into the
            ' XmlElement that becomes the form body of the submission.
            SerializedClass = SerializeInMemory(Me)

            Dim submission_XMLElement As System.Xml.XmlElement = Nothing
            ' FormSubmission fills submission_XMLElement ByRef under the form type "ChangeOfName".
            ' It starts as Nothing, so if that call does not set it, the GovTalk step receives
            ' Nothing.
            Dim Submission As New CompanySecretary_APP.CHFormClasses.FormSubmission

            'Now call the formSubmission class to create the main submisison xml.
            If Submission.Create_XML(ErrListIn, SerializedClass, submission_XMLElement, "ChangeOfName", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, "", "") = True Then
                IsWholeMessageValid = True
            End If

            'now call the top level govtalk message to wrap everything previously serialized into something that ch can process.
            Dim GovTalk As New CompanySecretary_APP.CHGovClasses.GovTalkMessage
            ' The GovTalk call runs whatever the submission call returned, and its True also sets
            ' the result, so a True here does not show the submission step succeeded;
            ' UseThisRefNoIn is passed through for the message reference.
            If GovTalk.Create_XML(ErrListIn, PathIn, "ChangeOfName", submission_XMLElement,
                                  CustomerGlobal.SenderID_GeneralFiles, CustomerGlobal.Password_GeneralFiles,
                                  "", UseThisRefNoIn) = True Then
                IsWholeMessageValid = True
            End If

            Return IsWholeMessageValid

        End Function

#End Region

#End Region


    End Class


End Namespace
