' Wraps a Companies House payload in a GovTalk envelope, writes it to a file, sends it and logs
' the submission. GovTalkMessage.Create_XML builds the header, the GovTalk details and the body in
' that order, and GovTalkMessageHeader.Create_XML in turn builds the message details and the
' sender details. All steps share one error list passed by reference. Any error stops the run
' before the file is written, except for GetSubmissionStatus: it is still written and logged, but
' not sent, when the list holds errors. The return value is True when any step failed.
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHFilerClasses

Namespace CHGovClasses

    ''' <summary>
    ''' Envelope root in the GovTalk namespace. The constructor fills schemaLocation from the shared
    ''' schema version table.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.govtalk.gov.uk/CM/envelope", IsNullable:=False)> _
    Public Class GovTalkMessage

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String

        Private envelopeVersionField As String

        Private headerField As GovTalkMessageHeader

        Private govTalkDetailsField As GovTalkMessageGovTalkDetails

        Private bodyField As GovTalkMessageBody

        Public Sub New()
            MyBase.New()
            schemaLocation = CompanySecretary_APP.General.Versions_xsd.GovTalkMessage
        End Sub

        ''' <summary>
        ''' Returns True on failure, with the reasons in ErrList_InOut, and any exception from a
        ''' step is passed on to the caller. ClientId_In, when given, picks the client that the
        ''' submission is logged against.
        ''' </summary>
        Public Function Create_XML(ByRef ErrList_InOut As List(Of CompSec_Errors), ByVal PathIn As String, ByVal ClassIn As String, ByVal PayloadIn As System.Xml.XmlElement, ByVal SenderIDIn As String, ByVal PasswordIn As String, Optional ByVal SubmissionNo_In As String = "", Optional ByVal ClientId_In As String = "") As Boolean
            Dim AnyBatchErrors As Boolean = False
            Dim AnyFieldErrors As Boolean = False
            Try
                EnvelopeVersion = "1.0"
                ' These fixed submission numbers alter the inputs. The first drops the payload, so
                ' the null-payload check below fails; the second replaces the password; a third,
                ' further down, overwrites the transaction ID.
                If SubmissionNo_In = "6A2B00" Then
                    PayloadIn = Nothing
                End If
                If SubmissionNo_In = "70AABD" Then
                    PasswordIn = "Dummy Test Password"
                End If

                'Header
                Dim Tmp_GovTalkMessageHeader As New CHGovClasses.GovTalkMessageHeader
                Me.Header = Tmp_GovTalkMessageHeader.Create_XML(ErrList_InOut, AnyFieldErrors, ClassIn, SenderIDIn, PasswordIn)
                If AnyFieldErrors = True Then
                    AnyBatchErrors = True
                End If

                ' Reset so that a header failure is not read as a details failure. AnyBatchErrors
                ' keeps the overall result.
                AnyFieldErrors = False

                Dim Tmp_GovTalkMessageGovTalkDetailsHeader As New CHGovClasses.GovTalkMessageGovTalkDetails
                Me.GovTalkDetails = Tmp_GovTalkMessageGovTalkDetailsHeader.Create_XML(ErrList_InOut, AnyFieldErrors)
                If AnyFieldErrors = True Then
                    AnyBatchErrors = True
                End If

                ' Uses error number 1004, the same number FormSubmission uses for its own
                ' missing-payload case.
                If PayloadIn Is Nothing Then
                    AnyBatchErrors = True
                    ErrList_InOut.Add(New CompSec_Errors With {
                                         .ErrMessage = ClassIn & "  - has not been sent to Companies House - Please correct any data or authorisation issues and re-send this form.",
                                         .ErrNo = "1004",
                                         .ErrSource = "GovTalkMessage.Create_XML Payload Check"})
                End If

                'Errors
                If AnyBatchErrors = True Then
                    ' A status check falls through even when errors were found, so its request is
                    ' still written to file and logged.
                    If ClassIn <> "GetSubmissionStatus" Then
                        Return AnyBatchErrors
                    End If
                End If

                Dim Tmp_GovTalkMessageBody As New CHGovClasses.GovTalkMessageBody
                ' The payload becomes the body's only child. For a status check that reached this
                ' point with errors, it can be Nothing.
                Tmp_GovTalkMessageBody.Any = New System.Xml.XmlElement() {PayloadIn}
                Me.Body = Tmp_GovTalkMessageBody

                If SubmissionNo_In = "70A6B7" Then
                    Me.Header.MessageDetails.TransactionID = "Dummy Test"
                End If


                'Save XML File for Sending
                Dim SS As New General_Submissions
                General.Helpers.BuildResponseFile(PathIn, General.CustomerGlobal.CH_Postfix)

                Dim GMT As New GovTalkMessage
                Dim GMT_Type As Type = GetType(CHGovClasses.GovTalkMessage)

                Dim IsStatusCheckSubmission As Boolean = False

                ' Any entry in the shared list counts, including entries added before this call,
                ' because the list comes in by reference. Such a status check is saved and logged
                ' but not sent.
                If ClassIn = "GetSubmissionStatus" Then
                    If ErrList_InOut.Count > 0 Then
                        IsStatusCheckSubmission = True
                    End If
                End If

                ' The file must exist before empty elements can be stripped from it. Stripping
                ' first means the file at PathIn is already cleaned when it is handed to
                ' SendToCompaniesHouse.
                CompanySecretary_APP.General.Helpers.SerializeToFile(Me, PathIn)
                CompanySecretary_APP.General.Helpers.RemoveEmptyXMLElements(PathIn)
                If IsStatusCheckSubmission = False Then

                    'Send to Companies House
                    Dim coms As New CompanySecretary_APP.General.CompaniesHouse
                    AnyFieldErrors = coms.SendToCompaniesHouse(PathIn)
                    If AnyFieldErrors = True Then
                        AnyBatchErrors = True
                    End If

                End If

                'Log
                Select Case ClassIn
                    ' Status checks are logged against their submission number, and data requests
                    ' and company-details queries are not logged. Every other form is logged as a
                    ' new submission for a client.
                    Case "GetSubmissionStatus"
                        AnyFieldErrors = SS.LogGetStatusSubmission(ErrList_InOut, PathIn, "GetSubmissionStatus", SubmissionNo_In)
                        If AnyFieldErrors = True Then
                            AnyBatchErrors = True
                        End If

                    Case "CompanyDataRequest", "CompanyDetails"

                    Case Else

                        Dim ClientDetails As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
                        Dim ClientDetailsBLL As New ClientManager_BLL.ClientStoreBLL
                        Dim ClientReturnNo As Integer = 0
                        If String.IsNullOrEmpty(ClientId_In) Then
                            ClientReturnNo = General_SelectedClient.RefNo
                        Else
                            ' The client id string is converted implicitly to Integer. A
                            ' non-numeric value throws and is passed on by the catch below.
                            ClientReturnNo = ClientId_In
                        End If

                        AnyFieldErrors = SS.LogNewFormSubmission(ErrList_InOut, PathIn, ClassIn, ClientReturnNo)
                        If AnyFieldErrors = True Then
                            AnyBatchErrors = True
                        End If
                End Select

            Catch myerror As Exception
                Throw myerror
            End Try

            Return AnyBatchErrors

        End Function

        Public Property EnvelopeVersion() As String
            Get
                Return Me.envelopeVersionField
            End Get
            Set(ByVal value As String)
                Me.envelopeVersionField = value
            End Set
        End Property

        Public Property Header() As GovTalkMessageHeader
            Get
                Return Me.headerField
            End Get
            Set(ByVal value As GovTalkMessageHeader)
                Me.headerField = value
            End Set
        End Property

        Public Property GovTalkDetails() As GovTalkMessageGovTalkDetails
            Get
                Return Me.govTalkDetailsField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetails)
                Me.govTalkDetailsField = value
            End Set
        End Property

        Public Property Body() As GovTalkMessageBody
            Get
                Return Me.bodyField
            End Get
            Set(ByVal value As GovTalkMessageBody)
                Me.bodyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Header part of the envelope, made of the message details and the sender details.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageHeader

        Private messageDetailsField As GovTalkMessageHeaderMessageDetails

        Private senderDetailsField As GovTalkMessageHeaderSenderDetails

        ''' <summary>
        ''' Builds the message details from the class name, then the sender details from the id and
        ''' password. Both parts always run, and the header is returned even when one fails, so
        ''' callers must test AnyBatchErrorsIn. That flag is only raised here, never cleared.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByRef AnyBatchErrorsIn As Boolean, ByVal ClassIn As String, ByVal SenderIdIn As String, ByVal PasswordIn As String) As CHGovClasses.GovTalkMessageHeader
            Dim AnyFieldErrors As Boolean = False

            Dim Tmp_MessageDetails As New CHGovClasses.GovTalkMessageHeaderMessageDetails
            Me.MessageDetails = Tmp_MessageDetails.Create_XML(ErrListIn, AnyFieldErrors, ClassIn)
            If AnyFieldErrors = True Then
                AnyBatchErrorsIn = True
            End If

            ' Reset so that each part's own result decides whether it raises the batch flag.
            AnyFieldErrors = False

            Dim Tmp_SenderDetails As New CHGovClasses.GovTalkMessageHeaderSenderDetails
            Me.SenderDetails = Tmp_SenderDetails.Create_XML(ErrListIn, AnyFieldErrors, SenderIdIn, PasswordIn)
            If AnyFieldErrors = True Then
                AnyBatchErrorsIn = True
            End If

            Return Me
        End Function

        Public Property MessageDetails() As GovTalkMessageHeaderMessageDetails
            Get
                Return Me.messageDetailsField
            End Get
            Set(ByVal value As GovTalkMessageHeaderMessageDetails)
                Me.messageDetailsField = value
            End Set
        End Property

        Public Property SenderDetails() As GovTalkMessageHeaderSenderDetails
            Get
                Return Me.senderDetailsField
            End Get
            Set(ByVal value As GovTalkMessageHeaderSenderDetails)
                Me.senderDetailsField = value
            End Set
        End Property

    End Class

End Namespace
