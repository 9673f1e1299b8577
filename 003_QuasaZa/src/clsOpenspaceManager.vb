' Uploads documents to the Openspace file service, converting Word files to PDF first through a
' late-bound Word instance. It also pulls file status back into the local log and looks up, lists,
' creates and checks client companies there. Every service call builds a fresh DFFileServiceClient
' against the address from GetOpenspaceServiceURL, fills a request with the partner username and
' password, and releases the client afterwards, mostly through CloseServiceClient. Two pieces of
' shared state span calls: the cancel flag, which ProcessFile and SaveAsPDFUsingWord test between
' steps, and the Word instance, which stays open across conversions until a call asks to close it.
' A few functions query the local ClientStore table instead, matching a rep ID against eight
' identifier columns, and failures are mostly handed to clsFaultAndExceptionManager with a numeric
' code and turned into a False, Nothing or empty result rather than rethrown.
Imports System.ServiceModel
Imports QuasaZa.OpenspaceService1
Imports System.IO

Public Class clsOpenspaceManager

#Region "Public Constants"
    ''' <summary>
    ''' Shared cancel flag behind the Cancel property. ProcessFile checks it before each stage
    ''' (conversion, request building, the PUT, confirmation) and leaves quietly when it is set, and
    ''' SaveAsPDFUsingWord skips conversion and shuts Word down when it is set. Nothing in this
    ''' class resets it, so it stays set until a caller assigns Cancel = False.
    ''' </summary>
    Private Shared m_Cancelled As Boolean = False

    Public Shared Property Cancel() As Boolean
        Get
            Return m_Cancelled
        End Get
        Set(ByVal value As Boolean)
            m_Cancelled = value
        End Set
    End Property


    ''' <summary>
    ''' Late-bound Word Application shared by every SaveAsPDFUsingWord call. It is created or
    ''' attached on first use and reused by later conversions until a call closes it, so a batch of
    ''' documents starts Word once.
    ''' </summary>
    Private Shared ObjWord As Object
    ''' <summary>
    ''' True when ObjWord came from attaching to a Word that was already running rather than
    ''' starting a new one; it is recomputed only when a new instance is sought.
    ''' </summary>
    Private Shared m_WordAttached As Boolean = False
    ''' <summary>
    ''' Sent as the partner identifier with uploads, file-status requests and credential tests.
    ''' </summary>
    Private Const m_PartnerIdentifier As String = "LanviRia"
