' Builds GovTalk XML messages that ask HMRC to add, activate, remove or check an agent
' authorisation for one client under CT, SA, IT or PAYE. It sends them through the General_HMRC
' helper and parses the replies. The constructor taking a reference number fixes one set of
' request and reply file paths per submission type and clears leftover files. SetDictionary must
' run before any generator, because every XML writer reads its values from fDicDetails rather than
' from the properties. A round trip writes a request file, sends it with SendXMLToHMRC, then loads
' the reply with ReadHMRCResponse, which updates CorrelationID, RespondPoint, Message and the
' error list; a later poll reuses the endpoint that reply supplied.
Imports System.Text
Imports System.IO
Imports System.Xml
Imports ClientManager_BLL
Imports ClientManager_BLL.Utility


Namespace CHOutput
Public Class CHOutput_64_8Details
    ''' <summary>
    ''' Full paths of the XML files each stage writes or reads. The submission and poll files serve
    ''' the SubmitAuthorise, Submit and DeActivate subtypes; the delete request and reply paths are
    ''' set for every subtype.
    ''' </summary>
    Dim sXMLSubmission As String
    Dim sXMLAcknowledgement As String
    Dim sXMLPoll As String
    Dim sXMLPollResponse As String
    Dim sXMLDeleteRequest As String
    Dim sXMLDeleteResponse As String

    ''' <summary>
    ''' The same four file roles for the Activate subtype; they stay Nothing for any other subtype.
    ''' </summary>
    Dim sXMLSubmitCode As String
    Dim sXMLAcknowledgeCode As String
    Dim sXMLPollCode As String
    Dim sXMLPollCodeResponse As String

    ''' <summary>
    ''' Key/value snapshot built by SetDictionary and read by every XML writer, so a key it did not
    ''' add makes the writers throw KeyNotFoundException.
    ''' </summary>
    Dim fDicDetails As Dictionary(Of String, String)
    ''' <summary>
    ''' Errors parsed from a reply whose Qualifier is "error"; replaced with a new list on each such
    ''' reply and left as it was otherwise.
    ''' </summary>
    Dim fLstErrors As List(Of XMLError)
    ''' <summary>
    ''' File paths for the Status subtype, in the same submit, acknowledge, poll, poll-reply order
    ''' as the fields above.
    ''' </summary>
    Dim sXMLSubmitStatus As String
    Dim sXMLAcknowledgeStatus As String
    Dim sXMLPollStatus As String
    Dim sXMLPollStatusResponse As String

    Public Property AgencyReference() As String
    Public Property UserID() As String
    Public Property Password() As String

    ''' <summary>
    ''' Holds the CRN after the setter below has normalised it.
    ''' </summary>
    Private m_CRN As String
    Public Property CRN() As String
        Get
            Return m_CRN
        End Get
        Set(ByVal value As String)
            ' The setter drops every character before the first digit from 1 to 9 and then keeps
            ' the rest unchanged. For example " 00123A " trims to "00123A" and becomes "123A", and
            ' "SC012345" becomes "12345". An input of only zeros or with no digits gives an empty
            ' CRN, which Validate then reports as missing for company types.
            Dim sTemp As String
            Dim sFinalValue As New StringBuilder
            Dim iCount As Integer = 0
            ' Remove leading zeroes
            sTemp = Trim(value)
            For iCount = 0 To sTemp.Length - 1
                ' While nothing has been kept, this branch skips characters; once a non-zero digit
                ' is stored, every later character is appended as it is.
                If sFinalValue.Length = 0 Then
                    If IsNumeric(sTemp.Chars(iCount)) Then
                        If CStr(sTemp.Chars(iCount)) <> "0" Then
                            sFinalValue.Append(sTemp.Chars(iCount))
                        End If
                    End If
                Else
                    sFinalValue.Append(sTemp.Chars(iCount))
                End If
            Next
            m_CRN = sFinalValue.ToString
        End Set
    End Property
    Public Property PeriodEnd() As String
    Public Property Postcode() As String
    Public Property UTR() As String
    Public Property SenderID() As String
    Public Property ClientID() As String
    Public Property AccRef() As String
    Public Property TaxNumber() As String
    Public Property TaxRef() As String
    Public Property NINO() As String
    Public Property Qualifier() As String
    Public Property CorrelationID() As String
    Public Property Message() As String
    Public Property RespondPoint() As String
    Public Property Timestamp() As String
    Public Property BasedAbroad() As Boolean
    Public Property ClientType() As String
    ''' <summary>
    ''' Stored on fSubStatus rather than in a field, so the value set here is the one SetDictionary
    ''' and SaveActivation pick up.
    ''' </summary>
    Public Property AuthorisationCode() As String
        Set(ByVal value As String)
            fSubStatus.AuthorisationCode = value
        End Set
        Get
            Return fSubStatus.AuthorisationCode
        End Get
    End Property
    Public Property AuthorisationID() As String
        Set(ByVal value As String)
            fSubStatus.AuthorisationID = value
        End Set
        Get
            Return fSubStatus.AuthorisationID
        End Get
    End Property
    ''' <summary>
    ''' Validate uses these flags to refuse an activation with no prior submission and a
    ''' deactivation with no prior activation.
    ''' </summary>
    ReadOnly Property HasSubmitted() As Boolean
        Get
            Return fSubStatus.HasSubmitted
        End Get
    End Property
    ReadOnly Property HasActivated() As Boolean
        Get
            Return fSubStatus.HasActivated
        End Get
    End Property
    ReadOnly Property HasDeActivated() As Boolean
        Get
            Return fSubStatus.HasDeActivated
        End Get
    End Property
    ''' <summary>
    ''' Type selects the tax regime, SubmissionType selects the body and file set, and
    ''' SubmissionStage selects the header Function and which reply file ReadHMRCResponse loads.
    ''' </summary>
    Public Property Type() As Utility.R64_8Types
    Public Property SubmissionType() As Utility.SubmissionType
    Public Property SubmissionStage() As Utility.SubmissionStage
    ''' <summary>
    ''' Nothing until an error reply has been read; after that, the errors from the most recent
    ''' error reply.
    ''' </summary>
    ReadOnly Property ListOfErrors() As List(Of XMLError)
        Get
            Return fLstErrors
        End Get
    End Property

    ''' <summary>
    ''' When True, request headers gain a GatewayTest element and the Submit stage sends to the test
    ''' gateway address instead of the live one.
    ''' </summary>
    Public Property PMDebug() As Boolean

    ''' <summary>
    ''' Backs the authorisation properties and status flags, and is the object the Save methods
    ''' persist.
    ''' </summary>
    Dim fSubStatus As R64_8Submission
    ''' <summary>
    ''' Presenter record with HMRC user name, password and agency references. It is loaded by the
    ''' reference-number constructor and by SetPresenterDetails, and Validate reads it.
    ''' </summary>
    Dim fPresenter As Presenter_BO

    ''' <summary>
    ''' Sets fixed credential defaults and a fresh status object, but no file paths and no presenter
    ''' record.
    ''' </summary>
    Public Sub New()
        ' Set Defaults for the current R64-8 version
        AgencyReference = "CTAgent0017"
        UserID = "testing1"
        Password = "CT1127"
        fSubStatus = New R64_8Submission
    End Sub

    ''' <summary>
    ''' Records only the tax regime and a fresh status object.
    ''' </summary>
    Sub New(ByVal eType As Utility.R64_8Types)
        Dim dDate As Date = Now
        Dim sShortDate As String
        Dim sTime As String

        dDate = dDate.Date
        sShortDate = dDate.ToString("ddMMMyyyy")
        sTime = CStr(Hour(Now)) & "_" & CStr(Minute(Now)) & "_" & CStr(Second(Now))
        Type = eType
        fSubStatus = New R64_8Submission
    End Sub


    ''' <summary>
    ''' Constructor for a real exchange. It loads the top presenter record for credentials, picks
    ''' the agency reference for the regime, and derives every file name from the data path and
    ''' lRefno.
    ''' </summary>
    Sub New(ByVal eType As Utility.R64_8Types, _
            ByVal eSubType As Utility.SubmissionType, _
            ByVal lRefno As Long)

        Dim dDate As Date = Now
        Dim sShortDate As String
        Dim sTime As String

        dDate = dDate.Date
        sShortDate = dDate.ToString("ddMMMyyyy")
        sTime = CStr(Hour(Now)) & "_" & CStr(Minute(Now)) & "_" & CStr(Second(Now))
        Dim oPresenter As New Presenter_BLL
        Dim sLogin As String

        ' The data path ends in a backslash unless it is empty, so the file prefixes below can be
        ' appended directly.
        sLogin = GetDataPath()
        Type = eType
        SubmissionType = eSubType
        fSubStatus = New R64_8Submission
        fPresenter = oPresenter.bo_GetTop()
        SenderID = fPresenter.HMRCUserName
        Password = fPresenter.HMRCPassword

        ' IT and PAYE share the PAYE agency reference. A type outside these cases leaves
        ' AgencyReference as it was.
        Select Case Type
            Case Utility.R64_8Types.R64_8_CT
                AgencyReference = fPresenter.CTAgencyRef
            Case Utility.R64_8Types.R64_8_IT, Utility.R64_8Types.R64_8_PAYE
                AgencyReference = fPresenter.PAYEAgencyRef
            Case Utility.R64_8Types.R64_8_SA
                AgencyReference = fPresenter.SAAgencyRef
        End Select


        ' Each check compares the presenter credentials with a fixed test set for one regime. A
        ' match turns on PMDebug, which routes the Submit stage to the test gateway and marks
        ' request headers as a gateway test.
        If SenderID = "CTAgent0017" And Password = "testing1" And fPresenter.CTAgencyRef = "CT1127" Then
            PMDebug = True
        End If
        If SenderID = "SAAgent0016" And Password = "testing1" And fPresenter.SAAgencyRef = "SA1126" Then
            PMDebug = True
        End If
        If SenderID = "PEAgent0020" And Password = "testing1" And fPresenter.PAYEAgencyRef = "PE1130" Then
            PMDebug = True
        End If

        ' Delete file names are set for every subtype. With a data path of C:\Data\ and lRefno 42
        ' this gives C:\Data\SendDeleteRequest_42.xml.
        sXMLDeleteRequest = sLogin & "SendDeleteRequest_" & lRefno.ToString & ".xml"

        sXMLDeleteResponse = sLogin & "ReceiveDeleteResponse_" & lRefno.ToString & ".xml"

        ' Only the file set for the chosen subtype gets paths; the others stay Nothing.
        ' DeleteExistingXMLFiles tolerates this because File.Exists returns False for a null path.
        Select Case eSubType
            Case SubmissionType.SubmitAuthorise, SubmissionType.Submit, SubmissionType.DeActivate
                sXMLSubmission = sLogin & "SendSubmissionRequest_" & lRefno.ToString & ".xml"
                sXMLAcknowledgement = sLogin & "ReceiveAcknowledgement_" & lRefno.ToString & ".xml"
                sXMLPoll = sLogin & "SendPollRequest_" & lRefno.ToString & ".xml"
                sXMLPollResponse = sLogin & "ReceivePollResponse_" & lRefno.ToString & ".xml"
            Case SubmissionType.Activate
                sXMLSubmitCode = sLogin & "SendSubmissionCode_" & lRefno.ToString & ".xml"
                sXMLAcknowledgeCode = sLogin & "ReceiveAcknowledgementCode_" & lRefno.ToString & ".xml"
                sXMLPollCode = sLogin & "SendPollCode_" & lRefno.ToString & ".xml"
                sXMLPollCodeResponse = sLogin & "ReceivePollCode_" & lRefno.ToString & ".xml"
            Case SubmissionType.Status
                sXMLSubmitStatus = sLogin & "SendSubmissionStatus_" & lRefno.ToString & ".xml"
                sXMLAcknowledgeStatus = sLogin & "ReceiveAcknowlwdgementStatus_" & lRefno.ToString & ".xml"
                sXMLPollStatus = sLogin & "SendPollStatus_" & lRefno.ToString & ".xml"
                sXMLPollStatusResponse = sLogin & "ReceivePollStatus_" & lRefno.ToString & ".xml"
        End Select

        ' A failure while clearing old files is shown to the user instead of being thrown, so the
        ' object is still constructed.
        Try
            DeleteExistingXMLFiles()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Handling Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Replaces the agency, user and password values only.
    ''' </summary>
    Sub New(ByVal sAgency As String, ByVal sUser As String, ByVal sPassword As String)
        ' Amend Defaults for the current R64-8 version
        AgencyReference = sAgency
        Me.UserID = sUser
        Me.Password = sPassword
    End Sub

    ''' <summary>
    ''' Writes the request file for the current SubmissionType and returns a fixed label rather than
    ''' the XML. SetDictionary must have run first, since the header, GovTalk and body writers all
    ''' read fDicDetails.
    ''' </summary>
    Public Function GenerateRequest() As String
        Dim sFileName As String = ""
        ' SubmitAuthorise, Submit and DeActivate share one file name; the body chosen further down
        ' differs between them.
        Select Case SubmissionType
            Case SubmissionType.SubmitAuthorise, SubmissionType.Submit, SubmissionType.DeActivate
                sFileName = sXMLSubmission
            Case SubmissionType.Activate
                sFileName = sXMLSubmitCode
            Case SubmissionType.Status
                sFileName = sXMLSubmitStatus
        End Select
        Dim oXML As New XmlTextWriter(sFileName, System.Text.Encoding.UTF8)
        ' The Finally closes the writer even when a writer call throws, so the file handle is
        ' released before the file is sent or deleted.
        Try
        ' Use indenting for readability
        oXML.Formatting = Formatting.Indented
        oXML.Indentation = 4
        oXML.IndentChar = " "c
        oXML.WriteStartDocument()
        oXML.WriteStartElement("GovTalkMessage")
        oXML.WriteStartAttribute("xmlns")
        oXML.WriteValue("http://www.govtalk.gov.uk/CM/envelope")
        oXML.WriteEndAttribute()
        oXML.WriteStartElement("EnvelopeVersion")
        oXML.WriteString("2.0")
        oXML.WriteEndElement()
        ' Request mode adds the SenderDetails, the agent reference key and the target details that
        ' poll messages omit.
        GenerateXMLHeader(oXML, MessageType.Request)
        GenerateXMLGovTalk(oXML, MessageType.Request)
        ' Generate the appropriate lines/tables of data
        Select Case SubmissionType
            ' Both add-style subtypes write the same Add body. DeActivate shares their file but
            ' writes a Remove body instead.
            Case SubmissionType.SubmitAuthorise, SubmissionType.Submit
                GenerateXMLBodyAuthorise(oXML)
            Case SubmissionType.Activate
                GenerateXMLBodyActivate(oXML)
            Case SubmissionType.DeActivate
                GenerateXMLBodyDeActivate(oXML)
            Case SubmissionType.Status
                GenerateXMLBodyStatus(oXML)
        End Select


        ' WriteEndDocument closes every element still open. This includes the root and the
        ' IRenvelope and Body elements that the Activate, DeActivate and Status writers leave
        ' open.
        oXML.WriteEndDocument()
        Finally
            oXML.Close()
        End Try
        Return "HMRC Request"
    End Function

    ''' <summary>
    ''' Chooses the request file to send and the file to receive the reply into, by stage and
    ''' subtype. It then hands both to General_HMRC.SendToHMRC with the endpoint held in
    ''' RespondPoint.
    ''' </summary>
    Public Function SendXMLToHMRC(ByVal eStage As Utility.SubmissionStage) As String
        ' OK lets try and send the XML Document to HMRC over the Presenter Switch
        Dim oGeneral As New CompanySecretary_APP.General.General_HMRC
        Dim sReturnMessage As String
        Dim sFilePath As String
        Dim sFileLoc As String
        Dim bProcessing As Boolean = False
        ' Only the Submit stage chooses an endpoint. Poll and Delete reuse RespondPoint as it was
        ' last set, which ReadHMRCResponse updates from a reply's ResponseEndPoint.
        Select Case eStage
            Case Utility.SubmissionStage.Submit
                ' With PMR64_8Switch set, the address comes from the CM+ Controls settings,
                ' falling back to the built-in defaults; otherwise a fixed address is used.
                ' PMDebug picks test over live in both branches, and PMDebugVersion only adds a
                ' message box showing the chosen address.
                If PMR64_8Switch Then
                    ' Set the submission URL for PMR64-8 XML Data
                    If PMDebugVersion Then
                        If PMDebug Then
                            RespondPoint = GetSetting("CM+", "Controls", "HMRCTestGatewayUrl", "https://test-transaction-engine.tax.service.gov.uk/submission")
                        Else
                            RespondPoint = GetSetting("CM+", "Controls", "HMRCGatewayUrl", "https://transaction-engine.tax.service.gov.uk/submission")
                        End If
                        MessageBox.Show("url = " & RespondPoint)
                    Else
                        If PMDebug Then
                            RespondPoint = GetSetting("CM+", "Controls", "HMRCTestGatewayUrl", "https://test-transaction-engine.tax.service.gov.uk/submission")
                        Else
                            RespondPoint = GetSetting("CM+", "Controls", "HMRCGatewayUrl", "https://transaction-engine.tax.service.gov.uk/submission")
                        End If
                    End If
                Else
                    If PMDebugVersion Then
                        If PMDebug Then
                            RespondPoint = "https://secure.dev.gateway.gov.uk/submission"
                        Else
                            RespondPoint = "https://secure.gateway.gov.uk/submission"
                        End If
                        MessageBox.Show("url = " & RespondPoint)
                    Else
                        If PMDebug Then
                            RespondPoint = "https://secure.dev.gateway.gov.uk/submission"
                        Else
                            RespondPoint = "https://secure.gateway.gov.uk/submission"
                        End If
                    End If

                End If

                ' The Else branch covers Status and any other subtype.
                If SubmissionType = SubmissionType.SubmitAuthorise Or SubmissionType = SubmissionType.Submit Or SubmissionType = SubmissionType.DeActivate Then
                    sFilePath = sXMLSubmission
                    sFileLoc = sXMLAcknowledgement
                ElseIf SubmissionType = SubmissionType.Activate Then
                    sFilePath = sXMLSubmitCode
                    sFileLoc = sXMLAcknowledgeCode
                Else
                    sFilePath = sXMLSubmitStatus
                    sFileLoc = sXMLAcknowledgeStatus
                End If
                ' bProcessing is passed as True for Submit and Poll and stays False for Delete.
                bProcessing = True
            Case Utility.SubmissionStage.Poll

                If SubmissionType = SubmissionType.SubmitAuthorise Or SubmissionType = SubmissionType.Submit Or SubmissionType = SubmissionType.DeActivate Then
                    sFilePath = sXMLPoll
                    sFileLoc = sXMLPollResponse
                ElseIf SubmissionType = SubmissionType.Activate Then
                    sFilePath = sXMLPollCode
                    sFileLoc = sXMLPollCodeResponse
                Else
                    sFilePath = sXMLPollStatus
                    sFileLoc = sXMLPollStatusResponse
                End If
                bProcessing = True
            Case Utility.SubmissionStage.Delete
                sFilePath = sXMLDeleteRequest
                sFileLoc = sXMLDeleteResponse
        End Select

        ' On failure the message is not returned; the exception propagates to the caller.
        Try

            oGeneral.SendToHMRC(sFilePath, sFileLoc, RespondPoint, eStage, bProcessing)
            sReturnMessage = "Request sent to HMRC."
        Catch ex As Exception
            sReturnMessage = "Request not sent to HMRC."
            Throw ex
        End Try
        Return sReturnMessage

    End Function

    ''' <summary>
    ''' Sends an arbitrary file pair through the shorter SendToHMRC overload. It returns True on
    ''' success and rethrows on failure, so the False assignment is never returned.
    ''' </summary>
    Public Function Send(ByVal sXMLFilePath As String, _
                         ByVal sXMLFileLoc As String, _
                         ByVal sPoint As String) As Boolean

        Dim oGeneral As New CompanySecretary_APP.General.General_HMRC

        Try
            oGeneral.SendToHMRC(sXMLFilePath, sXMLFileLoc, sPoint)
            Send = True
        Catch ex As Exception
            Send = False
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns False and sets Message when a check fails. The stage-order rules run first, then the
    ''' client-field checks, then the presenter checks; each later group runs only if everything
    ''' before it passed.
    ''' </summary>
    Public Function Validate() As Boolean
        Dim bReturn As Boolean = True
        Dim sErrorString As New StringBuilder
        Dim sReturn As New StringBuilder
        ' Activate needs a prior submission and DeActivate a prior activation; both rules read the
        ' flags held in fSubStatus.
        If SubmissionType = SubmissionType.Activate And HasSubmitted = False Then
            bReturn = False
            Message = "The activation could not be processed because the authorisation request has not yet been submitted."
        End If
        If SubmissionType = SubmissionType.DeActivate And HasActivated = False Then
            bReturn = False
            Message = "The de-activation could not be processed because it has not been activated yet."
        End If

        If bReturn = True Then
            Dim iCount As Integer = 0
            Select Case Type
                Case Utility.R64_8Types.R64_8_SA
                    ' ClientType must not be Nothing here, since ToLower is called on it. The
                    ' label prefixes the postcode field name; for example, an LLP with no postcode
                    ' is reported as "Registered Office Post Code".
                    Dim sType As String = ClientType.ToLower
                    Dim sAdviceString As String
                    Select Case sType
                        Case "charitable trust"
                            sAdviceString = "Principal "
                        Case "llp"
                            sAdviceString = "Registered Office "
                        Case "partnership", "trust"
                            sAdviceString = "Business "
                        Case Else
                            sAdviceString = "Home "
                    End Select
                    ' A client based abroad needs no postcode, matching the AbroadSig element that
                    ' GenerateXMLBodyAuthorise writes in its place.
                    If Postcode.Length = 0 And BasedAbroad = False Then
                        sErrorString.Append(sAdviceString & "Post Code")
                    End If
                    ' Trusts, LLPs, partnerships, unincorporated charities and charitable trusts
                    ' are not asked for a National Insurance Number.
                    If ClientType.ToLower <> "trust" And ClientType.ToLower <> "llp" And ClientType.ToLower <> "partnership" And ClientType.ToLower <> "charity unincorporated" And ClientType.ToLower <> "charitable trust" Then

                        ' The length is taken before appending, so a comma is added only when an
                        ' earlier field is already listed. For an individual missing both NINO and
                        ' UTR, the message ends "Please check National Insurance Number, UTR".
                        iCount = sErrorString.Length
                        If NINO.Length = 0 Then
                            If iCount <> 0 Then
                                sErrorString.Append(", ")
                                sErrorString.Append("National Insurance Number")
                            Else
                                sErrorString.Append("National Insurance Number")
                            End If
                        End If
                    End If
                    iCount = sErrorString.Length
                    If UTR.Length = 0 Then
                        If iCount <> 0 Then
                            sErrorString.Append(", ")
                            sErrorString.Append("UTR")
                        Else
                            sErrorString.Append("UTR")
                        End If
                        iCount = sErrorString.Length
                    End If
                    iCount = sErrorString.Length
                    If ClientID.Length = 0 Then
                        If iCount <> 0 Then
                            sErrorString.Append(", ")
                            sErrorString.Append("Client ID")
                        Else
                            sErrorString.Append("Client ID")
                        End If
                    End If
                Case Utility.R64_8Types.R64_8_IT, Utility.R64_8Types.R64_8_PAYE
                    ' Tax Ref is the first check in this branch, so it never needs a leading
                    ' comma.
                    If TaxRef.Length = 0 Then
                        sErrorString.Append("Tax Ref")
                    End If
                    iCount = sErrorString.Length
                    If AccRef.Length = 0 Then
                        If iCount <> 0 Then
                            sErrorString.Append(", ")
                            sErrorString.Append("Accounts Office Reference")
                        Else
                            sErrorString.Append("Accounts Office Reference")
                        End If
                    End If
                    iCount = sErrorString.Length
                    If ClientID.Length = 0 Then
                        If iCount <> 0 Then
                            sErrorString.Append(", ")
                            sErrorString.Append("Client ID")
                        Else
                            sErrorString.Append("Client ID")
                        End If
                    End If
                Case Utility.R64_8Types.R64_8_CT
                    Dim sAdviceString As String
                    ' Sole traders and unincorporated charities are not asked for a CRN;
                    ' GenerateXMLBodyAuthorise omits the CRN element for the same types.
                    If ClientType.ToLower <> "sole trader" And ClientType.ToLower <> "charity unincorporated" Then
                        If CRN.Length = 0 Then
                            sErrorString.Append("Company Registration Number")
                        End If
                    End If
                    iCount = sErrorString.Length
                    If UTR.Length = 0 Then
                        If iCount <> 0 Then
                            sErrorString.Append(", ")
                            sErrorString.Append("UTR")
                        Else
                            sErrorString.Append("UTR")
                        End If
                    End If
                    iCount = sErrorString.Length
                    If ClientID.Length = 0 Then
                        If iCount <> 0 Then
                            sErrorString.Append(", ")
                            sErrorString.Append("Client ID")
                        Else
                            sErrorString.Append("Client ID")
                        End If
                    End If
                    iCount = sErrorString.Length

                    ' The postcode label depends on the client type. For example, a company
                    ' limited by shares is reported as "Registered Office Post Code", and any type
                    ' not listed as "Business Post Code".
                    If Postcode.Length = 0 Then
                        Select Case ClientType.ToLower
                            Case "charity incorporated", "charity unincorporated", "charitable trust"
                                sAdviceString = "Principal "
                            Case "company limited by shares", "company limited by guarantee"
                                sAdviceString = "Registered Office "
                            Case Else
                                sAdviceString = "Business "
                        End Select
                        If iCount <> 0 Then
                            sErrorString.Append(", ")
                            sErrorString.Append(sAdviceString & "Post Code")
                        Else
                            sErrorString.Append(sAdviceString & "Post Code")
                        End If
                    End If
            End Select
            ' All missing fields are reported together in one sentence rather than stopping at the
            ' first.
            If sErrorString.Length > 0 Then
                sReturn.Append("The client details are not complete. Please check ")
                sReturn.Append(sErrorString)
                Me.Message = sReturn.ToString
                bReturn = False
            End If
        End If

        If bReturn = True Then
            ' fPresenter must already be loaded, by the reference-number constructor or
            ' SetPresenterDetails. Later checks overwrite Message, so when several presenter
            ' details are missing, only the last matching text remains.
            If fPresenter.HMRCPassword.Length = 0 OrElse fPresenter.HMRCUserName.Length = 0 Then
                bReturn = False
                Message = "The Presenter details are missing"
            End If
            ' Each regime needs its own agency reference, and IT and PAYE both use the PAYE one,
            ' as in the constructor.
            If fPresenter.SAAgencyRef.Length = 0 AndAlso Type = Utility.R64_8Types.R64_8_SA Then
                bReturn = False
                Message = "Online credentials are missing "
            End If
            If fPresenter.CTAgencyRef.Length = 0 AndAlso Type = Utility.R64_8Types.R64_8_CT Then
                bReturn = False
                Message = "Online credentials are missing "
            End If
            If fPresenter.PAYEAgencyRef.Length = 0 AndAlso (Type = Utility.R64_8Types.R64_8_IT Or Type = Utility.R64_8Types.R64_8_PAYE) Then
                bReturn = False
                Message = "Online credentials are missing "
            End If
        End If


        Return bReturn
    End Function

    ''' <summary>
    ''' Writes the Header with MessageDetails. Requests also get SenderDetails carrying the sender
    ''' ID and the password with the clear method; poll messages carry only MessageDetails.
    ''' </summary>
    Private Sub GenerateXMLHeader(ByVal oXML As XmlTextWriter, ByVal eMess As MessageType)
        oXML.WriteStartElement("Header")

        oXML.WriteStartElement("MessageDetails")
        oXML.WriteStartElement("Class")
        ' Throws KeyNotFoundException if SetDictionary found no class for Type or no Function for
        ' SubmissionStage.
        oXML.WriteString(fDicDetails("648Class"))
        oXML.WriteEndElement()

        oXML.WriteStartElement("Qualifier")
        oXML.WriteString(fDicDetails("Qualifier"))
        oXML.WriteEndElement()

        oXML.WriteStartElement("Function")
        oXML.WriteString(fDicDetails("Function"))
        oXML.WriteEndElement()

        oXML.WriteStartElement("CorrelationID")
        oXML.WriteString(fDicDetails("CorrelationID"))
        oXML.WriteEndElement()

        oXML.WriteStartElement("Transformation")
        oXML.WriteString("XML")
        oXML.WriteEndElement()

        ' Test marking is added to requests only; a poll written in debug mode omits it.
        If PMDebug Then
            If eMess = MessageType.Request Then
                oXML.WriteStartElement("GatewayTest")
                oXML.WriteString("1")
                oXML.WriteEndElement()

                oXML.WriteStartElement("GatewayTimestamp")
                oXML.WriteEndElement()

            End If
        End If

        ' Closes MessageDetails.
        oXML.WriteEndElement()

        If eMess = MessageType.Request Then
            oXML.WriteStartElement("SenderDetails")
            oXML.WriteStartElement("IDAuthentication")
            oXML.WriteStartElement("SenderID")
            oXML.WriteValue(fDicDetails("SenderID"))
            oXML.WriteEndElement()
            oXML.WriteStartElement("Authentication")
            oXML.WriteStartElement("Method")
            oXML.WriteString("clear")
            oXML.WriteEndElement()
            oXML.WriteStartElement("Role")
            oXML.WriteValue("principal")
            oXML.WriteEndElement()
            oXML.WriteStartElement("Value")
            oXML.WriteValue(fDicDetails("Password"))
            oXML.WriteEndElement()
            ' These three calls close Authentication, IDAuthentication and SenderDetails in turn.
            oXML.WriteEndElement()
            oXML.WriteEndElement()
            oXML.WriteEndElement()
        End If

        ' Closes Header.
        oXML.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Writes GovTalkDetails: for requests, the agent reference key and the target organisation,
    ''' then channel routing naming this application's product and version.
    ''' </summary>
    Private Sub GenerateXMLGovTalk(ByVal oXML As XmlTextWriter, ByVal eMess As MessageType)
        oXML.WriteStartElement("GovTalkDetails")
        oXML.WriteStartElement("Keys")
        If eMess = MessageType.Request Then
            oXML.WriteStartElement("Key")
            oXML.WriteStartAttribute("Type")
            oXML.WriteValue("IRAgentReference")
            oXML.WriteEndAttribute()
            oXML.WriteString(fDicDetails("AgentRef"))
            oXML.WriteEndElement()
            ' For requests, Keys is closed here and TargetDetails is opened, so the shared close
            ' below ends TargetDetails. For polls, that same close ends the still-empty Keys, so
            ' both paths stay balanced.
            oXML.WriteEndElement()
            oXML.WriteStartElement("TargetDetails")
            oXML.WriteStartElement("Organisation")
            oXML.WriteString("IR")
            oXML.WriteEndElement()
        End If
        oXML.WriteEndElement()
        oXML.WriteStartElement("ChannelRouting")
        oXML.WriteStartElement("Channel")
        oXML.WriteStartElement("URI")
        oXML.WriteString("0041")
        oXML.WriteEndElement()
        oXML.WriteStartElement("Product")
        ' Product and Version come from the running assembly's information.
        oXML.WriteString(My.Application.Info.ProductName.ToString)
        oXML.WriteEndElement()
        oXML.WriteStartElement("Version")
        oXML.WriteString(My.Application.Info.Version.ToString)
        oXML.WriteEndElement()
        ' Closes Channel, ChannelRouting and GovTalkDetails.
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteEndElement()

    End Sub


    ''' <summary>
    ''' Writes the Add body of an authorisation request. It has an IRheader with agent reference,
    ''' period end, currency and sender, then one regime block identifying the client.
    ''' </summary>
    Private Sub GenerateXMLBodyAuthorise(ByVal oXML As XmlTextWriter)
        oXML.WriteStartElement("Body")
        oXML.WriteStartElement("IRenvelope")
        oXML.WriteStartAttribute("xmlns")
        oXML.WriteValue("http://www.govtalk.gov.uk/taxation/AgentAuthRequest/1")
        oXML.WriteEndAttribute()
        oXML.WriteStartElement("IRheader")
        oXML.WriteStartElement("Keys")
        oXML.WriteStartElement("Key")
        oXML.WriteStartAttribute("Type")
        oXML.WriteValue("IRAgentReference")
        oXML.WriteEndAttribute()
        oXML.WriteValue(fDicDetails("AgentReference"))
        oXML.WriteEndElement()
        oXML.WriteEndElement()

        oXML.WriteStartElement("PeriodEnd")
        oXML.WriteValue(fDicDetails("PeriodEnd"))
        oXML.WriteEndElement()
        oXML.WriteStartElement("DefaultCurrency")
        oXML.WriteValue("GBP")
        oXML.WriteEndElement()
        oXML.WriteStartElement("Sender")
        oXML.WriteValue("Agent")
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteStartElement("AgentRequest")
        oXML.WriteStartElement("Add")
        ' IT and PAYE both produce a PAYE block keyed by tax office number, reference and accounts
        ' office reference; CT and SA are keyed by UTR.
        Select Case Type
            Case Utility.R64_8Types.R64_8_CT
                oXML.WriteStartElement("CT")
                oXML.WriteStartElement("UTR")
                oXML.WriteValue(fDicDetails("UTR"))
                oXML.WriteEndElement()
                If ClientType.ToLower <> "sole trader" And ClientType.ToLower <> "charity unincorporated" Then
                    oXML.WriteStartElement("CRN")
                    oXML.WriteValue(fDicDetails("CRN"))
                    oXML.WriteEndElement()
                End If
                oXML.WriteStartElement("Postcode")
                oXML.WriteValue(fDicDetails("Postcode"))
                oXML.WriteEndElement()
                oXML.WriteStartElement("YourReference")
                ' YourReference carries ClientID, stored under the ClientRef key.
                oXML.WriteValue(fDicDetails("ClientRef"))
                oXML.WriteEndElement()
                oXML.WriteEndElement()
            Case Utility.R64_8Types.R64_8_IT, Utility.R64_8Types.R64_8_PAYE
                oXML.WriteStartElement("PAYE")

                oXML.WriteStartElement("TaxOffice")
                oXML.WriteStartElement("Number")
                oXML.WriteValue(fDicDetails("TaxNumber"))
                oXML.WriteEndElement()
                oXML.WriteStartElement("Reference")
                oXML.WriteValue(fDicDetails("TaxRef"))
                oXML.WriteEndElement()
                oXML.WriteEndElement()

                oXML.WriteStartElement("AOreference")
                oXML.WriteValue(fDicDetails("AccRef"))

                oXML.WriteEndElement()

                oXML.WriteStartElement("YourReference")
                oXML.WriteValue(fDicDetails("ClientRef"))
                oXML.WriteEndElement()
                oXML.WriteEndElement()
            Case Utility.R64_8Types.R64_8_SA
                oXML.WriteStartElement("SA")
                oXML.WriteStartElement("UTR")
                oXML.WriteValue(fDicDetails("UTR"))
                oXML.WriteEndElement()
                ' The NINO exclusion list is the same one Validate uses, so a type that skips the
                ' NINO check also omits the element.
                If ClientType.ToLower <> "trust" And ClientType.ToLower <> "llp" And ClientType.ToLower <> "partnership" And ClientType.ToLower <> "charity unincorporated" And ClientType.ToLower <> "charitable trust" Then
                    oXML.WriteStartElement("NINO")
                    oXML.WriteValue(fDicDetails("NINO"))
                    oXML.WriteEndElement()
                End If
                If BasedAbroad Then
                    oXML.WriteStartElement("AbroadSig")
                    oXML.WriteString("yes")
                    oXML.WriteEndElement()
                Else
                    oXML.WriteStartElement("Postcode")
                    oXML.WriteValue(fDicDetails("Postcode"))
                    oXML.WriteEndElement()
                End If
                oXML.WriteStartElement("YourReference")
                oXML.WriteValue(fDicDetails("ClientRef"))
                oXML.WriteEndElement()
                oXML.WriteEndElement()
        End Select

        ' Closes Add, AgentRequest, IRenvelope and Body.
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the Code body that activates an earlier request. It sends the AuthRequestID and the
    ''' authorisation code taken from fSubStatus when SetDictionary ran.
    ''' </summary>
    Private Sub GenerateXMLBodyActivate(ByVal oXML As XmlTextWriter)
        oXML.WriteStartElement("Body")
        oXML.WriteStartElement("IRenvelope")
        oXML.WriteStartAttribute("xmlns")
        oXML.WriteValue("http://www.govtalk.gov.uk/taxation/AgentAuthRequest/1")
        oXML.WriteEndAttribute()
        oXML.WriteStartElement("IRheader")
        oXML.WriteStartElement("Keys")
        oXML.WriteStartElement("Key")
        oXML.WriteStartAttribute("Type")
        oXML.WriteValue("IRAgentReference")
        oXML.WriteEndAttribute()
        oXML.WriteValue(fDicDetails("AgentReference"))
        oXML.WriteEndElement()
        oXML.WriteEndElement()

        oXML.WriteStartElement("PeriodEnd")
        oXML.WriteValue(fDicDetails("PeriodEnd"))
        oXML.WriteEndElement()
        oXML.WriteStartElement("DefaultCurrency")
        oXML.WriteValue("GBP")
        oXML.WriteEndElement()
        oXML.WriteStartElement("Sender")
        oXML.WriteValue("Agent")
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteStartElement("AgentRequest")
        oXML.WriteStartElement("Code")
        oXML.WriteStartElement("AuthRequestID")
        oXML.WriteString(fDicDetails("AuthorisationID"))
        oXML.WriteEndElement()
        oXML.WriteStartElement("AuthorisationCode")
        oXML.WriteString(fDicDetails("AuthorisationCode"))
        oXML.WriteEndElement()
        ' Closes Code and AgentRequest; IRenvelope and Body are closed by WriteEndDocument in
        ' GenerateRequest.
        oXML.WriteEndElement()
        oXML.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Loads the stored authorisation state for the globally selected client and this Type into
    ''' fSubStatus; any exception passes to the caller.
    ''' </summary>
    Public Sub SetDetailsFromDatabase()

        Try
            fSubStatus.CheckSubmissionStatus(General_SelectedClient.RefNo, Me.Type)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Trims every string property that feeds the dictionary, skipping Nothing values so Trim is
    ''' not called on them.
    ''' </summary>
    Private Sub TrimStringVariables()
        ' Need to Trim any strings to ensure clean data
        If AgencyReference IsNot Nothing Then
            AgencyReference = AgencyReference.Trim
        End If
        If PeriodEnd IsNot Nothing Then
            PeriodEnd = PeriodEnd.Trim
        End If
        If UTR IsNot Nothing Then
            UTR = UTR.Trim
        End If
        ' Reassigning CRN runs its setter again. Its stored value already starts with a non-zero
        ' digit and has no outer spaces, so a second pass leaves it unchanged.
        If CRN IsNot Nothing Then
            CRN = CRN.Trim
        End If
        If Postcode IsNot Nothing Then
            Postcode = Postcode.Trim
        End If
        If SenderID IsNot Nothing Then
            SenderID = SenderID.Trim
        End If
        If ClientID IsNot Nothing Then
            ClientID = ClientID.Trim
        End If
        ' AuthorisationID and AuthorisationCode are trimmed on fSubStatus through their
        ' properties.
        If AuthorisationID IsNot Nothing Then
            AuthorisationID = AuthorisationID.Trim
        End If
        If TaxNumber IsNot Nothing Then
            TaxNumber = TaxNumber.Trim
        End If
        If AccRef IsNot Nothing Then
            AccRef = AccRef.Trim
        End If
        If TaxRef IsNot Nothing Then
            TaxRef = TaxRef.Trim
        End If
        If AuthorisationCode IsNot Nothing Then
            AuthorisationCode = AuthorisationCode.Trim
        End If
        If AgencyReference IsNot Nothing Then
            AgencyReference = AgencyReference.Trim
        End If
        If NINO IsNot Nothing Then
            NINO = NINO.Trim
        End If
        If Qualifier IsNot Nothing Then
            Qualifier = Qualifier.Trim
        End If
        If CorrelationID IsNot Nothing Then
            CorrelationID = CorrelationID.Trim
        End If
        If Password IsNot Nothing Then
            Password = Password.Trim
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds fDicDetails from the trimmed properties; creating a new dictionary each time keeps
    ''' repeated calls clear of duplicate-key errors from Add. Call it once the properties, Type and
    ''' SubmissionStage are final and before any Generate method.
    ''' </summary>
    Public Sub SetDictionary()
        fDicDetails = New Dictionary(Of String, String)
        TrimStringVariables()
        ' Set the Submission Dictionary Object
        fDicDetails.Add("AgentReference", AgencyReference)
        fDicDetails.Add("PeriodEnd", PeriodEnd)
        fDicDetails.Add("UTR", UTR)
        fDicDetails.Add("CRN", CRN)
        fDicDetails.Add("Postcode", Postcode)
        fDicDetails.Add("SenderID", SenderID)
        fDicDetails.Add("ClientRef", ClientID)
        ' The authorisation values are read from fSubStatus, which the AuthorisationID and
        ' AuthorisationCode properties write to.
        fDicDetails.Add("AuthorisationID", fSubStatus.AuthorisationID)
        fDicDetails.Add("TaxNumber", TaxNumber)
        fDicDetails.Add("AccRef", AccRef)
        fDicDetails.Add("TaxRef", TaxRef)
        fDicDetails.Add("AuthorisationCode", fSubStatus.AuthorisationCode)
        fDicDetails.Add("AgentRef", AgencyReference)
        fDicDetails.Add("NINO", NINO)
        fDicDetails.Add("Qualifier", Qualifier)
        fDicDetails.Add("CorrelationID", CorrelationID)
        fDicDetails.Add("Password", Password)
        ' IT and PAYE map to the same class string; "Case Is =" behaves like a plain Case here.
        Select Case Type
            Case Utility.R64_8Types.R64_8_PAYE
                fDicDetails.Add("648Class", "IR-AA-PAYE")
            Case Is = Utility.R64_8Types.R64_8_CT
                fDicDetails.Add("648Class", "IR-AA-CT")
            Case Is = Utility.R64_8Types.R64_8_IT
                fDicDetails.Add("648Class", "IR-AA-PAYE")
            Case Utility.R64_8Types.R64_8_SA
                fDicDetails.Add("648Class", "IR-AA-SA")
        End Select

        ' Submit and Poll both send the function "submit", and Delete sends "delete". Any other
        ' stage adds no Function key, and the header writer then throws.
        Select Case SubmissionStage
            Case Utility.SubmissionStage.Submit, Utility.SubmissionStage.Poll
                'Note: It is possible to send a 64-8 submission in a request to deactivate because you could (if you wanted to) combine 3 types on the same screen in the second part of the HMRC screens - Activate, Deactivate and Submit.
                '      This would conceivebly need a revision to 'Add' plus the Authorisation Code to activate and a separate 'Remove' request to deactivate, both within the same XML file.

                fDicDetails.Add("Function", "submit")
            Case Is = Utility.SubmissionStage.Delete
                fDicDetails.Add("Function", "delete")
        End Select

    End Sub

    ''' <summary>
    ''' Converts every stored submission row for the selected client into an R64_8Submission,
    ''' deriving each step flag from a nullable date column.
    ''' </summary>
    Public Function GetAllSubmissions() As List(Of R64_8Submission)
        Dim rReturn As New List(Of R64_8Submission)
        Try
            Dim dt As DataTable = fSubStatus.GetAllSubmissions(General_SelectedClient.RefNo)
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Dim rRecord As New R64_8Submission
                    rRecord.Type = dr.Item("submissiontype")
                    ' A DBNull date means that step has not happened; a value sets both the date
                    ' and its flag.
                    If IsDBNull(dr.Item("datesubmitted")) Then
                        rRecord.HasSubmitted = False
                    Else
                        rRecord.SubmittedDate = dr.Item("datesubmitted")
                        rRecord.HasSubmitted = True
                    End If

                    If IsDBNull(dr.Item("dateactivated")) Then
                        rRecord.HasActivated = False
                    Else
                        rRecord.ActivatedDate = dr.Item("dateactivated")
                        rRecord.HasActivated = True
                    End If

                    If IsDBNull(dr.Item("datedeactivated")) Then
                        rRecord.HasDeActivated = False
                    Else
                        rRecord.DeActivatedDate = dr.Item("datedeactivated")
                        rRecord.HasDeActivated = True
                    End If

                    ' IIf evaluates both arms, which does no harm here because reading a DBNull
                    ' column does not throw; a null value becomes an empty string.
                    rRecord.AuthorisationID = IIf(IsDBNull(dr.Item("AuthorisationID")), "", dr.Item("AuthorisationID"))
                    rRecord.AuthorisationCode = IIf(IsDBNull(dr.Item("AuthorisationCode")), "", dr.Item("AuthorisationCode"))
                    rRecord.CorrelationID = IIf(IsDBNull(dr.Item("CorrelationID")), "", dr.Item("CorrelationID"))
                    rRecord.Refno = dr.Item("refno")

                    ' SubType records the furthest step reached, checked from the latest step
                    ' back. A row with submitted and activated dates but no deactivation date gets
                    ' Activate; a row with no dates keeps its default SubType.
                    If rRecord.HasDeActivated Then
                        rRecord.SubType = SubmissionType.DeActivate
                    ElseIf rRecord.HasActivated Then
                        rRecord.SubType = SubmissionType.Activate
                    ElseIf rRecord.HasSubmitted Then
                        rRecord.SubType = SubmissionType.SubmitAuthorise
                    End If
                    ' Deadlines are computed for each record, for the selected client, before it
                    ' is added.
                    rRecord.SetDeadlines(General_SelectedClient.RefNo)
                    rReturn.Add(rRecord)
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return rReturn
    End Function


    ''' <summary>
    ''' Writes the poll file for the current subtype in poll mode. The header therefore has no
    ''' SenderDetails or test marking, and the GovTalk Keys element is empty.
    ''' </summary>
    Public Function GeneratePoll() As String
        Dim sFileName As String
        Dim sXMLReturn As String
        If SubmissionType = SubmissionType.SubmitAuthorise Or SubmissionType = SubmissionType.Submit Or SubmissionType = SubmissionType.DeActivate Then
            sFileName = sXMLPoll
        ElseIf SubmissionType = SubmissionType.Activate Then
            sFileName = sXMLPollCode
        Else
            sFileName = sXMLPollStatus
        End If
        ' The file mapping matches the Poll stage of SendXMLToHMRC, so the file written here is
        ' the one that gets sent.
        Dim oXML As New XmlTextWriter(sFileName, System.Text.Encoding.UTF8)
        ' Use indenting for readability
        oXML.Formatting = Formatting.Indented
        oXML.Indentation = 4
        oXML.IndentChar = " "c
        oXML.WriteStartDocument()
        oXML.WriteStartElement("GovTalkMessage")
        oXML.WriteStartAttribute("xmlns")
        oXML.WriteValue("http://www.govtalk.gov.uk/CM/envelope")
        oXML.WriteEndAttribute()
        oXML.WriteStartElement("EnvelopeVersion")
        oXML.WriteString("2.0")
        oXML.WriteEndElement()
        GenerateXMLHeader(oXML, MessageType.Poll)
        GenerateXMLGovTalk(oXML, MessageType.Poll)
        ' In poll mode the body writer emits an empty Body element.
        GenerateXMLBodyPoll(oXML, MessageType.Poll)
        oXML.WriteEndDocument()
        oXML.Close()
        Return sXMLReturn
    End Function

    ''' <summary>
    ''' In request mode, used by GenerateDelete, writes an AgentResponse body naming the
    ''' AuthRequestID; in poll mode it writes only an empty Body.
    ''' </summary>
    Private Sub GenerateXMLBodyPoll(ByVal oXML As XmlTextWriter, ByVal eMess As MessageType)

        oXML.WriteStartElement("Body")
        If eMess = MessageType.Request Then
            oXML.WriteStartElement("AgentResponse")
            oXML.WriteStartAttribute("xmlns")
            oXML.WriteValue("http://www.govtalk.gov.uk/taxation/AgentAuthResponse/1")
            oXML.WriteEndAttribute()
            oXML.WriteStartElement("Add")
            oXML.WriteStartElement("AuthRequestID")
            oXML.WriteString(fDicDetails("AuthorisationID"))
            oXML.WriteEndElement()
            oXML.WriteEndElement()
            oXML.WriteEndElement()
            oXML.WriteEndElement()
        End If
        oXML.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Busy-waits for interval seconds while pumping Windows messages. A value of 5 loops until the
    ''' stopwatch passes 5000 ms, and the form keeps responding meanwhile.
    ''' </summary>
    Private Sub Wait(ByVal interval As Integer)
        Dim sw As New Stopwatch
        sw.Start()
        Do While sw.ElapsedMilliseconds < (interval * 1000)
            'Allows UI to remain responsive
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub

    ''' <summary>
    ''' Loads the reply file for the current stage and subtype and copies the correlation ID,
    ''' timestamp, endpoint and message text into properties. On polls it also copies the
    ''' AuthRequestID. Returns the Qualifier text.
    ''' </summary>
    Public Function ReadHMRCResponse() As String
        Dim doc As New XmlDocument
        Dim nodes As XmlNodeList
        Dim oQualifier As XmlNode
        Dim sAuth As XmlNode
        Dim sCorr As XmlNode
        Dim sFileName As String
        Dim ds As New DataSet
        ' With no resolver, loading does not fetch DTDs or external entities named in the reply.
        doc.XmlResolver = Nothing
        Select Case SubmissionStage
            ' The Submit stage reads the acknowledgement file that the send step wrote for this
            ' subtype.
            Case Utility.SubmissionStage.Submit
                If SubmissionType = SubmissionType.SubmitAuthorise Or SubmissionType = SubmissionType.Submit Or SubmissionType = SubmissionType.DeActivate Then
                    sFileName = sXMLAcknowledgement
                End If
                If SubmissionType = SubmissionType.Activate Then
                    sFileName = sXMLAcknowledgeCode
                End If
                If SubmissionType = SubmissionType.Status Then
                    sFileName = sXMLAcknowledgeStatus
                End If
                doc.Load(sFileName)
            Case Utility.SubmissionStage.Poll
                If SubmissionType = SubmissionType.SubmitAuthorise Or SubmissionType = SubmissionType.Submit Or SubmissionType = SubmissionType.DeActivate Then
                    sFileName = sXMLPollResponse
                End If
                If SubmissionType = SubmissionType.Activate Then
                    sFileName = sXMLPollCodeResponse
                End If
                If SubmissionType = SubmissionType.Status Then
                    sFileName = sXMLPollStatusResponse
                End If
                doc.Load(sFileName)
                ' The empty loop leaves sAuth holding the last AuthRequestID element. If there is
                ' none, sAuth stays Nothing and AuthorisationID is cleared.
                nodes = doc.GetElementsByTagName("AuthRequestID")
                For Each sAuth In nodes

                Next
                If sAuth IsNot Nothing Then
                    ' We now have a poll response so read from it.
                    AuthorisationID = sAuth.InnerText
                Else
                    AuthorisationID = ""
                End If
            Case Utility.SubmissionStage.Delete
                sFileName = sXMLDeleteResponse
                doc.Load(sFileName)
        End Select

        ' The empty loop likewise leaves oQualifier at the last Qualifier element in the document.
        nodes = doc.GetElementsByTagName("Qualifier")
        For Each oQualifier In nodes
        Next

        Dim iSchemeCount As Integer
        ' On an error reply the same file is read again into a DataSet, whose inferred tables are
        ' named after elements. Each table named Error yields one XMLError from its first row,
        ' mapping RaisedBy, Number, Type and Text.
        If oQualifier.InnerText = "error" Then
            ' get the Error here
            ds.ReadXml(sFileName)
            fLstErrors = New List(Of XMLError)
            For iSchemeCount = 0 To ds.Tables.Count - 1
                If ds.Tables(iSchemeCount).TableName = "Error" Then
                    Dim xError As New XMLError
                    xError.RaisedBy = CStr(ds.Tables(iSchemeCount).Rows(0)("RaisedBy"))
                    xError.Number = CStr(ds.Tables(iSchemeCount).Rows(0)("Number"))
                    xError.Type = CStr(ds.Tables(iSchemeCount).Rows(0)("Type"))
                    xError.Message = CStr(ds.Tables(iSchemeCount).Rows(0)("Text"))
                    fLstErrors.Add(xError)
                End If
            Next
        End If

        ' CorrelationID takes the text of the last CorrelationID element, and SetDictionary then
        ' carries it into later message headers.
        nodes = doc.GetElementsByTagName("CorrelationID")
        For Each sCorr In nodes

        Next
        CorrelationID = sCorr.InnerText

        nodes = doc.GetElementsByTagName("GatewayTimestamp")
        Dim sTime As XmlNode
        ' Timestamp keeps the text of the last GatewayTimestamp element, or its old value when
        ' there is none.
        For Each sTime In nodes
            Timestamp = sTime.InnerText
        Next


        ' A ResponseEndPoint replaces RespondPoint, which SendXMLToHMRC uses as the address for
        ' the next Poll or Delete stage.
        nodes = doc.GetElementsByTagName("ResponseEndPoint")
        Dim sRespond As XmlNode
        For Each sRespond In nodes
            RespondPoint = sRespond.InnerText
        Next

        ' When several Response elements exist, Message keeps the last one's text.
        nodes = doc.GetElementsByTagName("Response")
        For Each sMessage As XmlNode In nodes
            Message = sMessage.InnerText
        Next

        Return oQualifier.InnerText
    End Function

    ''' <summary>
    ''' Writes the delete request file in request mode: the full header and keys, with a body naming
    ''' the AuthRequestID. SetDictionary gives the header Function "delete" only when
    ''' SubmissionStage is Delete.
    ''' </summary>
    Public Function GenerateDelete() As Object
        Dim oXML As New XmlTextWriter(sXMLDeleteRequest, System.Text.Encoding.UTF8)
        ' Use indenting for readability
        oXML.Formatting = Formatting.Indented
        oXML.Indentation = 4
        oXML.IndentChar = " "c
        oXML.WriteStartDocument()
        oXML.WriteStartElement("GovTalkMessage")
        oXML.WriteStartAttribute("xmlns")
        oXML.WriteValue("http://www.govtalk.gov.uk/CM/envelope")
        oXML.WriteEndAttribute()
        oXML.WriteStartElement("EnvelopeVersion")
        oXML.WriteString("2.0")
        oXML.WriteEndElement()
        GenerateXMLHeader(oXML, MessageType.Request)
        GenerateXMLGovTalk(oXML, MessageType.Request)
        GenerateXMLBodyPoll(oXML, MessageType.Request)
        oXML.WriteEndDocument()
        oXML.Close()
    End Function

    ''' <summary>
    ''' Copies the regime, subtype and authorisation ID into fSubStatus and stamps the current time
    ''' as the submission date. Returns what fSubStatus.SaveSubmission reports for the given
    ''' reference.
    ''' </summary>
    Public Function SaveSubmission(ByVal lRef As Long) As Boolean
        fSubStatus.Type = Type
        fSubStatus.AuthorisationID = AuthorisationID
        fSubStatus.SubmittedDate = Now
        fSubStatus.SubType = SubmissionType
        Return fSubStatus.SaveSubmission(lRef)
    End Function

    ''' <summary>
    ''' Records the authorisation code and the current time as the activation date, then saves.
    ''' </summary>
    Public Function SaveActivation(ByVal lRef As Long) As Boolean
        fSubStatus.AuthorisationCode = AuthorisationCode
        fSubStatus.ActivatedDate = Now
        Return fSubStatus.SaveActivation(lRef)
    End Function

    ''' <summary>
    ''' Stamps the current time as the deactivation date, then saves.
    ''' </summary>
    Public Function SaveDeActivation(ByVal lRef As Long) As Boolean
        fSubStatus.DeActivatedDate = Now
        Return fSubStatus.SaveDeActivation(lRef)
    End Function


    ''' <summary>
    ''' Reloads the top presenter record, which Validate reads for credentials and agency
    ''' references.
    ''' </summary>
    Private Sub SetPresenterDetails()
        Dim oPresenter As New Presenter_BLL
        fPresenter = oPresenter.bo_GetTop()
    End Sub
    ''' <summary>
    ''' True only for the listed UK country codes, compared case-sensitively.
    ''' </summary>
    Private Function CheckForUKCountry(ByVal sCountry As String) As Boolean
        Dim bReturn As Boolean = False
        If sCountry = "GB-ENG" Or sCountry = "GB-SCT" _
            Or sCountry = "GB-WLS" Or sCountry = "GB-NIR" _
            Or sCountry = "GB-UK" _
            Or sCountry = "GBR" Then
            bReturn = True
        End If
        Return bReturn
    End Function

    ''' <summary>
    ''' A UK country is valid whatever the code. UNDEF counts as valid only when a postcode is
    ''' given, so ("UNDEF", "AB1 2CD") gives True and ("UNDEF", "") gives False. Any other country
    ''' gives False.
    ''' </summary>
    Public Function CheckForValidUKAddress(ByVal sCountry As String, ByVal sCode As String) As Boolean
        If CheckForUKCountry(sCountry) = False Then
            If sCountry = "UNDEF" Then
                If sCode.Length = 0 Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes the Remove body that withdraws an authorisation. It names the client by UTR for CT
    ''' and SA, or by tax office number and reference for IT and PAYE.
    ''' </summary>
    Private Sub GenerateXMLBodyDeActivate(ByVal oXML As XmlWriter)
        ' Starts from the enum name so an unlisted type still yields an element name; the three
        ' cases replace it with the block names the Add body uses.
        Dim sTypeString As String = Type.ToString
        Select Case Type
            Case Utility.R64_8Types.R64_8_CT
                sTypeString = "CT"
            Case Utility.R64_8Types.R64_8_IT, Utility.R64_8Types.R64_8_PAYE
                sTypeString = "PAYE"
            Case Utility.R64_8Types.R64_8_SA
                sTypeString = "SA"
        End Select
        oXML.WriteStartElement("Body")
        oXML.WriteStartElement("IRenvelope")
        oXML.WriteStartAttribute("xmlns")
        oXML.WriteValue("http://www.govtalk.gov.uk/taxation/AgentAuthRequest/1")
        oXML.WriteEndAttribute()
        oXML.WriteStartElement("IRheader")
        oXML.WriteStartElement("Keys")
        oXML.WriteStartElement("Key")
        oXML.WriteStartAttribute("Type")
        oXML.WriteValue("IRAgentReference")
        oXML.WriteEndAttribute()
        oXML.WriteValue(fDicDetails("AgentReference"))
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteStartElement("PeriodEnd")
        oXML.WriteValue(fDicDetails("PeriodEnd"))
        oXML.WriteEndElement()
        oXML.WriteStartElement("DefaultCurrency")
        oXML.WriteValue("GBP")
        oXML.WriteEndElement()
        oXML.WriteStartElement("Sender")
        oXML.WriteValue("Agent")
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteStartElement("AgentRequest")
        oXML.WriteStartElement("Remove")
        ' The element name matches the Add block: CT, SA, or PAYE for IT and PAYE clients.
        oXML.WriteStartElement(sTypeString)
        If Type = Utility.R64_8Types.R64_8_CT Or Type = Utility.R64_8Types.R64_8_SA Then
            oXML.WriteStartElement("UTR")
            oXML.WriteString(fDicDetails("UTR"))
            oXML.WriteEndElement()
        Else
            oXML.WriteStartElement("TaxOffice")
            oXML.WriteStartElement("Number")
            oXML.WriteString(fDicDetails("TaxNumber"))
            oXML.WriteEndElement()
            oXML.WriteStartElement("Reference")
            oXML.WriteString(fDicDetails("TaxRef"))
            oXML.WriteEndElement()
            oXML.WriteEndElement()
        End If
        ' Closes the regime block, Remove and AgentRequest; IRenvelope and Body are closed by
        ' WriteEndDocument.
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the Status body, which asks about an earlier request by its AuthRequestID.
    ''' </summary>
    Private Sub GenerateXMLBodyStatus(ByVal oXML As XmlWriter)
        oXML.WriteStartElement("Body")
        oXML.WriteStartElement("IRenvelope")
        oXML.WriteStartAttribute("xmlns")
        oXML.WriteValue("http://www.govtalk.gov.uk/taxation/AgentAuthRequest/1")
        oXML.WriteEndAttribute()
        oXML.WriteStartElement("IRheader")
        oXML.WriteStartElement("Keys")
        oXML.WriteStartElement("Key")
        oXML.WriteStartAttribute("Type")
        oXML.WriteValue("IRAgentReference")
        oXML.WriteEndAttribute()
        oXML.WriteValue(fDicDetails("AgentReference"))
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteStartElement("PeriodEnd")
        oXML.WriteValue(fDicDetails("PeriodEnd"))
        oXML.WriteEndElement()
        oXML.WriteStartElement("DefaultCurrency")
        oXML.WriteValue("GBP")
        oXML.WriteEndElement()
        oXML.WriteStartElement("Sender")
        oXML.WriteValue("Agent")
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteStartElement("AgentRequest")
        oXML.WriteStartElement("Status")
        oXML.WriteStartElement("AuthRequestID")
        oXML.WriteString(fDicDetails("AuthorisationID"))
        oXML.WriteEndElement()
        oXML.WriteEndElement()
        oXML.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Reads the DataPath setting and ensures a trailing backslash, so "C:\Data" becomes
    ''' "C:\Data\". When the setting is absent, the default "none" becomes "none\". A blank setting
    ''' stays empty, which makes the file names relative to the working directory.
    ''' </summary>
    Private Function GetDataPath() As String
        Dim sTest As String = Trim(GetSetting("CM+", "Controls", "DataPath", "none"))
        If sTest.Length > 0 Then
            If Right(sTest, 1) <> "\" Then
                sTest = sTest & "\"
            End If
        End If
        Return sTest
    End Function

    ''' <summary>
    ''' Deletes any of this object's request and reply files that already exist, so a new exchange
    ''' for the same reference starts without older files. Paths never set are Nothing, and
    ''' File.Exists returns False for them. Failures are rethrown to the caller.
    ''' </summary>
    Public Sub DeleteExistingXMLFiles()
        Try
            If File.Exists(sXMLDeleteRequest) = True Then
                Kill(sXMLDeleteRequest)
            End If
            If File.Exists(sXMLDeleteResponse) = True Then
                Kill(sXMLDeleteResponse)
            End If

            If File.Exists(sXMLSubmission) = True Then
                Kill(sXMLSubmission)
            End If
            If File.Exists(sXMLAcknowledgement) = True Then
                Kill(sXMLAcknowledgement)
            End If

            If File.Exists(sXMLPoll) = True Then
                Kill(sXMLPoll)
            End If
            If File.Exists(sXMLPollResponse) = True Then
                Kill(sXMLPollResponse)
            End If

            If File.Exists(sXMLSubmitCode) = True Then
                Kill(sXMLSubmitCode)
            End If
            If File.Exists(sXMLAcknowledgeCode) = True Then
                Kill(sXMLAcknowledgeCode)
            End If

            If File.Exists(sXMLPollCode) = True Then
                Kill(sXMLPollCode)
            End If
            If File.Exists(sXMLPollCodeResponse) = True Then
                Kill(sXMLPollCodeResponse)
            End If

            If File.Exists(sXMLSubmitStatus) = True Then
                Kill(sXMLSubmitStatus)
            End If
            If File.Exists(sXMLAcknowledgeStatus) = True Then
                Kill(sXMLAcknowledgeStatus)
            End If
            If File.Exists(sXMLPollStatus) = True Then
                Kill(sXMLPollStatus)
            End If
            If File.Exists(sXMLPollStatusResponse) = True Then
                Kill(sXMLPollStatusResponse)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