#End Region

    ''' <summary>
    ''' Uploads one file in the service's two-phase protocol: ask for an upload slot, PUT the bytes
    ''' to the returned URI, then confirm with the returned file identifier and log the result. In
    ''' test mode nothing is sent and only a log entry is written. pFileInfo is updated in place
    ''' (original name, PDF filename, description), and because pWebClient is ByRef the caller's
    ''' variable ends up holding the WebClient that did the PUT. Faults and other errors are handled
    ''' inside, so the Sub gives its caller no failure signal.
    ''' </summary>
    Public Shared Sub ProcessFile(ByRef pFileInfo As clsFileInfo, _
                                  ByRef pWebClient As System.Net.WebClient, _
                                  ByVal pPartnerUsername As String, _
                                  ByVal pPartnerPassword As String, _
                                  ByVal pTest As Boolean, _
                                  ByVal Usercode As String, _
                                  ByVal pConvert As Boolean, _
                                  ByVal pLast As Boolean, _
                                  ByVal pMultiple As Boolean, _
                                  ByRef BkWrk As System.ComponentModel.BackgroundWorker)

        Try
            If Not pTest Then

                ' The first pass keeps the name the user picked, so a later switch to the PDF name
                ' does not lose it; an orgFilename already set is left alone.
                If pFileInfo.orgFilename = "" Then pFileInfo.orgFilename = pFileInfo.Filename


                'Convert file to PDF if not already
                If pFileInfo.Filename.EndsWith(".doc", StringComparison.OrdinalIgnoreCase) OrElse pFileInfo.Filename.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then
                    ' Only .doc and .docx count as Word files, compared case-insensitively. A Word
                    ' file sent without conversion loses its e-approval flag; any other file keeps
                    ' the flag but has conversion forced off, so past this block pConvert is True
                    ' only for a Word file the caller asked to convert.
                    If Not pConvert Then
                        pFileInfo.IsEApproval = False
                    End If

                Else
                    pConvert = False
                End If

                If pConvert Then
                    ' Progress 1 marks the start of conversion. With no BackgroundWorker the
                    ' cancel flag is not tested here, but the check before the request is built
                    ' still catches it.
                    If Not BkWrk Is Nothing Then
                        If Not m_Cancelled Then
                            BkWrk.ReportProgress(1)
                        Else
                            ' Leaving here means the file is neither converted, uploaded nor
                            ' logged.
                            Exit Sub
                        End If
                    End If

                    ' pLast is passed as the close-now argument, so Word stays open between files
                    ' of a batch and quits after the last one. If conversion fails it returns an
                    ' empty string, and the FileInfo built further down from that empty name
                    ' throws, which the general handler catches.
                    pFileInfo.Filename = SaveAsPDFUsingWord(pFileInfo.Filename, False, pMultiple, pLast)
                    ' The description is overwritten with the PDF's bare file name, and it is this
                    ' value that goes out as FileDescription and in the metadata.
                    pFileInfo.Description = Path.GetFileName(pFileInfo.Filename)
                End If

                ' Progress 10 marks conversion as done and the upload as about to start.
                If Not BkWrk Is Nothing Then
                    If Not m_Cancelled Then
                        BkWrk.ReportProgress(10)
                    Else
                        Exit Sub
                    End If
                End If

                Dim lFileServiceClient As DFFileServiceClient
                Dim lUpload As UploadRequest3
                Dim lFilename As String

                If Not m_Cancelled Then
                    lFileServiceClient = New DFFileServiceClient("OpenspaceService1", GetOpenspaceServiceURL())
                    lUpload = New UploadRequest3

                    'Needed for sending batch
                    Dim lBatchID As Guid = Guid.NewGuid()
                    lFilename = pFileInfo.Filename
                    ' Val reads the leading number of the stored text, so "" or a non-numeric
                    ' value gives 0 and "123" gives 123; GetBRAROZOClientInfo stores "0" when the
                    ' service reports no value.
                    Dim lBRAROZOInternalID As Integer = Val(pFileInfo.Client.BRAROZOInternalID)
                    Dim liRISClientType As Integer = Val(pFileInfo.Client.BRAROZOClientType)
                    Dim lBRAROZOVisibleID As String = pFileInfo.Client.BRAROZOVisibleID
                    Dim lOpenspaceUsername As String = pFileInfo.Client.OpenspaceUsername
                    Dim lPartnerUsername As String = pPartnerUsername
                    Dim lPartnerPassword As String = pPartnerPassword
                    Dim lClientConsentGiven As Boolean = pFileInfo.Client.ClientConsentGiven
                    Dim lCustomApprovalMessage As String = pFileInfo.ApprovalCustomMsg
                    Dim lFileDescription As String = pFileInfo.Description
                    Dim lIsEApproval As Boolean = pFileInfo.IsEApproval
                    Dim lClientID As String = pFileInfo.Client.ClientID
                    ' Always False here, and the client-user name and email fields below are
                    ' blanked, so an upload asks the service to create no user.
                    Dim lCreateClientUserIfRequired As Boolean = False
                    Dim lEmail As String = pFileInfo.Client.Email
                    Dim lForename As String = pFileInfo.Client.Forename
                    Dim lSurname As String = pFileInfo.Client.Surname
                    Dim lClientCompanyGUID As String = pFileInfo.Client.ClientCompanyGUID
                    Dim lFileCount As Integer = 1
                    Dim lApprovalType As String = String.Empty

                    Dim lFileInfo As System.IO.FileInfo
                    ' The request carries only the bare name, so C:\Out\Letter.pdf is sent as
                    ' Letter.pdf, while GetMetadata2 receives the full path held in lFilename for
                    ' its "name" entry.
                    Dim lFilenameWithoutPaths As String = System.IO.Path.GetFileName(pFileInfo.Filename)
                    lFileInfo = New System.IO.FileInfo(pFileInfo.Filename)

                    Dim lMetadata() As DFMetadata = GetMetadata2(lFilename, lFileDescription, lBRAROZOVisibleID, lBRAROZOInternalID, lOpenspaceUsername)

                    With lUpload
                        ' A null or empty custom message selects "Generic approval"; any text
                        ' selects "Custom approval" and goes out as CustomApprovalMessage.
                        If String.IsNullOrEmpty(pFileInfo.ApprovalCustomMsg) Then
                            lApprovalType = "Generic approval"
                        Else
                            lApprovalType = "Custom approval"
                        End If

                        .ApprovalType = lApprovalType
                        .BatchID = lBatchID.ToString()

                        .ClientConsentGiven = lClientConsentGiven
                        .ClientName = lOpenspaceUsername
                        .ClientReference = lBRAROZOVisibleID
                        .CustomApprovalMessage = lCustomApprovalMessage
                        .FileCount = lFileCount
                        .FileDescription = lFileDescription

                        .FileName = lFilenameWithoutPaths
                        ' Length comes from the file on disk; FileInfo.Length throws if the file
                        ' is missing, and the general handler catches it.
                        .Length = lFileInfo.Length()

                        .BrarozoClientInternalId = lBRAROZOInternalID.ToString()
                        .BrarozoClientType = liRISClientType.ToString()
                        .Username = pPartnerUsername
                        .Password = lPartnerPassword
                        .Metadata2 = lMetadata
                        .PartnerIdentifier = m_PartnerIdentifier
                        .CreateClientUserIfRequired = lCreateClientUserIfRequired
                        .clientUserDefaultNotificationOption = False
                        .clientUserOverrideDefaultNotificationOption = True
                        .clientUserFirstName = String.Empty
                        .clientUserLastName = String.Empty
                        .clientUserEmail = String.Empty
                        .eApprovalUpload = lIsEApproval
                        .ClientCompanyId = lClientCompanyGUID
                    End With
                Else
                    ' Cancelled before any service client exists, so there is nothing to close.
                    Exit Sub
                End If

                Dim lResult As FileUploadRequestResult

                'Get the information about where we are going to place the file from
                'Openspace within its own file store
                If Not m_Cancelled Then
                    ' UploadFileRequest returns both the URI to PUT the file to (UploadToken) and
                    ' the FileIdentifier needed to confirm it. WebClient.UploadFile blocks until
                    ' the whole file is sent and throws on an HTTP error, which skips the
                    ' confirmation and the log entry.
                    lResult = lFileServiceClient.UploadFileRequest(lUpload)
                    'Should only complete when file has been successfully uploaded
                    Dim lUri As New Uri(lResult.UploadToken)
                    'Send the file to the wizard
                    pWebClient = New System.Net.WebClient
                    pWebClient.UploadFile(lUri, Method:="PUT", fileName:=lFilename)
                Else
                    Exit Sub
                End If

                'Setup return event, so that the file management
                'in Openspace will receive the file into the system from
                'within its own file store
                If Not m_Cancelled Then
                    Dim lConfirm As FileUploadResult

                    ' The same request object, now carrying UploadedFileId, tells the service
                    ' which uploaded file to register; only after this call is the service's
                    ' result written to the log.
                    lUpload.UploadedFileId = lResult.FileIdentifier
                    lConfirm = lFileServiceClient.UploadFileComplete(lUpload)
                    clsLogManager.WriteEntry(pFileInfo, lUpload, lConfirm, Usercode)

                Else
                    ' When cancelled after the PUT, the file has been sent but is never confirmed
                    ' or logged, and the channel is aborted instead of closed.
                    lFileServiceClient.Abort()
                End If

                'Release the hold that this DLL has on the OpenSpace service
                ' A faulted WCF channel throws on Close, so Abort is the only way to release it.
                If (lFileServiceClient.State = CommunicationState.Faulted) Then
                    lFileServiceClient.Abort()
                Else
                    lFileServiceClient.Close()
                End If

            Else
                ' Test mode: no conversion, no upload, only the log entry.
                clsLogManager.WriteEntry(pFileInfo, Usercode)

            End If

        Catch lFaultException As System.ServiceModel.FaultException
            ' Service faults end the upload with code 60 and every other error with code 61; the
            ' Sub then returns normally.
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 60, False)
        Catch lException As Exception
            MsgBox(Err.Description)
            clsFaultAndExceptionManager.ExceptionHandler(lException, 61, False)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the five key/value pairs (name, description, client visible ID, client internal ID as
    ''' text, client name) that go with an upload as Metadata2. Values pass through as given,
    ''' Nothing included, and the keys are fixed distinct literals, so Add never meets a duplicate.
    ''' With five entries the array below holds indices 0 to 4, and lIndex walks them in the
    ''' dictionary's enumeration order.
    ''' </summary>
    Public Shared Function GetMetadata2(ByVal DocumentName As String, _
                                       ByVal DocumentDescription As String, _
                                       ByVal ClientVisibleId As String, _
                                       ByVal ClientInternalId As Integer, _
                                       ByVal ClientName As String) As DFMetadata()

        Dim lDictionary As New Dictionary(Of String, String)

        Try
            lDictionary.Add("name", DocumentName)
            lDictionary.Add("description", DocumentDescription)
            lDictionary.Add("client-visible-id", ClientVisibleId)
            ' The integer is sent as text, so 0 becomes "0".
            lDictionary.Add("client-internal-id", ClientInternalId.ToString())
            lDictionary.Add("client-name", ClientName)

        Catch lException As Exception
            Throw

        End Try

        ' A VB array bound is the last index, not the length, so the bound is one less than the
        ' entry count.
        Dim lResult(lDictionary.Count - 1) As DFMetadata

        Dim lIndex As Integer = 0

        'Ready the metadata to be sent to Openspace system
        Try
            For Each lEntry As KeyValuePair(Of String, String) In lDictionary
                Dim lData As DFMetadata = New DFMetadata
                lData.key = lEntry.Key
                lData.value = lEntry.Value
                lResult(lIndex) = lData

                lIndex = lIndex + 1
            Next

        Catch lException As Exception
            ' A failure while copying is reported with code 71 and the partly filled array is
            ' still returned, its unfilled slots left as Nothing.
            clsFaultAndExceptionManager.ExceptionHandler(lException, 71, False)

        End Try

        Return lResult

    End Function

    ''' <summary>
    ''' Looks up the client on the service and copies its type, visible ID, internal ID and company
    ''' GUID into pClient, returning True only when one record is chosen. The search sends three
    ''' criteria: the Openspace username as name, the company GUID, and the local ClientID as
    ''' visible ID. A single hit is taken as it is; several hits are narrowed to the first whose
    ''' ClientName equals the username exactly, case included; no hit, or no name match, leaves
    ''' pClient untouched and returns False.
    ''' </summary>
    Public Shared Function GetBRAROZOClientInfo(ByRef pClient As clsClientDetail, ByVal pPartnerUsername As String, ByVal pPartnerPassword As String) As Boolean

        Dim lFileServiceClient As New DFFileServiceClient("OpenspaceService1", GetOpenspaceServiceURL())
        Dim lClientSearchRequest As ClientSearchRequest
        Dim lSearchCriteria As SearchCriteria
        Dim lClientSearchResult As ClientSearchResult
        Dim lClientInfo As ClientInfo
        Dim lResult As Boolean = False

        Try
            lClientSearchRequest = New ClientSearchRequest
            lSearchCriteria = New SearchCriteria
            Dim lSearchCriteria2 As SearchCriteria = New SearchCriteria
            Dim lSearchCriteria3 As SearchCriteria = New SearchCriteria
            Dim ls As List(Of SearchCriteria) = New List(Of SearchCriteria)

            lClientSearchRequest.Username = pPartnerUsername
            lClientSearchRequest.Password = pPartnerPassword

            lSearchCriteria.SearchKey = ClientSearchCriteria.Name
            lSearchCriteria.SearchValue = pClient.OpenspaceUsername

            lSearchCriteria2.SearchKey = ClientSearchCriteria.ClientCompanyGuid
            lSearchCriteria2.SearchValue = pClient.ClientCompanyGUID

            lSearchCriteria3.SearchKey = ClientSearchCriteria.VisibleId
            lSearchCriteria3.SearchValue = pClient.ClientID

            ls.Add(lSearchCriteria)
            ls.Add(lSearchCriteria2)
            ls.Add(lSearchCriteria3)
            lClientSearchRequest.SearchCriteriaList = ls.ToArray()

            lClientSearchResult = lFileServiceClient.SearchClients(lClientSearchRequest)

            If Not lClientSearchResult Is Nothing Then
                If Not lClientSearchResult.SearchResultList Is Nothing Then
                    If lClientSearchResult.SearchResultList.Count = 1 Then
                        lClientInfo = lClientSearchResult.SearchResultList(0)

                        With pClient
                            ' A missing type or internal ID is stored as "0", which the Val calls
                            ' in ProcessFile turn into 0.
                            .BRAROZOClientType = IIf(lClientInfo.BrarozoClientType Is Nothing, "0", lClientInfo.BrarozoClientType)
                            .BRAROZOVisibleID = lClientInfo.BrarozoVisibleId
                            .BRAROZOInternalID = IIf(lClientInfo.BrarozoInternalId Is Nothing, "0", lClientInfo.BrarozoInternalId)
                            .ClientCompanyGUID = lClientInfo.ClientCompanyIdentifier

                        End With

                        lResult = True

                    ElseIf lClientSearchResult.SearchResultList.Count > 1 Then

                        ' Find returns the first matching entry in list order, or Nothing when
                        ' none matches.
                        Dim lList As List(Of ClientInfo) = lClientSearchResult.SearchResultList.ToList
                        Dim lClientName As String = pClient.OpenspaceUsername

                        lClientInfo = lList.Find(Function(x) x.ClientName = lClientName)

                        If Not lClientInfo Is Nothing Then
                            With pClient
                                .BRAROZOClientType = IIf(lClientInfo.BrarozoClientType Is Nothing, "0", lClientInfo.BrarozoClientType)
                                .BRAROZOVisibleID = lClientInfo.BrarozoVisibleId
                                .BRAROZOInternalID = IIf(lClientInfo.BrarozoInternalId Is Nothing, "0", lClientInfo.BrarozoInternalId)
                                .ClientCompanyGUID = lClientInfo.ClientCompanyIdentifier

                            End With
                            lResult = True
                        End If

                    End If
                End If
            End If


            ' This closes the client on the success path; the Finally also runs
            ' CloseServiceClient, which covers the fault and exception paths.
            lFileServiceClient.Close()

        Catch lFaultException As System.ServiceModel.FaultException
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 80, False)

        Catch lException As Exception
            clsFaultAndExceptionManager.ExceptionHandler(lException, 81, False)

        Finally
            CloseServiceClient(lFileServiceClient)

        End Try

        Return lResult

    End Function

    ''' <summary>
    ''' Fetches status information for uploaded files in a time window, writes each record into the
    ''' local log, and then stamps the read time so the next call starts from there. Returns True
    ''' only when the fetch and every log update finished. The timestamp is written last, so a
    ''' failure partway leaves the old timestamp in place and the same window is fetched again next
    ''' time.
    ''' </summary>
    Public Shared Function GetFileStatus(ByVal BRAROZOClientCompanyGUID As String, _
                                         ByVal pPartnerUsername As String, _
                                         ByVal pPartnerPassword As String, _
                                         ByVal Usercode As String, _
                                         ByVal pMultiClient As Boolean) As Boolean

        'Returns a true if completed successfully, false if not

        Dim lReturn As Boolean = False

        Dim lFileServiceClient As New DFFileServiceClient("OpenspaceService1", _
                                                          GetOpenspaceServiceURL())
        ' This lookup sits outside the Try, so a missing time zone ID throws to the caller instead
        ' of going to the fault handlers. UK time is "GMT Standard Time" on Windows and
        ' "Europe/London" where the zones carry their IANA names (Mono on Linux knows no other).
        Dim lTimeZone As System.TimeZoneInfo = System.TimeZoneInfo.FindSystemTimeZoneById(If(System.IO.Path.DirectorySeparatorChar = "\"c, "GMT Standard Time", "Europe/London"))
        Dim lTimeOffset As DateTimeOffset
        Dim lTimeSpan As TimeSpan

        Dim lStartDate As Date
        Dim lEndDate As Date

        Dim lPartnerUsername As String = pPartnerUsername
        Dim lPartnerPassword As String = pPartnerPassword

        Try
            Dim liRISClientReference As String = String.Empty

            lStartDate = ClientManager_BLL.clsSystemManager.ReadTimeStamp(ClientManager_BLL.eTimeStampColumn.OpenspaceRead)
            ' Date.MinValue means no OpenspaceRead timestamp has been saved yet, so the range
            ' comes from clsLogManager.GetDates instead.
            If lStartDate.Equals(Date.MinValue) Then
                clsLogManager.GetDates(liRISClientReference, lStartDate, lEndDate)
            Else
                ' Worked example: a stored 14:00 in July has offset +1 hour, so the start becomes
                ' 13:00 UTC and then 12:00 after the hour is taken off below. A stored 14:00 in
                ' January has offset 0, skips the conversion and becomes 13:00. In this branch the
                ' end is midnight at the start of tomorrow's local date.
                lTimeOffset = New DateTimeOffset(lStartDate, lTimeZone.GetUtcOffset(lStartDate))
                lTimeSpan = lTimeOffset.Offset
                If lTimeSpan.Hours > 0 Then
                    'We need to convert back to UTC time as this will again be converted back in the Web service, to ensure we send the correct send range
                    lStartDate = lTimeOffset.UtcDateTime
                End If
                ' Moving the start back an hour makes the window overlap the end of the previous
                ' read by that hour.
                lStartDate = lStartDate.AddHours(-1)
                lEndDate = Today.AddDays(1)

            End If
            Dim lFileInformationRequest As New FileInformationRequest2
            lFileInformationRequest.ClientReference = liRISClientReference
            lFileInformationRequest.StartDateTime = lStartDate
            lFileInformationRequest.EndDateTime = lEndDate
            lFileInformationRequest.PartnerIdentifier = m_PartnerIdentifier
            lFileInformationRequest.Username = lPartnerUsername
            lFileInformationRequest.Password = lPartnerPassword
            lFileInformationRequest.BrarozoInternalId = "0"
            lFileInformationRequest.BrarozoClientType = "0"

            ' A Nothing fileUploadList2 makes ToList throw ArgumentNullException, which is
            ' reported with code 91 and leaves the result False. An empty list still counts as
            ' success and advances the timestamp.
            Dim lResult As List(Of FileInformation2) = lFileServiceClient.GetFilesInformation(lFileInformationRequest).fileUploadList2.ToList
            For Each lFileInformation2 As FileInformation2 In lResult
                clsLogManager.UpdateEntryWithOpenspaceInformation(lFileInformation2, Usercode)
            Next
            ClientManager_BLL.clsSystemManager.WriteTimestamp(ClientManager_BLL.eTimeStampColumn.OpenspaceRead)
            lReturn = True
        Catch lFaultException As System.ServiceModel.FaultException
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 90, False)
        Catch lException As Exception
            clsFaultAndExceptionManager.ExceptionHandler(lException, 91, False)

        Finally
            CloseServiceClient(lFileServiceClient)

        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Asks the service for every client on the partner account. Returns Nothing when the call
    ''' fails or the service sends no list, and an empty list when it sends an empty one, so callers
    ''' test for Nothing first.
    ''' </summary>
    Public Shared Function GetOpenSpaceClientList(ByVal pPartnerUsername As String, _
                                                  ByVal pPartnerPassword As String) As List(Of ClientInfo)
        Dim lFileServiceClient As New DFFileServiceClient("OpenspaceService1", GetOpenspaceServiceURL())
        Dim lClientInformationRequest As ClientInformationRequest
        Dim lClientInformationResult As ClientInformationResult
        Dim lReturn As List(Of ClientInfo) = Nothing

        Try
            lClientInformationRequest = New ClientInformationRequest
            With lClientInformationRequest
                .AllClientsForAccount = True
                .BrarozoClientType = "0"
                .BrarozoInternalId = "0"
                .BrarozoVisibleId = String.Empty
                .Username = pPartnerUsername
                .Password = pPartnerPassword
            End With

            ' AllClientsForAccount with zero IDs and an empty visible ID asks for the whole
            ' account rather than one client.
            lClientInformationResult = lFileServiceClient.GetClientInformation(lClientInformationRequest)
            If Not lClientInformationResult Is Nothing Then
                If Not lClientInformationResult.clientInformationList Is Nothing Then
                    lReturn = lClientInformationResult.clientInformationList.ToList
                End If
            End If

            lFileServiceClient.Close()

        Catch lFaultException As System.ServiceModel.FaultException
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 110, False)

        Catch lException As Exception
            clsFaultAndExceptionManager.ExceptionHandler(lException, 111, False)

        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Creates a client company on the service, then adds one contact user to it, and returns the
    ''' new company GUID. The GUID is returned only when both calls succeed: a company created whose
    ''' user addition reports NumberAdded of 0 still yields an empty string, as does any fault or
    ''' error. An empty result therefore does not show that no company was created.
    ''' </summary>
    Public Shared Function AddNewClient(ByVal pPartnerUsername As String, _
                                        ByVal pPartnerPassword As String, _
                                        ByVal pClientName As String, _
                                        ByVal pClientID As String, _
                                        ByVal pEmailNotifications As Boolean, _
                                        ByVal pClientFirstName As String, _
                                        ByVal pClientSurname As String, _
                                        ByVal pClientEmail As String) As String

        Dim lReturn As String = String.Empty

        Dim lFileServiceClient As DFFileServiceClient = Nothing

        Try
            lFileServiceClient = New DFFileServiceClient("OpenspaceService1", _
                                                              GetOpenspaceServiceURL())


            Dim lCreateClientRequest As New CreateClientRequest
            Dim CreateClientResult As CreateClientResult
            Dim lClientUserAddRequest As ClientUserAddRequest
            Dim lClientUserAdditionResult As ClientUserAddResult
            Dim lClientCompanyGUID As String = String.Empty

            With lCreateClientRequest
                .Username = pPartnerUsername
                .Password = pPartnerPassword
                .ClientName = pClientName
                .ClientReference = pClientID
                .EmailNotificationsOn = pEmailNotifications
            End With

            CreateClientResult = lFileServiceClient.CreateClient(lCreateClientRequest)
            ' An empty ClientCompanyIdentifier means creation did not succeed; no user is added
            ' and the result stays empty.
            If Not String.IsNullOrEmpty(CreateClientResult.ClientCompanyIdentifier) Then
                lClientCompanyGUID = CreateClientResult.ClientCompanyIdentifier

                lClientUserAddRequest = New ClientUserAddRequest

                ' A one-element array, so exactly one user is added per call, tied to the new
                ' company by its GUID.
                Dim lClientUserAdditionItem() As ClientUserAdditionItem = _
                    New ClientUserAdditionItem() {New ClientUserAdditionItem()}

                lClientUserAddRequest.Username = pPartnerUsername
                lClientUserAddRequest.Password = pPartnerPassword
                lClientUserAddRequest.BrarozoInternalId = "0"
                lClientUserAddRequest.BrarozoClientType = "0"
                lClientUserAddRequest.BrarozoVisibleId = pClientID

                With lClientUserAdditionItem(0)
                    .ClientCompanyIdentifier = lClientCompanyGUID
                    .FirstName = pClientFirstName
                    .LastName = pClientSurname
                    ' The email is lower-cased; a Nothing email throws here, and the exception
                    ' branch returns an empty string.
                    .Email = pClientEmail.ToLower
                    .ReceiveNotifications = pEmailNotifications
                End With

                lClientUserAddRequest.ClientDetailsList = lClientUserAdditionItem

                lClientUserAdditionResult = lFileServiceClient.AddClientUsers(lClientUserAddRequest)
                If lClientUserAdditionResult.NumberAdded > 0 Then
                    lReturn = lClientCompanyGUID
                End If

            End If

            lFileServiceClient.Close()

        Catch lFaultException As System.ServiceModel.FaultException
            lReturn = String.Empty
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 120, False)

        Catch lException As Exception
            lReturn = String.Empty
            clsFaultAndExceptionManager.ExceptionHandler(lException, 121, False)

        Finally
            CloseServiceClient(lFileServiceClient)

        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Converts a Word document to a PDF beside it through the shared late-bound Word instance and
    ''' returns the PDF path, or an empty string when cancelled or on any error. Word is started on
    ''' the first call, or attached when starting fails, and then left running between calls. It is
    ''' shut down when pCloseNow is True or the cancel flag is set, and only if it was started
    ''' rather than attached.
    ''' </summary>
    Public Shared Function SaveAsPDFUsingWord(ByVal pFilename As String, Optional ByVal DeleteOriginal As Boolean = False, Optional ByVal pMultiple As Boolean = False, Optional ByVal pCloseNow As Boolean = True) As String

        Dim lReturn As String = String.Empty
        Dim ObjWorkBook As Object
        Dim lPDFFilename As String = String.Empty

        ' DoEvents lets the UI handle pending messages before the blocking COM work starts.
        System.Windows.Forms.Application.DoEvents()

        Dim lFoundWord As Boolean

        Try
            ' A new instance is sought only when none is held; otherwise the Word left open by an
            ' earlier call is reused.
            If Not m_Cancelled AndAlso ObjWord Is Nothing Then
                Try
                    System.Threading.Thread.Sleep(100)
                    ObjWord = CreateObject("Word.Application")
                    System.Threading.Thread.Sleep(100)
                Catch ex As Exception
                    ' When CreateObject fails, a Word that is already running is attached instead.
                    ' While attached this way, the closing block is skipped in every call, so that
                    ' Word is neither quit nor released.
                    lFoundWord = True
                End Try
                If lFoundWord Then
                    Try
                        ObjWord = GetObject(, "Word.Application")
                        System.Threading.Thread.Sleep(100)
                    Catch ex As Exception
                    End Try
                End If
                m_WordAttached = lFoundWord
            End If

            If Not m_Cancelled Then
                ' These late-bound calls run against whatever ObjWord holds. A COM error, or
                ' ObjWord still Nothing because neither starting nor attaching worked, jumps to
                ' the catch and returns an empty string.
                ObjWorkBook = ObjWord.documents.open(pFilename)
                ObjWord.DisplayAlerts = False
                System.Threading.Thread.Sleep(100)
                ObjWord.visible = False
                System.Threading.Thread.Sleep(100)

                ' Both extensions map the same way: C:\In\Letter.docx and C:\In\Letter.doc both
                ' become C:\In\Letter.pdf, so converting both from one folder writes to the same
                ' PDF. Any other extension leaves lPDFFilename empty; ProcessFile only calls this
                ' for these two.
                If pFilename.EndsWith(".doc", StringComparison.OrdinalIgnoreCase) Then
                    lPDFFilename = Path.ChangeExtension(pFilename, ".pdf")
                ElseIf pFilename.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then
                    lPDFFilename = Path.ChangeExtension(pFilename, ".pdf")
                End If

                ObjWorkBook.saveas(lPDFFilename, 17)
                ' The document is closed right after saving, so between calls only the Word
                ' instance itself stays open.
                ObjWorkBook.close()
                System.Threading.Thread.Sleep(100)
            End If

            'INCIDENT 18369 for each document that is open in word close it regardless !!!
            If Not m_WordAttached AndAlso (pCloseNow Or m_Cancelled) Then
                For Each lDoc In ObjWord.documents
                    lDoc.close()
                    NAR(lDoc)
                Next lDoc
                ObjWord.quit()
                NAR(ObjWorkBook)
                NAR(ObjWord)
                ObjWorkBook = Nothing
                ObjWord = Nothing
                System.Threading.Thread.Sleep(5000)
                GC.Collect()
            End If

            ' When cancelled before the document was opened, lPDFFilename is still empty, so an
            ' empty string is returned.
            lReturn = lPDFFilename


        Catch lException As Exception
            lReturn = String.Empty
            ' Any COM or file error is reported with code 131; ObjWord is kept as it is, so the
            ' next call reuses it.
            clsFaultAndExceptionManager.ExceptionHandler(lException, 131, False)


        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Calls ReleaseComObject until the count it returns reaches 0, dropping every reference the
    ''' runtime wrapper holds on that COM object. Errors, such as o being Nothing or not a COM
    ''' object, are swallowed. Clearing o affects only the ByVal copy, which is why callers clear
    ''' their own variables afterwards.
    ''' </summary>
    Private Shared Sub NAR(ByVal o As Object)
        Try
            While (System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0)
            End While
        Catch
        Finally
            o = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the user records for one client company from the service, identified by the company
    ''' GUID as account identifier and by the visible ID, with internal ID and type both sent as
    ''' "0". Returns Nothing on a fault or error, including when the service sends no UserInfoList
    ''' and ToList throws. The Finally closes the client even after the Return inside Try.
    ''' </summary>
    Public Shared Function GetBRAROZOClientUserInfo _
                                        (ByVal pClientCompanyGUID As String, _
                                         ByVal pClientCompanyName As String, _
                                         ByVal pClientVisibleID As String, _
                                         ByVal pPartnerUsername As String, _
                                         ByVal pPartnerPassword As String) As List(Of UserInfo)

        Dim lFileServiceClient As New DFFileServiceClient("OpenspaceService1", GetOpenspaceServiceURL())

        Dim lPartnerUsername As String = pPartnerUsername
        Dim lPartnerPassword As String = pPartnerPassword

        ' CInt("0") is 0, so both values are sent as the text "0".
        Dim lBRAROZOClientInternalId As Integer = CInt("0")
        Dim lBRAROZOClientType As Integer = CInt("0")
        Dim lClientVisibleID As String = pClientVisibleID

        Dim lLoginTokenRequest As ClientInformationRequest
        Try
            lLoginTokenRequest = New ClientInformationRequest
            With lLoginTokenRequest
                .AllClientsForAccount = True
                .BrarozoAccountIdentifier = pClientCompanyGUID
                .BrarozoClientType = lBRAROZOClientType.ToString
                .BrarozoInternalId = lBRAROZOClientInternalId.ToString
                .BrarozoVisibleId = lClientVisibleID
                .Username = lPartnerUsername
                .Password = lPartnerPassword
            End With

            Return lFileServiceClient.GetClientUserInformation(lLoginTokenRequest).UserInfoList.ToList

        Catch lFaultException As System.ServiceModel.FaultException
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 140, False)
            Return Nothing
        Catch lException As Exception
            clsFaultAndExceptionManager.ExceptionHandler(lException, 141, False)
            Return Nothing

        Finally
            CloseServiceClient(lFileServiceClient)

        End Try

    End Function

    ''' <summary>
    ''' Finds the client company GUID for a rep ID, first in ClientStore and then in
    ''' OpenspaceOtherClient by ProductGUID. pExistsInClientStore reports only whether a ClientStore
    ''' row matched, even one whose GUID is empty. Example: a ClientStore row with a null GUID gives
    ''' "" through NzString, sets the flag True, and the lookup moves on to OpenspaceOtherClient. On
    ''' error the result is empty and the flag keeps whatever was set before the failure.
    ''' </summary>
    Public Shared Function GetOpenSpaceClientCompanyGUID(ByVal pRepID As String, _
                                                         ByRef pExistsInClientStore As Boolean) As String
        Dim lReturn As String = String.Empty
        Dim lSQL As New System.Text.StringBuilder
        Dim lDataRow As System.Data.DataRow = Nothing
        Dim lParams(7) As System.Data.Common.DbParameter
        Dim lExtraParam(0) As System.Data.Common.DbParameter

        Try

            'see if the details exist in ClientStore
            lSQL.Append("SELECT ClientCompanyGUID FROM ClientStore WHERE RepID = @RepID0 OR GUIDTAX = @RepID1 OR GUIDP11D = @RepID2 ")
            lSQL.Append("OR GUIDCT = @RepID3 OR GUIDAP = @RepID4 OR GUIDPAY = @RepID5 OR GUIDTRUSTS = @RepID6 OR GUIDAccountsPlus = @RepID7")

            For i As Long = 0 To 7
                lParams(i) = DAC_DAL.Dac.Parameter("@RepID" & i.ToString, pRepID)
            Next

            lDataRow = DAC_DAL.Dac.ExecuteFirstDataRow(lSQL.ToString, lParams)

            If Not lDataRow Is Nothing Then
                lReturn = ClientManager_BLL.GlobalFunctions.NzString(lDataRow.Item("ClientCompanyGUID"), "")
                pExistsInClientStore = True
            Else
                pExistsInClientStore = False
            End If

            ' This also runs when the ClientStore row exists but its GUID is null or empty.
            If String.IsNullOrEmpty(lReturn) Then
                'try OpenspaceOtherClient table as it may be associated with a client company of a client through a different product
                lDataRow = Nothing
                lSQL.Clear()
                lSQL.Append("SELECT ClientCompanyGUID FROM OpenspaceOtherClient WHERE ProductGUID = @RepID")
                lExtraParam(0) = DAC_DAL.Dac.Parameter("@RepID", pRepID)
                lDataRow = DAC_DAL.Dac.ExecuteFirstDataRow(lSQL.ToString, lExtraParam)
                If Not lDataRow Is Nothing Then
                    lReturn = ClientManager_BLL.GlobalFunctions.NzString(lDataRow.Item("ClientCompanyGUID"), "")
                End If
            End If

        Catch lException As Exception
            lReturn = String.Empty
            clsFaultAndExceptionManager.ExceptionHandler(lException, 1111, False)

        Finally
            lDataRow = Nothing
            lSQL.Clear()

        End Try

        Return lReturn

    End Function

#Region "Helper Methods"

    ''' <summary>
    ''' Credentials count as valid when GenerateLoginToken completes without throwing; the token
    ''' itself is discarded. pSilent is passed to the fault and exception handlers with codes 170
    ''' and 171.
    ''' </summary>
    Public Shared Function TestCredentials(ByVal pPartnerName As String,
                                           ByVal pPartnerPassword As String,
                                           ByVal pSilent As Boolean) As Boolean
        Dim lReturn As Boolean = False
        Dim lFileServiceClient As New DFFileServiceClient("OpenspaceService1",
                                                          GetOpenspaceServiceURL())
        Dim lLoginTokenRequest As New GenerateLoginTokenRequest

        lLoginTokenRequest.Username = pPartnerName
        lLoginTokenRequest.Password = pPartnerPassword
        lLoginTokenRequest.PartnerIdentifier = m_PartnerIdentifier

        Try
            lFileServiceClient.GenerateLoginToken(lLoginTokenRequest)
            lReturn = True
        Catch lFaultException As System.ServiceModel.FaultException
            lReturn = False
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 170, pSilent)
        Catch lException As Exception
            lReturn = False
            clsFaultAndExceptionManager.ExceptionHandler(lException, 171, pSilent)
        Finally
            lLoginTokenRequest = Nothing
            CloseServiceClient(lFileServiceClient)
            lFileServiceClient = Nothing
        End Try

        Return lReturn
    End Function

    ''' <summary>
    ''' Picks the file-service address: the test address when the per-user CM+ OpenSpaceTestSite
    ''' registry setting read by GetSetting is "1", otherwise the live one.
    ''' </summary>
    Private Shared Function GetOpenspaceServiceURL() As String
        Dim lReturn As String = "https://www.fileportal.example/fileservices.svc"

        If GetSetting("CM+", "Controls", "OpenSpaceTestSite", "0") = "1" Then
            lReturn = "https://test.fileportal.example/FileServices.svc"
        End If

        ' CM+/Controls/OpenSpaceServiceURL, where set, is the service's address (the portal stand-in).
        Return GetSetting("CM+", "Controls", "OpenSpaceServiceURL", lReturn)
    End Function

    ''' <summary>
    ''' Uses the same test-site switch as GetOpenspaceServiceURL but has no OpenSpaceServiceURL
    ''' override, so the site address does not follow a custom service address.
    ''' </summary>
    Public Shared Function GetOpenspaceSiteURL() As String
        Dim lReturn As String = "https://www.fileportal.example"
        If GetSetting("CM+", "Controls", "OpenSpaceTestSite", "0") = "1" Then
            lReturn = "https://test.fileportal.example"
        End If
        Return lReturn
    End Function

    ''' <summary>
    ''' Releases a service client whatever state it ended in. A faulted channel is aborted rather
    ''' than closed, and if Close itself throws, for example on a timeout, the catch aborts instead.
    ''' Nothing is ignored, so callers can pass a client whose construction failed.
    ''' </summary>
    Private Shared Sub CloseServiceClient(ByVal pClient As DFFileServiceClient)
        If pClient Is Nothing Then Return
        Try
            If pClient.State = CommunicationState.Faulted Then
                pClient.Abort()
            Else
                pClient.Close()
            End If
        Catch
            pClient.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' Treats the service as available when the channel opens and GetSiteStatus returns without an
    ''' exception; the response content is not inspected. A failure returns False without calling
    ''' the error handlers, so nothing is shown to the user.
    ''' </summary>
    Public Shared Function IsOpenSpaceAvailable() As Boolean
        Dim lReturn As Boolean = True
        Dim lSiteStatusRequest As GetSiteStatusRequest
        Dim lSiteStatusResponse As GetSiteStatusResponse

        Dim lFileServiceClient As New DFFileServiceClient("OpenspaceService1", _
                                                          GetOpenspaceServiceURL())
        Try
            lFileServiceClient.Open()
            If lFileServiceClient.State = CommunicationState.Opened Then
                lSiteStatusRequest = New GetSiteStatusRequest
                lSiteStatusResponse = lFileServiceClient.GetSiteStatus(lSiteStatusRequest)
                lReturn = True
            End If

        Catch ex As System.ServiceModel.FaultException
            lReturn = False
        Catch lException As Exception
            lReturn = False
        Finally
            CloseServiceClient(lFileServiceClient)
            lFileServiceClient = Nothing
        End Try
        Return lReturn

    End Function

    ''' <summary>
    ''' Loads RefNo, ClientID, the name fields and the email from the first ClientStore row matching
    ''' the rep ID in any of the eight identifier columns, with nulls turned into 0 or "". Returns
    ''' True only when a row was found and copied. Any error, including a Nothing pClientDetail, is
    ''' swallowed and gives False, and fields copied before the error stay set.
    ''' </summary>
    Public Shared Function GetClientStoreData _
                                (ByVal pRepID As String, _
                                 ByRef pClientDetail As clsClientDetail) As Boolean

        Dim lReturn As Boolean = False
        Dim lSQL As New System.Text.StringBuilder
        Dim lParams(7) As System.Data.Common.DbParameter
        Dim lDataRow As System.Data.DataRow

        Try

            lSQL.Append("SELECT ")
            lSQL.Append("[RefNo], [ClientID], [Name], [Forename], [Surname], [Email] ")
            lSQL.Append("FROM [ClientStore] ")
            lSQL.Append("WHERE RepID = @RepID0 OR GUIDTAX = @RepID1 OR GUIDP11D = @RepID2 ")
            lSQL.Append("OR GUIDCT = @RepID3 OR GUIDAP = @RepID4 OR GUIDPAY = @RepID5 ")
            lSQL.Append("OR GUIDTRUSTS = @RepID6 OR GUIDAccountsPlus = @RepID7")

            For i As Long = 0 To 7
                lParams(i) = DAC_DAL.Dac.Parameter("@RepID" & i.ToString, pRepID)
            Next

            lDataRow = DAC_DAL.Dac.ExecuteFirstDataRow(lSQL.ToString, lParams)

            If Not lDataRow Is Nothing Then
                With pClientDetail
                    .RefNo = ClientManager_BLL.GlobalFunctions.NzLong(lDataRow.Item("RefNo"), CLng(0))
                    .ClientID = ClientManager_BLL.GlobalFunctions.NzString(lDataRow.Item("ClientID"), "")
                    .Name = ClientManager_BLL.GlobalFunctions.NzString(lDataRow.Item("Name"), "")
                    .Forename = ClientManager_BLL.GlobalFunctions.NzString(lDataRow.Item("Forename"), "")
                    .Surname = ClientManager_BLL.GlobalFunctions.NzString(lDataRow.Item("Surname"), "")
                    .Email = ClientManager_BLL.GlobalFunctions.NzString(lDataRow.Item("EMAIL"), "")
                End With
                lReturn = True
            End If

        Catch lException As Exception
            'do nothing

        Finally
            lDataRow = Nothing
            lSQL.Clear()
            lSQL = Nothing
            lParams = Nothing

        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Fetches the whole client list and returns True when one entry matches both the company name
    ''' and the visible ID, each compared case-insensitively in the current culture. A Nothing list
    ''' from a failed fetch also gives False, so False can mean the list could not be read.
    ''' </summary>
    Public Shared Function CompanyExistsOnOpenspace(ByVal pCompanyName As String, _
                                                    ByVal pCompanyID As String, _
                                                    ByVal pPartnerUsername As String, _
                                                    ByVal pPartnerPassword As String) As Boolean
        Dim lReturn As Boolean = False
        Dim lClientList As List(Of ClientInfo)

        Try
            lClientList = GetOpenSpaceClientList(pPartnerUsername, pPartnerPassword)
            If Not lClientList Is Nothing Then
                'check each client to see if the company name/id already exists on openspace
                If Not lClientList.Find(Function(x) String.Equals(x.ClientName, pCompanyName, StringComparison.CurrentCultureIgnoreCase) AndAlso String.Equals(x.BrarozoVisibleId, pCompanyID, StringComparison.CurrentCultureIgnoreCase)) Is Nothing Then
                    lReturn = True
                End If
            End If

        Catch lFaultException As System.ServiceModel.FaultException
            lReturn = False
            clsFaultAndExceptionManager.FaultHandler(lFaultException, 40, False)
        Catch lException As Exception
            lReturn = False
            clsFaultAndExceptionManager.ExceptionHandler(lException, 41, False)
        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Returns True when a ClientStore row with a different RefNo already holds this client's
    ''' company GUID. Example: RefNo 42 with GUID "abc" finds a row with RefNo 17 and GUID "abc" and
    ''' returns True, while the row for RefNo 42 itself never counts. A Nothing GUID is sent as "",
    ''' so it matches other rows whose GUID is an empty string. Any error returns False.
    ''' </summary>
    Public Shared Function DetailsAlreadyUsedInPracticeManager(ByRef pClient As clsClientDetail, ByVal pClientRefNo As Long) As Boolean
        '   checks if this client's OpenspaceUsername or ClientCompanyGUID is being used already
        '     in the same practice manager for a different RefNo

        Dim lReturn As Boolean = False
        Dim lDT As System.Data.DataTable
        Dim lParams(0) As System.Data.Common.DbParameter

        Try

            lParams(0) = DAC_DAL.Dac.Parameter("@CCGUID", If(pClient.ClientCompanyGUID, ""))
            ' RefNo is a Long, so formatting it into the SQL text can place only digits and a sign
            ' there; the GUID goes in as a parameter.
            lDT = DAC_DAL.Dac.ExecuteDataTable(
                                    String.Format("SELECT ClientCompanyGUID FROM ClientStore WHERE RefNo <> {0} AND ClientCompanyGUID = @CCGUID", pClientRefNo), lParams)
            If Not lDT Is Nothing AndAlso lDT.Rows.Count > 0 Then
                lReturn = True
            End If


        Catch lException As Exception
            lReturn = False
            clsFaultAndExceptionManager.ExceptionHandler(lException, 401, False)

        Finally
            lDT = Nothing

        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Returns True when any ClientStore row, the client's own included, already carries this
    ''' Openspace username, matched by SQL equality. Any error returns False.
    ''' </summary>
    Public Shared Function DetailsAlreadyUsedInPracticeManager(ByVal pOSUserName As String) As Boolean
        '   checks if this client's OpenspaceUsername is being used already in the Practice Manager
        '     e.g. this could occur if an existing client had a valid ClientCompanyGUID but ClientID not setup, where now the client has an updated ClientID
        '   we need to see if there is already a ClientStore record with that OpenspaceUsername so we can flag it as a Practice Manager client to relink on OS

        Dim lReturn As Boolean = False
        Dim lDT As System.Data.DataTable
        Dim lParams(0) As System.Data.Common.DbParameter
        Dim lSQL As String

        Try

            lSQL = "SELECT RefNo FROM ClientStore WHERE OpenspaceUsername = @OSUN"
            lParams(0) = DAC_DAL.Dac.Parameter("@OSUN", pOSUserName)
            lDT = DAC_DAL.Dac.ExecuteDataTable(lSQL, lParams)

            If Not lDT Is Nothing AndAlso lDT.Rows.Count > 0 Then
                lReturn = True
            End If

        Catch lException As Exception
            lReturn = False
            clsFaultAndExceptionManager.ExceptionHandler(lException, 411, False)

        Finally
            lDT = Nothing
            lParams = Nothing

        End Try

        Return lReturn

    End Function

#End Region

End Class
