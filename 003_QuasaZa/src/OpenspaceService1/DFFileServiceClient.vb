' Provides a typed client for a remote file and client-management service, built on the service
' model's ClientBase so that each call travels over a channel created either from configuration or
' from an explicit binding and address. Each operation comes in two forms. The advanced form takes
' the whole request message and hands it straight to the channel. The convenience overload copies
' its loose parameters into a new request object, routes it through that interface implementation,
' then returns response fields as its value and through ByRef outputs. The channel owned by the
' instance is the only state the calls share. Some calls return string identifiers under the same
' names other calls accept, such as the BatchId returned by GetNotifications and the BatchId that
' DismissNotifications sends.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization


Namespace OpenspaceService1
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them, so
    ''' stepping from caller code lands straight on the service response.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class DFFileServiceClient
        Inherits System.ServiceModel.ClientBase(Of QuasaZa.OpenspaceService1.IDFFileService)
        Implements QuasaZa.OpenspaceService1.IDFFileService
        
        ''' <summary>
        ''' Uses the single endpoint configured for this contract in the application's
        ''' configuration. ClientBase throws if there is no such endpoint, or more than one, and in
        ''' that case one of the named-endpoint overloads below is needed.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects an endpoint element by its name attribute, so the string must match the
        ''' configuration exactly. The address, binding and behaviours all come from that element.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviours from the named endpoint but sends to remoteAddress
        ''' instead of the configured address, which lets one configuration entry serve several
        ''' hosts. The string must parse as an absolute URI or construction fails.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the EndpointAddress object can also carry identity and
        ''' headers that a bare URI string cannot.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client with no configuration file at all. Every transport, encoding, timeout
        ''' and size setting therefore comes from the Binding object passed in, and the address from
        ''' remoteAddress.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Test(ByVal request As QuasaZa.OpenspaceService1.TestRequest) As QuasaZa.OpenspaceService1.TestResponse Implements QuasaZa.OpenspaceService1.IDFFileService.Test
            Return MyBase.Channel.Test(request)
        End Function
        
        ''' <summary>
        ''' Sends an empty request, since TestRequest gets no fields set here, and returns only the
        ''' TestResult string from the response.
        ''' </summary>
        Public Function Test() As String
            Dim inValue As QuasaZa.OpenspaceService1.TestRequest = New QuasaZa.OpenspaceService1.TestRequest()
            ' Casting Me to the interface calls the Implements member above rather than this
            ' overload, so both forms reach the channel through that single forwarding line. Every
            ' convenience overload in this class uses the same pattern, so a change to a
            ' forwarding line affects both forms of that operation.
            Dim retVal As TestResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).Test(inValue)
            Return retVal.TestResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadFile2(ByVal request As QuasaZa.OpenspaceService1.RemoteFileInfo2) As QuasaZa.OpenspaceService1.UploadFile2Response Implements QuasaZa.OpenspaceService1.IDFFileService.UploadFile2
            Return MyBase.Channel.UploadFile2(request)
        End Function
        
        ''' <summary>
        ''' Takes every field of the upload message as a separate parameter, in the same order as
        ''' the assignments below, and returns nothing to the caller. Many adjacent parameters are
        ''' Strings or Booleans, so an argument placed one slot off still compiles. Named arguments
        ''' avoid that when calling this or the other long upload overloads.
        ''' </summary>
        Public Sub UploadFile2(ByVal AnyChangeDateTime As System.Nullable(Of Date), ByVal ApprovalType As String, ByVal BatchID As String, ByVal ChecklistStatus As QuasaZa.OpenspaceService1.eChecklistStatus, ByVal ClientCompanyId As String, ByVal ClientConsentGiven As Boolean, ByVal ClientReference As String, ByVal ContentModifiedDateTime As System.Nullable(Of Date), ByVal CreateClientUserIfRequired As Boolean, ByVal CustomApprovalMessage As String, ByVal Description As String, ByVal FileCount As Integer, ByVal FileDescription As String, ByVal FileName As String, ByVal GUID As String, ByVal BrarozoAccountIdentifier As String, ByVal IsNew As Boolean, ByVal Length As Long, ByVal Location As String, ByVal Metadata As String, ByVal Metadata2() As QuasaZa.OpenspaceService1.DFMetadata, ByVal Name As String, ByVal ParentGUID As String, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal PublicAccess As Boolean, ByVal StatusChangeCallBackURL As String, ByVal UploadType As QuasaZa.OpenspaceService1.UploadType, ByVal UploadedFileId As String, ByVal Username As String, ByVal VendorCreatorID As System.Nullable(Of Vendor), ByVal VendorVersion As String, ByVal clientUserDefaultNotificationOption As Boolean, ByVal clientUserEmail As String, ByVal clientUserFirstName As String, ByVal clientUserLastName As String, ByVal clientUserOverrideDefaultNotificationOption As Boolean, ByVal clientUserOverrideDefaultNotificationOption2 As QuasaZa.OpenspaceService1.clientOverideEmail, ByVal contentType As String, ByVal eApprovalUpload As Boolean, ByVal FileByteStream As System.IO.Stream)
            ' A fresh request object is built on every call, so no field from an earlier upload
            ' carries over into this one.
            Dim inValue As QuasaZa.OpenspaceService1.RemoteFileInfo2 = New QuasaZa.OpenspaceService1.RemoteFileInfo2()
            ' AnyChangeDateTime and ContentModifiedDateTime are Nullable dates, so a caller can
            ' pass Nothing and the request gets no value instead of a default date.
            inValue.AnyChangeDateTime = AnyChangeDateTime
            inValue.ApprovalType = ApprovalType
            inValue.BatchID = BatchID
            inValue.ChecklistStatus = ChecklistStatus
            inValue.ClientCompanyId = ClientCompanyId
            inValue.ClientConsentGiven = ClientConsentGiven
            inValue.ClientReference = ClientReference
            inValue.ContentModifiedDateTime = ContentModifiedDateTime
            inValue.CreateClientUserIfRequired = CreateClientUserIfRequired
            inValue.CustomApprovalMessage = CustomApprovalMessage
            inValue.Description = Description
            ' FileCount is an Integer copied without any range check, so zero or negative counts
            ' reach the request as given.
            inValue.FileCount = FileCount
            inValue.FileDescription = FileDescription
            inValue.FileName = FileName
            ' GUID and ParentGUID are plain strings with no format check here, so a malformed
            ' value is not caught on the client side.
            inValue.GUID = GUID
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.IsNew = IsNew
            ' Length is set from the caller's argument and is not derived from FileByteStream
            ' here, so the caller is responsible for keeping the two in agreement.
            inValue.Length = Length
            inValue.Location = Location
            inValue.Metadata = Metadata
            inValue.Metadata2 = Metadata2
            inValue.Name = Name
            inValue.ParentGUID = ParentGUID
            inValue.PartnerIdentifier = PartnerIdentifier
            ' Credentials go inside each request object next to the data, rather than being set
            ' once on the client. This is why nearly every convenience overload here asks for
            ' Username and Password again.
            inValue.Password = Password
            inValue.PublicAccess = PublicAccess
            inValue.StatusChangeCallBackURL = StatusChangeCallBackURL
            inValue.UploadType = UploadType
            inValue.UploadedFileId = UploadedFileId
            inValue.Username = Username
            ' VendorCreatorID is a Nullable Vendor, so it may be left empty, unlike the required
            ' VendorName parameter of the notification overloads.
            inValue.VendorCreatorID = VendorCreatorID
            inValue.VendorVersion = VendorVersion
            ' The four client-user fields and the two override options describe a client user
            ' alongside the file. All are copied independently, and nothing here keeps them
            ' consistent with one another or with CreateClientUserIfRequired.
            inValue.clientUserDefaultNotificationOption = clientUserDefaultNotificationOption
            inValue.clientUserEmail = clientUserEmail
            inValue.clientUserFirstName = clientUserFirstName
            inValue.clientUserLastName = clientUserLastName
            inValue.clientUserOverrideDefaultNotificationOption = clientUserOverrideDefaultNotificationOption
            inValue.clientUserOverrideDefaultNotificationOption2 = clientUserOverrideDefaultNotificationOption2
            inValue.contentType = contentType
            inValue.eApprovalUpload = eApprovalUpload
            ' The stream object is handed over as is: nothing in this method opens, rewinds or
            ' closes it, so its read position and its disposal remain the caller's job.
            inValue.FileByteStream = FileByteStream
            Dim retVal As UploadFile2Response = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).UploadFile2(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadFile3(ByVal request As QuasaZa.OpenspaceService1.RemoteFileInfo2) As QuasaZa.OpenspaceService1.FileUploadResult Implements QuasaZa.OpenspaceService1.IDFFileService.UploadFile3
            Return MyBase.Channel.UploadFile3(request)
        End Function
        
        ''' <summary>
        ''' FileName is ByRef in both directions: its value goes into the request, and after the
        ''' call the variable is overwritten with the name in the result. For example, a caller
        ''' passing "draft.docx" ends up holding whatever retVal.FileName contains.
        ''' ClientCompanyIdentifier, FileIdentifier and FileSize are filled from the result, and the
        ''' Boolean return is its Success field.
        ''' </summary>
        Public Function UploadFile3(ByVal AnyChangeDateTime As System.Nullable(Of Date), ByVal ApprovalType As String, ByVal BatchID As String, ByVal ChecklistStatus As QuasaZa.OpenspaceService1.eChecklistStatus, ByVal ClientCompanyId As String, ByVal ClientConsentGiven As Boolean, ByVal ClientReference As String, ByVal ContentModifiedDateTime As System.Nullable(Of Date), ByVal CreateClientUserIfRequired As Boolean, ByVal CustomApprovalMessage As String, ByVal Description As String, ByVal FileCount As Integer, ByVal FileDescription As String, ByRef FileName As String, ByVal GUID As String, ByVal BrarozoAccountIdentifier As String, ByVal IsNew As Boolean, ByVal Length As Long, ByVal Location As String, ByVal Metadata As String, ByVal Metadata2() As QuasaZa.OpenspaceService1.DFMetadata, ByVal Name As String, ByVal ParentGUID As String, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal PublicAccess As Boolean, ByVal StatusChangeCallBackURL As String, ByVal UploadType As QuasaZa.OpenspaceService1.UploadType, ByVal UploadedFileId As String, ByVal Username As String, ByVal VendorCreatorID As System.Nullable(Of Vendor), ByVal VendorVersion As String, ByVal clientUserDefaultNotificationOption As Boolean, ByVal clientUserEmail As String, ByVal clientUserFirstName As String, ByVal clientUserLastName As String, ByVal clientUserOverrideDefaultNotificationOption As Boolean, ByVal clientUserOverrideDefaultNotificationOption2 As QuasaZa.OpenspaceService1.clientOverideEmail, ByVal contentType As String, ByVal eApprovalUpload As Boolean, ByVal FileByteStream As System.IO.Stream, <System.Runtime.InteropServices.OutAttribute()> ByRef ClientCompanyIdentifier As String, <System.Runtime.InteropServices.OutAttribute()> ByRef FileIdentifier As String, <System.Runtime.InteropServices.OutAttribute()> ByRef FileSize As Long) As Boolean
            Dim inValue As QuasaZa.OpenspaceService1.RemoteFileInfo2 = New QuasaZa.OpenspaceService1.RemoteFileInfo2()
            inValue.AnyChangeDateTime = AnyChangeDateTime
            inValue.ApprovalType = ApprovalType
            inValue.BatchID = BatchID
            inValue.ChecklistStatus = ChecklistStatus
            inValue.ClientCompanyId = ClientCompanyId
            inValue.ClientConsentGiven = ClientConsentGiven
            inValue.ClientReference = ClientReference
            inValue.ContentModifiedDateTime = ContentModifiedDateTime
            inValue.CreateClientUserIfRequired = CreateClientUserIfRequired
            inValue.CustomApprovalMessage = CustomApprovalMessage
            inValue.Description = Description
            inValue.FileCount = FileCount
            inValue.FileDescription = FileDescription
            inValue.FileName = FileName
            inValue.GUID = GUID
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.IsNew = IsNew
            inValue.Length = Length
            inValue.Location = Location
            inValue.Metadata = Metadata
            inValue.Metadata2 = Metadata2
            inValue.Name = Name
            inValue.ParentGUID = ParentGUID
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.Password = Password
            inValue.PublicAccess = PublicAccess
            inValue.StatusChangeCallBackURL = StatusChangeCallBackURL
            inValue.UploadType = UploadType
            inValue.UploadedFileId = UploadedFileId
            inValue.Username = Username
            inValue.VendorCreatorID = VendorCreatorID
            inValue.VendorVersion = VendorVersion
            inValue.clientUserDefaultNotificationOption = clientUserDefaultNotificationOption
            inValue.clientUserEmail = clientUserEmail
            inValue.clientUserFirstName = clientUserFirstName
            inValue.clientUserLastName = clientUserLastName
            inValue.clientUserOverrideDefaultNotificationOption = clientUserOverrideDefaultNotificationOption
            inValue.clientUserOverrideDefaultNotificationOption2 = clientUserOverrideDefaultNotificationOption2
            inValue.contentType = contentType
            inValue.eApprovalUpload = eApprovalUpload
            inValue.FileByteStream = FileByteStream
            ' All outputs are written only after this call returns. An exception raised here
            ' therefore leaves FileName, ClientCompanyIdentifier, FileIdentifier and FileSize
            ' exactly as the caller had them.
            Dim retVal As FileUploadResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).UploadFile3(inValue)
            ClientCompanyIdentifier = retVal.ClientCompanyIdentifier
            FileIdentifier = retVal.FileIdentifier
            ' This replaces the name the caller sent, so a caller that still needs the original
            ' name must keep its own copy before calling.
            FileName = retVal.FileName
            FileSize = retVal.FileSize
            ' Success becomes the return value, yet the identifiers and size above are copied out
            ' whether it is True or False, so check it before using them.
            Return retVal.Success
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetSpecificFileInformation(ByVal request As QuasaZa.OpenspaceService1.SpecificFileInformationRequest) As QuasaZa.OpenspaceService1.SpecificFileInformationResult Implements QuasaZa.OpenspaceService1.IDFFileService.GetSpecificFileInformation
            Return MyBase.Channel.GetSpecificFileInformation(request)
        End Function
        
        ''' <summary>
        ''' Looks up files by the Guids array and returns the FileStatuses array from the result.
        ''' Guids is placed into the request without checks, so an empty array or Nothing goes to
        ''' the service as given.
        ''' </summary>
        Public Function GetSpecificFileInformation(ByVal Guids() As String, ByVal Password As String, ByVal Username As String) As QuasaZa.OpenspaceService1.fileStatus()
            Dim inValue As QuasaZa.OpenspaceService1.SpecificFileInformationRequest = New QuasaZa.OpenspaceService1.SpecificFileInformationRequest()
            inValue.Guids = Guids
            inValue.Password = Password
            inValue.Username = Username
            Dim retVal As SpecificFileInformationResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetSpecificFileInformation(inValue)
            ' Only FileStatuses is read. If the channel returned Nothing, this line would raise a
            ' NullReferenceException rather than return an empty array.
            Return retVal.FileStatuses
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetFilesInformationNoLimited(ByVal request As QuasaZa.OpenspaceService1.FileInformationRequest) As QuasaZa.OpenspaceService1.FileInformationResult Implements QuasaZa.OpenspaceService1.IDFFileService.GetFilesInformationNoLimited
            Return MyBase.Channel.GetFilesInformationNoLimited(request)
        End Function
        
        ''' <summary>
        ''' Returns the ClientStatus string and fills three Out parameters: an account total, a
        ''' client total and the file list. FileCount_Account and FileCount_Company are copied into
        ''' the request with no range checks, so zero or negative values reach the service
        ''' unchanged.
        ''' </summary>
        Public Function GetFilesInformationNoLimited(ByVal ClientCompanyId As String, ByVal FileCount_Account As Integer, ByVal FileCount_Company As Integer, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String, <System.Runtime.InteropServices.OutAttribute()> ByRef TotalFileCountAccount As Integer, <System.Runtime.InteropServices.OutAttribute()> ByRef TotalFileCountClient As Integer, <System.Runtime.InteropServices.OutAttribute()> ByRef fileUploadList() As QuasaZa.OpenspaceService1.FileInformation2) As String
            Dim inValue As QuasaZa.OpenspaceService1.FileInformationRequest = New QuasaZa.OpenspaceService1.FileInformationRequest()
            inValue.ClientCompanyId = ClientCompanyId
            inValue.FileCount_Account = FileCount_Account
            inValue.FileCount_Company = FileCount_Company
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientType = BrarozoClientType
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.BrarozoVisibleId = BrarozoVisibleId
            inValue.Password = Password
            inValue.Username = Username
            Dim retVal As FileInformationResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetFilesInformationNoLimited(inValue)
            ' Both totals come from the result's own count fields, not from fileUploadList's
            ' length, so code that sizes buffers or reports counts should read these values.
            TotalFileCountAccount = retVal.TotalFileCountAccount
            TotalFileCountClient = retVal.TotalFileCountClient
            fileUploadList = retVal.fileUploadList
            Return retVal.ClientStatus
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadFileRequest(ByVal request As QuasaZa.OpenspaceService1.UploadRequest3) As QuasaZa.OpenspaceService1.FileUploadRequestResult Implements QuasaZa.OpenspaceService1.IDFFileService.UploadFileRequest
            Return MyBase.Channel.UploadFileRequest(request)
        End Function
        
        ''' <summary>
        ''' Builds an UploadRequest3 and, unlike the UploadFile2 and UploadFile3 overloads, assigns
        ''' no byte stream. The result supplies the client company identifier as the return value,
        ''' and a FileIdentifier and UploadToken through Out parameters.
        ''' </summary>
        Public Function UploadFileRequest(ByVal AnyChangeDateTime As System.Nullable(Of Date), ByVal ApprovalType As String, ByVal BatchID As String, ByVal ChecklistIdToOverwrite As String, ByVal ClientCompanyId As String, ByVal ClientConsentGiven As Boolean, ByVal ClientName As String, ByVal ClientReference As String, ByVal ContentModifiedDateTime As System.Nullable(Of Date), ByVal CreateClientUserIfRequired As Boolean, ByVal CustomApprovalMessage As String, ByVal FileCount As Integer, ByVal FileDescription As String, ByVal FileName As String, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientInternalId As String, ByVal BrarozoClientType As String, ByVal Length As Long, ByVal Metadata2() As QuasaZa.OpenspaceService1.DFMetadata, ByVal PartnerIdentifier As String, ByVal PartnerReference As String, ByVal Password As String, ByVal StatusChangeCallBackURL As String, ByVal UploadType As QuasaZa.OpenspaceService1.UploadType, ByVal UploadedFileId As String, ByVal Username As String, ByVal VendorCreatorID As System.Nullable(Of Vendor), ByVal VendorVersion As String, ByVal clientUserDefaultNotificationOption As Boolean, ByVal clientUserEmail As String, ByVal clientUserFirstName As String, ByVal clientUserLastName As String, ByVal clientUserOverrideDefaultNotificationOption As Boolean, ByVal clientUserOverrideDefaultNotificationOption2 As QuasaZa.OpenspaceService1.clientOverideEmail, ByVal contentType As String, ByVal eApprovalUpload As Boolean, <System.Runtime.InteropServices.OutAttribute()> ByRef FileIdentifier As String, <System.Runtime.InteropServices.OutAttribute()> ByRef UploadToken As String) As String
            Dim inValue As QuasaZa.OpenspaceService1.UploadRequest3 = New QuasaZa.OpenspaceService1.UploadRequest3()
            inValue.AnyChangeDateTime = AnyChangeDateTime
            inValue.ApprovalType = ApprovalType
            inValue.BatchID = BatchID
            ' UploadRequest3 takes ChecklistIdToOverwrite, ClientName, PartnerReference and the
            ' client internal id and type. The RemoteFileInfo2 overloads take ChecklistStatus,
            ' Description, GUID, Location, Name and similar fields instead, so code moved between
            ' the two families must remap these.
            inValue.ChecklistIdToOverwrite = ChecklistIdToOverwrite
            inValue.ClientCompanyId = ClientCompanyId
            inValue.ClientConsentGiven = ClientConsentGiven
            inValue.ClientName = ClientName
            inValue.ClientReference = ClientReference
            inValue.ContentModifiedDateTime = ContentModifiedDateTime
            inValue.CreateClientUserIfRequired = CreateClientUserIfRequired
            inValue.CustomApprovalMessage = CustomApprovalMessage
            inValue.FileCount = FileCount
            inValue.FileDescription = FileDescription
            inValue.FileName = FileName
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientInternalId = BrarozoClientInternalId
            inValue.BrarozoClientType = BrarozoClientType
            inValue.Length = Length
            inValue.Metadata2 = Metadata2
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.PartnerReference = PartnerReference
            inValue.Password = Password
            inValue.StatusChangeCallBackURL = StatusChangeCallBackURL
            inValue.UploadType = UploadType
            inValue.UploadedFileId = UploadedFileId
            inValue.Username = Username
            inValue.VendorCreatorID = VendorCreatorID
            inValue.VendorVersion = VendorVersion
            inValue.clientUserDefaultNotificationOption = clientUserDefaultNotificationOption
            inValue.clientUserEmail = clientUserEmail
            inValue.clientUserFirstName = clientUserFirstName
            inValue.clientUserLastName = clientUserLastName
            inValue.clientUserOverrideDefaultNotificationOption = clientUserOverrideDefaultNotificationOption
            inValue.clientUserOverrideDefaultNotificationOption2 = clientUserOverrideDefaultNotificationOption2
            inValue.contentType = contentType
            inValue.eApprovalUpload = eApprovalUpload
            ' The remote call is the only step that can fail here. FileIdentifier and UploadToken
            ' are assigned after it, so if it throws, both keep the caller's earlier values.
            Dim retVal As FileUploadRequestResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).UploadFileRequest(inValue)
            FileIdentifier = retVal.FileIdentifier
            UploadToken = retVal.UploadToken
            ' The return value is the client company identifier, not a success flag.
            Return retVal.ClientCompanyIdentifier
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadFileRequest2(ByVal request As QuasaZa.OpenspaceService1.UploadRequest3) As QuasaZa.OpenspaceService1.FileUploadRequestResult Implements QuasaZa.OpenspaceService1.IDFFileService.UploadFileRequest2
            Return MyBase.Channel.UploadFileRequest2(request)
        End Function
        
        ''' <summary>
        ''' Has a parameter list identical to UploadFileRequest's, and only the interface member
        ''' reached at the end differs. A field added to or removed from one overload's copying
        ''' block should be mirrored in the other.
        ''' </summary>
        Public Function UploadFileRequest2(ByVal AnyChangeDateTime As System.Nullable(Of Date), ByVal ApprovalType As String, ByVal BatchID As String, ByVal ChecklistIdToOverwrite As String, ByVal ClientCompanyId As String, ByVal ClientConsentGiven As Boolean, ByVal ClientName As String, ByVal ClientReference As String, ByVal ContentModifiedDateTime As System.Nullable(Of Date), ByVal CreateClientUserIfRequired As Boolean, ByVal CustomApprovalMessage As String, ByVal FileCount As Integer, ByVal FileDescription As String, ByVal FileName As String, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientInternalId As String, ByVal BrarozoClientType As String, ByVal Length As Long, ByVal Metadata2() As QuasaZa.OpenspaceService1.DFMetadata, ByVal PartnerIdentifier As String, ByVal PartnerReference As String, ByVal Password As String, ByVal StatusChangeCallBackURL As String, ByVal UploadType As QuasaZa.OpenspaceService1.UploadType, ByVal UploadedFileId As String, ByVal Username As String, ByVal VendorCreatorID As System.Nullable(Of Vendor), ByVal VendorVersion As String, ByVal clientUserDefaultNotificationOption As Boolean, ByVal clientUserEmail As String, ByVal clientUserFirstName As String, ByVal clientUserLastName As String, ByVal clientUserOverrideDefaultNotificationOption As Boolean, ByVal clientUserOverrideDefaultNotificationOption2 As QuasaZa.OpenspaceService1.clientOverideEmail, ByVal contentType As String, ByVal eApprovalUpload As Boolean, <System.Runtime.InteropServices.OutAttribute()> ByRef FileIdentifier As String, <System.Runtime.InteropServices.OutAttribute()> ByRef UploadToken As String) As String
            Dim inValue As QuasaZa.OpenspaceService1.UploadRequest3 = New QuasaZa.OpenspaceService1.UploadRequest3()
            inValue.AnyChangeDateTime = AnyChangeDateTime
            inValue.ApprovalType = ApprovalType
            inValue.BatchID = BatchID
            inValue.ChecklistIdToOverwrite = ChecklistIdToOverwrite
            inValue.ClientCompanyId = ClientCompanyId
            inValue.ClientConsentGiven = ClientConsentGiven
            inValue.ClientName = ClientName
            inValue.ClientReference = ClientReference
            inValue.ContentModifiedDateTime = ContentModifiedDateTime
            inValue.CreateClientUserIfRequired = CreateClientUserIfRequired
            inValue.CustomApprovalMessage = CustomApprovalMessage
            inValue.FileCount = FileCount
            inValue.FileDescription = FileDescription
            inValue.FileName = FileName
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientInternalId = BrarozoClientInternalId
            inValue.BrarozoClientType = BrarozoClientType
            inValue.Length = Length
            inValue.Metadata2 = Metadata2
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.PartnerReference = PartnerReference
            inValue.Password = Password
            inValue.StatusChangeCallBackURL = StatusChangeCallBackURL
            inValue.UploadType = UploadType
            inValue.UploadedFileId = UploadedFileId
            inValue.Username = Username
            inValue.VendorCreatorID = VendorCreatorID
            inValue.VendorVersion = VendorVersion
            inValue.clientUserDefaultNotificationOption = clientUserDefaultNotificationOption
            inValue.clientUserEmail = clientUserEmail
            inValue.clientUserFirstName = clientUserFirstName
            inValue.clientUserLastName = clientUserLastName
            inValue.clientUserOverrideDefaultNotificationOption = clientUserOverrideDefaultNotificationOption
            inValue.clientUserOverrideDefaultNotificationOption2 = clientUserOverrideDefaultNotificationOption2
            inValue.contentType = contentType
            inValue.eApprovalUpload = eApprovalUpload
            ' This dispatch to UploadFileRequest2 rather than UploadFileRequest is the only line
            ' that separates this overload from the one above.
            Dim retVal As FileUploadRequestResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).UploadFileRequest2(inValue)
            FileIdentifier = retVal.FileIdentifier
            UploadToken = retVal.UploadToken
            Return retVal.ClientCompanyIdentifier
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadFileComplete(ByVal request As QuasaZa.OpenspaceService1.UploadRequest3) As QuasaZa.OpenspaceService1.FileUploadResult Implements QuasaZa.OpenspaceService1.IDFFileService.UploadFileComplete
            Return MyBase.Channel.UploadFileComplete(request)
        End Function
        
        ''' <summary>
        ''' Combines both shapes: the inputs match UploadFileRequest, and the outputs match
        ''' UploadFile3. FileName is again ByRef, so the caller's variable is replaced by the
        ''' result's name. Neither a stream nor an upload token is among the inputs.
        ''' </summary>
        Public Function UploadFileComplete(ByVal AnyChangeDateTime As System.Nullable(Of Date), ByVal ApprovalType As String, ByVal BatchID As String, ByVal ChecklistIdToOverwrite As String, ByVal ClientCompanyId As String, ByVal ClientConsentGiven As Boolean, ByVal ClientName As String, ByVal ClientReference As String, ByVal ContentModifiedDateTime As System.Nullable(Of Date), ByVal CreateClientUserIfRequired As Boolean, ByVal CustomApprovalMessage As String, ByVal FileCount As Integer, ByVal FileDescription As String, ByRef FileName As String, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientInternalId As String, ByVal BrarozoClientType As String, ByVal Length As Long, ByVal Metadata2() As QuasaZa.OpenspaceService1.DFMetadata, ByVal PartnerIdentifier As String, ByVal PartnerReference As String, ByVal Password As String, ByVal StatusChangeCallBackURL As String, ByVal UploadType As QuasaZa.OpenspaceService1.UploadType, ByVal UploadedFileId As String, ByVal Username As String, ByVal VendorCreatorID As System.Nullable(Of Vendor), ByVal VendorVersion As String, ByVal clientUserDefaultNotificationOption As Boolean, ByVal clientUserEmail As String, ByVal clientUserFirstName As String, ByVal clientUserLastName As String, ByVal clientUserOverrideDefaultNotificationOption As Boolean, ByVal clientUserOverrideDefaultNotificationOption2 As QuasaZa.OpenspaceService1.clientOverideEmail, ByVal contentType As String, ByVal eApprovalUpload As Boolean, <System.Runtime.InteropServices.OutAttribute()> ByRef ClientCompanyIdentifier As String, <System.Runtime.InteropServices.OutAttribute()> ByRef FileIdentifier As String, <System.Runtime.InteropServices.OutAttribute()> ByRef FileSize As Long) As Boolean
            Dim inValue As QuasaZa.OpenspaceService1.UploadRequest3 = New QuasaZa.OpenspaceService1.UploadRequest3()
            inValue.AnyChangeDateTime = AnyChangeDateTime
            inValue.ApprovalType = ApprovalType
            inValue.BatchID = BatchID
            inValue.ChecklistIdToOverwrite = ChecklistIdToOverwrite
            inValue.ClientCompanyId = ClientCompanyId
            inValue.ClientConsentGiven = ClientConsentGiven
            inValue.ClientName = ClientName
            inValue.ClientReference = ClientReference
            inValue.ContentModifiedDateTime = ContentModifiedDateTime
            inValue.CreateClientUserIfRequired = CreateClientUserIfRequired
            inValue.CustomApprovalMessage = CustomApprovalMessage
            inValue.FileCount = FileCount
            inValue.FileDescription = FileDescription
            inValue.FileName = FileName
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientInternalId = BrarozoClientInternalId
            inValue.BrarozoClientType = BrarozoClientType
            inValue.Length = Length
            inValue.Metadata2 = Metadata2
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.PartnerReference = PartnerReference
            inValue.Password = Password
            inValue.StatusChangeCallBackURL = StatusChangeCallBackURL
            inValue.UploadType = UploadType
            inValue.UploadedFileId = UploadedFileId
            inValue.Username = Username
            inValue.VendorCreatorID = VendorCreatorID
            inValue.VendorVersion = VendorVersion
            inValue.clientUserDefaultNotificationOption = clientUserDefaultNotificationOption
            inValue.clientUserEmail = clientUserEmail
            inValue.clientUserFirstName = clientUserFirstName
            inValue.clientUserLastName = clientUserLastName
            inValue.clientUserOverrideDefaultNotificationOption = clientUserOverrideDefaultNotificationOption
            inValue.clientUserOverrideDefaultNotificationOption2 = clientUserOverrideDefaultNotificationOption2
            inValue.contentType = contentType
            inValue.eApprovalUpload = eApprovalUpload
            ' As in UploadFile3, every output below, including FileName, is written only after
            ' this call returns, so a thrown exception leaves the caller's variables untouched.
            Dim retVal As FileUploadResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).UploadFileComplete(inValue)
            ClientCompanyIdentifier = retVal.ClientCompanyIdentifier
            FileIdentifier = retVal.FileIdentifier
            FileName = retVal.FileName
            FileSize = retVal.FileSize
            ' Success is the return value, and the identifiers and FileSize above are copied
            ' regardless of it.
            Return retVal.Success
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GenerateLoginToken(ByVal request As QuasaZa.OpenspaceService1.GenerateLoginTokenRequest) As QuasaZa.OpenspaceService1.GenerateLoginTokenResponse Implements QuasaZa.OpenspaceService1.IDFFileService.GenerateLoginToken
            Return MyBase.Channel.GenerateLoginToken(request)
        End Function
        
        ''' <summary>
        ''' Parameters run Username, Password, PartnerIdentifier, unlike SearchClients or DeleteFile
        ''' where Password comes before Username. All three are Strings, so swapped arguments
        ''' compile without complaint.
        ''' </summary>
        Public Function GenerateLoginToken(ByVal Username As String, ByVal Password As String, ByVal PartnerIdentifier As String) As String
            Dim inValue As QuasaZa.OpenspaceService1.GenerateLoginTokenRequest = New QuasaZa.OpenspaceService1.GenerateLoginTokenRequest()
            inValue.Username = Username
            inValue.Password = Password
            inValue.PartnerIdentifier = PartnerIdentifier
            Dim retVal As GenerateLoginTokenResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GenerateLoginToken(inValue)
            ' Returns GenerateLoginTokenResult as a string. No field on the client stores it, so
            ' each call asks the service for a token again.
            Return retVal.GenerateLoginTokenResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ValidateLoginCredentials(ByVal request As QuasaZa.OpenspaceService1.ValidateLoginCredentialsRequest) As QuasaZa.OpenspaceService1.ValidateLoginCredentialsResponse Implements QuasaZa.OpenspaceService1.IDFFileService.ValidateLoginCredentials
            Return MyBase.Channel.ValidateLoginCredentials(request)
        End Function
        
        ''' <summary>
        ''' Sub form: the caller supplies Username and Password in that order and receives no value
        ''' back.
        ''' </summary>
        Public Sub ValidateLoginCredentials(ByVal Username As String, ByVal Password As String)
            Dim inValue As QuasaZa.OpenspaceService1.ValidateLoginCredentialsRequest = New QuasaZa.OpenspaceService1.ValidateLoginCredentialsRequest()
            inValue.Username = Username
            inValue.Password = Password
            Dim retVal As ValidateLoginCredentialsResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).ValidateLoginCredentials(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetFilesInformation(ByVal request As QuasaZa.OpenspaceService1.FileInformationRequest2) As QuasaZa.OpenspaceService1.FileInformationResult2 Implements QuasaZa.OpenspaceService1.IDFFileService.GetFilesInformation
            Return MyBase.Channel.GetFilesInformation(request)
        End Function
        
        ''' <summary>
        ''' StartDateTime and EndDateTime are plain Date values, not Nullable, so they cannot be
        ''' left empty. Passing Nothing in Visual Basic yields Date.MinValue, and that value is what
        ''' gets sent. The return value is ClientStatus, and TotalFileCount and fileUploadList2 come
        ''' back through Out parameters.
        ''' </summary>
        Public Function GetFilesInformation(ByVal ClientReference As String, ByVal EndDateTime As Date, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal StartDateTime As Date, ByVal Username As String, ByVal VendorVersion As String, <System.Runtime.InteropServices.OutAttribute()> ByRef TotalFileCount As Integer, <System.Runtime.InteropServices.OutAttribute()> ByRef fileUploadList2() As QuasaZa.OpenspaceService1.FileInformation2) As String
            Dim inValue As QuasaZa.OpenspaceService1.FileInformationRequest2 = New QuasaZa.OpenspaceService1.FileInformationRequest2()
            inValue.ClientReference = ClientReference
            inValue.EndDateTime = EndDateTime
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientType = BrarozoClientType
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.Password = Password
            inValue.StartDateTime = StartDateTime
            inValue.Username = Username
            inValue.VendorVersion = VendorVersion
            Dim retVal As FileInformationResult2 = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetFilesInformation(inValue)
            ' TotalFileCount is the result's own field rather than fileUploadList2's length.
            TotalFileCount = retVal.TotalFileCount
            fileUploadList2 = retVal.fileUploadList2
            Return retVal.ClientStatus
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetFilesInformationPageable(ByVal request As QuasaZa.OpenspaceService1.FileInformationRequest3) As QuasaZa.OpenspaceService1.FileInformationResult2 Implements QuasaZa.OpenspaceService1.IDFFileService.GetFilesInformationPageable
            Return MyBase.Channel.GetFilesInformationPageable(request)
        End Function
        
        ''' <summary>
        ''' Offset, Fetch and FileNo_Required are Integers copied unchanged. Any paging arithmetic,
        ''' bounds checking and interpretation of RequestType are left to the caller and the
        ''' service.
        ''' </summary>
        Public Function GetFilesInformationPageable(ByVal ClientCompanyId As String, ByVal ClientReference As String, ByVal Fetch As Integer, ByVal FileNo_Required As Integer, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Offset As Integer, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal RequestType As QuasaZa.OpenspaceService1.InformationMode, ByVal Username As String, ByVal VendorVersion As String, <System.Runtime.InteropServices.OutAttribute()> ByRef TotalFileCount As Integer, <System.Runtime.InteropServices.OutAttribute()> ByRef fileUploadList2() As QuasaZa.OpenspaceService1.FileInformation2) As String
            Dim inValue As QuasaZa.OpenspaceService1.FileInformationRequest3 = New QuasaZa.OpenspaceService1.FileInformationRequest3()
            inValue.ClientCompanyId = ClientCompanyId
            inValue.ClientReference = ClientReference
            inValue.Fetch = Fetch
            inValue.FileNo_Required = FileNo_Required
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientType = BrarozoClientType
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.BrarozoVisibleId = BrarozoVisibleId
            inValue.Offset = Offset
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.Password = Password
            inValue.RequestType = RequestType
            inValue.Username = Username
            inValue.VendorVersion = VendorVersion
            Dim retVal As FileInformationResult2 = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetFilesInformationPageable(inValue)
            ' As in GetFilesInformation, TotalFileCount comes from the result's own field, not
            ' from counting fileUploadList2.
            TotalFileCount = retVal.TotalFileCount
            fileUploadList2 = retVal.fileUploadList2
            Return retVal.ClientStatus
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DownloadFileRequest(ByVal request As QuasaZa.OpenspaceService1.DownloadRequest2) As QuasaZa.OpenspaceService1.DownloadRequestResult Implements QuasaZa.OpenspaceService1.IDFFileService.DownloadFileRequest
            Return MyBase.Channel.DownloadFileRequest(request)
        End Function
        
        ''' <summary>
        ''' Returns the DownloadToken string, with ten more result fields coming back through Out
        ''' parameters: the file name, the partner reference and eight eApproval fields.
        ''' eApprovalLastActivity is Nullable, so it can come back without a value.
        ''' </summary>
        Public Function DownloadFileRequest(ByVal ClientReference As String, ByVal Description As String, ByVal FileIdentifier As String, ByVal BrarozoAccountIdentifier As String, ByVal Name As String, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal Username As String, ByVal VendorVersion As String, ByVal eChecklistStatus As QuasaZa.OpenspaceService1.eChecklistStatusFromPS, <System.Runtime.InteropServices.OutAttribute()> ByRef FileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef PartnerReference As String, <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalClientConsentGiven As Boolean, <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalCustomSigningStatment As String, <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalDocument As Boolean, <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalLastActivity As System.Nullable(Of Date), <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalLastActivityUser As String, <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalRejectionReason As String, <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalStatus As String, <System.Runtime.InteropServices.OutAttribute()> ByRef eApprovalType As String) As String
            Dim inValue As QuasaZa.OpenspaceService1.DownloadRequest2 = New QuasaZa.OpenspaceService1.DownloadRequest2()
            inValue.ClientReference = ClientReference
            inValue.Description = Description
            inValue.FileIdentifier = FileIdentifier
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.Name = Name
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.Password = Password
            inValue.Username = Username
            inValue.VendorVersion = VendorVersion
            ' This parameter shares its name with an enum but is typed eChecklistStatusFromPS, a
            ' separate type from the eChecklistStatus the upload overloads take, so values of one
            ' are not values of the other.
            inValue.eChecklistStatus = eChecklistStatus
            ' Every Out assignment follows this call, so an exception here leaves all ten outputs
            ' unset by this method.
            Dim retVal As DownloadRequestResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).DownloadFileRequest(inValue)
            FileName = retVal.FileName
            PartnerReference = retVal.PartnerReference
            eApprovalClientConsentGiven = retVal.eApprovalClientConsentGiven
            eApprovalCustomSigningStatment = retVal.eApprovalCustomSigningStatment
            eApprovalDocument = retVal.eApprovalDocument
            eApprovalLastActivity = retVal.eApprovalLastActivity
            eApprovalLastActivityUser = retVal.eApprovalLastActivityUser
            eApprovalRejectionReason = retVal.eApprovalRejectionReason
            eApprovalStatus = retVal.eApprovalStatus
            eApprovalType = retVal.eApprovalType
            Return retVal.DownloadToken
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function MultipleFileUploadNotification(ByVal request As QuasaZa.OpenspaceService1.MultipleFileUploadNotificationrequest) As QuasaZa.OpenspaceService1.MultipleFileUploadNotificationResponse Implements QuasaZa.OpenspaceService1.IDFFileService.MultipleFileUploadNotification
            Return MyBase.Channel.MultipleFileUploadNotification(request)
        End Function
        
        ''' <summary>
        ''' Sends a BatchID together with the override options and a username. The BatchID string
        ''' carries the same name as the BatchID field that the upload overloads set.
        ''' </summary>
        Public Sub MultipleFileUploadNotification(ByVal BatchID As String, ByVal clientUserOverrideDefaultNotificationOption As Boolean, ByVal clientUserOverrideDefaultNotificationOption2 As QuasaZa.OpenspaceService1.clientOverideEmail, ByVal username As String)
            Dim inValue As QuasaZa.OpenspaceService1.MultipleFileUploadNotificationrequest = New QuasaZa.OpenspaceService1.MultipleFileUploadNotificationrequest()
            inValue.BatchID = BatchID
            ' The Boolean override flag and the clientOverideEmail value are copied independently,
            ' and nothing here ties one to the other.
            inValue.clientUserOverrideDefaultNotificationOption = clientUserOverrideDefaultNotificationOption
            inValue.clientUserOverrideDefaultNotificationOption2 = clientUserOverrideDefaultNotificationOption2
            inValue.username = username
            Dim retVal As MultipleFileUploadNotificationResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).MultipleFileUploadNotification(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DeleteFile(ByVal request As QuasaZa.OpenspaceService1.DeleteRequest) As QuasaZa.OpenspaceService1.DeleteRequestResult Implements QuasaZa.OpenspaceService1.IDFFileService.DeleteFile
            Return MyBase.Channel.DeleteFile(request)
        End Function
        
        ''' <summary>
        ''' MoveToTrash is passed straight through. The Boolean returned is DeletionSuccessful from
        ''' the result, so False reports an unsuccessful deletion without any exception being raised
        ''' here.
        ''' </summary>
        Public Function DeleteFile(ByVal FileIdentifier As String, ByVal BrarozoAccountIdentifier As String, ByVal MoveToTrash As Boolean, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal Username As String, ByVal VendorVersion As String) As Boolean
            Dim inValue As QuasaZa.OpenspaceService1.DeleteRequest = New QuasaZa.OpenspaceService1.DeleteRequest()
            inValue.FileIdentifier = FileIdentifier
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.MoveToTrash = MoveToTrash
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.Password = Password
            inValue.Username = Username
            inValue.VendorVersion = VendorVersion
            Dim retVal As DeleteRequestResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).DeleteFile(inValue)
            Return retVal.DeletionSuccessful
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetClientInformation(ByVal request As QuasaZa.OpenspaceService1.ClientInformationRequest) As QuasaZa.OpenspaceService1.ClientInformationResult Implements QuasaZa.OpenspaceService1.IDFFileService.GetClientInformation
            Return MyBase.Channel.GetClientInformation(request)
        End Function
        
        ''' <summary>
        ''' AllClientsForAccount is sent alongside ClientCompanyId, and nothing here decides which
        ''' one the service uses when both are set. The return value is the clientInformationList
        ''' array from the result.
        ''' </summary>
        Public Function GetClientInformation(ByVal AllClientsForAccount As Boolean, ByVal ClientCompanyId As String, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String) As QuasaZa.OpenspaceService1.ClientInfo()
            Dim inValue As QuasaZa.OpenspaceService1.ClientInformationRequest = New QuasaZa.OpenspaceService1.ClientInformationRequest()
            inValue.AllClientsForAccount = AllClientsForAccount
            inValue.ClientCompanyId = ClientCompanyId
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientType = BrarozoClientType
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.BrarozoVisibleId = BrarozoVisibleId
            inValue.Password = Password
            inValue.Username = Username
            Dim retVal As ClientInformationResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetClientInformation(inValue)
            Return retVal.clientInformationList
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SearchClients(ByVal request As QuasaZa.OpenspaceService1.ClientSearchRequest) As QuasaZa.OpenspaceService1.ClientSearchResult Implements QuasaZa.OpenspaceService1.IDFFileService.SearchClients
            Return MyBase.Channel.SearchClients(request)
        End Function
        
        ''' <summary>
        ''' Takes Password first and Username last, matching the assignment order.
        ''' SearchCriteriaList goes into the request unchanged, and the SearchResultList array of
        ''' ClientInfo comes back, the same element type GetClientInformation returns.
        ''' </summary>
        Public Function SearchClients(ByVal Password As String, ByVal SearchCriteriaList() As QuasaZa.OpenspaceService1.SearchCriteria, ByVal Username As String) As QuasaZa.OpenspaceService1.ClientInfo()
            Dim inValue As QuasaZa.OpenspaceService1.ClientSearchRequest = New QuasaZa.OpenspaceService1.ClientSearchRequest()
            inValue.Password = Password
            inValue.SearchCriteriaList = SearchCriteriaList
            inValue.Username = Username
            Dim retVal As ClientSearchResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).SearchClients(inValue)
            Return retVal.SearchResultList
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CreateClient(ByVal request As QuasaZa.OpenspaceService1.CreateClientRequest) As QuasaZa.OpenspaceService1.CreateClientResult Implements QuasaZa.OpenspaceService1.IDFFileService.CreateClient
            Return MyBase.Channel.CreateClient(request)
        End Function
        
        ''' <summary>
        ''' Sends the new client's name, reference, notification flag and credentials, and returns
        ''' ClientCompanyIdentifier, the only field read from the result.
        ''' </summary>
        Public Function CreateClient(ByVal ClientName As String, ByVal ClientReference As String, ByVal EmailNotificationsOn As Boolean, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal Username As String, ByVal VendorVersion As String) As String
            Dim inValue As QuasaZa.OpenspaceService1.CreateClientRequest = New QuasaZa.OpenspaceService1.CreateClientRequest()
            inValue.ClientName = ClientName
            inValue.ClientReference = ClientReference
            inValue.EmailNotificationsOn = EmailNotificationsOn
            inValue.PartnerIdentifier = PartnerIdentifier
            inValue.Password = Password
            inValue.Username = Username
            inValue.VendorVersion = VendorVersion
            Dim retVal As CreateClientResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).CreateClient(inValue)
            Return retVal.ClientCompanyIdentifier
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetSiteStatus(ByVal request As QuasaZa.OpenspaceService1.GetSiteStatusRequest) As QuasaZa.OpenspaceService1.GetSiteStatusResponse Implements QuasaZa.OpenspaceService1.IDFFileService.GetSiteStatus
            Return MyBase.Channel.GetSiteStatus(request)
        End Function
        
        ''' <summary>
        ''' Needs no arguments or credentials: an empty GetSiteStatusRequest is sent and the
        ''' GetSiteStatusResult string is returned. It still goes through the same channel, so a
        ''' failure here also reflects endpoint, binding or connection problems.
        ''' </summary>
        Public Function GetSiteStatus() As String
            Dim inValue As QuasaZa.OpenspaceService1.GetSiteStatusRequest = New QuasaZa.OpenspaceService1.GetSiteStatusRequest()
            Dim retVal As GetSiteStatusResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetSiteStatus(inValue)
            Return retVal.GetSiteStatusResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetClientUserInformation(ByVal request As QuasaZa.OpenspaceService1.ClientInformationRequest) As QuasaZa.OpenspaceService1.UserInformationResult Implements QuasaZa.OpenspaceService1.IDFFileService.GetClientUserInformation
            Return MyBase.Channel.GetClientUserInformation(request)
        End Function
        
        ''' <summary>
        ''' The parameter list and request-building steps match GetClientInformation exactly. Only
        ''' the operation called and the returned array, UserInfo rather than ClientInfo, differ.
        ''' </summary>
        Public Function GetClientUserInformation(ByVal AllClientsForAccount As Boolean, ByVal ClientCompanyId As String, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String) As QuasaZa.OpenspaceService1.UserInfo()
            Dim inValue As QuasaZa.OpenspaceService1.ClientInformationRequest = New QuasaZa.OpenspaceService1.ClientInformationRequest()
            inValue.AllClientsForAccount = AllClientsForAccount
            inValue.ClientCompanyId = ClientCompanyId
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientType = BrarozoClientType
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.BrarozoVisibleId = BrarozoVisibleId
            inValue.Password = Password
            inValue.Username = Username
            Dim retVal As UserInformationResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetClientUserInformation(inValue)
            Return retVal.UserInfoList
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function AddClientUsers(ByVal request As QuasaZa.OpenspaceService1.ClientUserAddRequest) As QuasaZa.OpenspaceService1.ClientUserAddResult Implements QuasaZa.OpenspaceService1.IDFFileService.AddClientUsers
            Return MyBase.Channel.AddClientUsers(request)
        End Function
        
        ''' <summary>
        ''' Returns AddedClientDetailsList and reports NumberAdded through an Out parameter. The
        ''' count is a separate result field, not one this method derives from the array.
        ''' </summary>
        Public Function AddClientUsers(ByVal ClientDetailsList() As QuasaZa.OpenspaceService1.ClientUserAdditionItem, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String, <System.Runtime.InteropServices.OutAttribute()> ByRef NumberAdded As Integer) As QuasaZa.OpenspaceService1.ClientUserAdditionItem()
            Dim inValue As QuasaZa.OpenspaceService1.ClientUserAddRequest = New QuasaZa.OpenspaceService1.ClientUserAddRequest()
            inValue.ClientDetailsList = ClientDetailsList
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientType = BrarozoClientType
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.BrarozoVisibleId = BrarozoVisibleId
            inValue.Password = Password
            inValue.Username = Username
            Dim retVal As ClientUserAddResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).AddClientUsers(inValue)
            NumberAdded = retVal.NumberAdded
            Return retVal.AddedClientDetailsList
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DeleteClientUsers(ByVal request As QuasaZa.OpenspaceService1.ClientUserDeletionRequest) As QuasaZa.OpenspaceService1.ClientUserDeletionResult Implements QuasaZa.OpenspaceService1.IDFFileService.DeleteClientUsers
            Return MyBase.Channel.DeleteClientUsers(request)
        End Function
        
        ''' <summary>
        ''' Mirrors AddClientUsers for removal: it returns DeletedClientIdentifierList and reports
        ''' NumberDeleted through an Out parameter taken from its own result field.
        ''' </summary>
        Public Function DeleteClientUsers(ByVal ClientIdentifierList() As QuasaZa.OpenspaceService1.ClientUserDeletionItem, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String, <System.Runtime.InteropServices.OutAttribute()> ByRef NumberDeleted As Integer) As QuasaZa.OpenspaceService1.ClientUserDeletionItem()
            Dim inValue As QuasaZa.OpenspaceService1.ClientUserDeletionRequest = New QuasaZa.OpenspaceService1.ClientUserDeletionRequest()
            inValue.ClientIdentifierList = ClientIdentifierList
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.BrarozoClientType = BrarozoClientType
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.BrarozoVisibleId = BrarozoVisibleId
            inValue.Password = Password
            inValue.Username = Username
            Dim retVal As ClientUserDeletionResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).DeleteClientUsers(inValue)
            NumberDeleted = retVal.NumberDeleted
            Return retVal.DeletedClientIdentifierList
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SendFileNotification(ByVal request As QuasaZa.OpenspaceService1.SendFileNotificationRequest) As QuasaZa.OpenspaceService1.SendFileNotificationResponse Implements QuasaZa.OpenspaceService1.IDFFileService.SendFileNotification
            Return MyBase.Channel.SendFileNotification(request)
        End Function
        
        ''' <summary>
        ''' FileIdentifier here is an array, unlike the single-string FileIdentifier of DeleteFile
        ''' and AddFileMetadata, so one request can name several files. In this overload Username
        ''' precedes Password.
        ''' </summary>
        Public Sub SendFileNotification(ByVal FileIdentifier() As String, ByVal Username As String, ByVal Password As String, ByVal BrarozoInternalId As String, ByVal brarozoClientType As String, ByVal BrarozoVisibleId As String, ByVal ClientIdentifier As String)
            Dim inValue As QuasaZa.OpenspaceService1.SendFileNotificationRequest = New QuasaZa.OpenspaceService1.SendFileNotificationRequest()
            inValue.FileIdentifier = FileIdentifier
            inValue.Username = Username
            inValue.Password = Password
            inValue.BrarozoInternalId = BrarozoInternalId
            inValue.brarozoClientType = brarozoClientType
            inValue.BrarozoVisibleId = BrarozoVisibleId
            inValue.ClientIdentifier = ClientIdentifier
            Dim retVal As SendFileNotificationResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).SendFileNotification(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetNotifications(ByVal request As QuasaZa.OpenspaceService1.NotificationRequest) As QuasaZa.OpenspaceService1.NotificationResult Implements QuasaZa.OpenspaceService1.IDFFileService.GetNotifications
            Return MyBase.Channel.GetNotifications(request)
        End Function
        
        ''' <summary>
        ''' Returns BatchId from the result and fills FileInfo and RemainingInQue through Out
        ''' parameters. NumberToFetch is passed through without checks. DismissNotifications accepts
        ''' a BatchId string under the same name, which lets a caller carry the value from one call
        ''' to the other.
        ''' </summary>
        Public Function GetNotifications(ByVal BrarozoAccountIdentifier As String, ByVal NumberToFetch As Integer, ByVal Password As String, ByVal UserName As String, ByVal VendorName As Vendor, ByVal VendorVersion As String, <System.Runtime.InteropServices.OutAttribute()> ByRef FileInfo() As QuasaZa.OpenspaceService1.NotificationInformation, <System.Runtime.InteropServices.OutAttribute()> ByRef RemainingInQue As Integer) As String
            Dim inValue As QuasaZa.OpenspaceService1.NotificationRequest = New QuasaZa.OpenspaceService1.NotificationRequest()
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.NumberToFetch = NumberToFetch
            inValue.Password = Password
            inValue.UserName = UserName
            ' VendorName is a required Vendor here, whereas the upload overloads take
            ' VendorCreatorID as a Nullable Vendor that may be left empty.
            inValue.VendorName = VendorName
            inValue.VendorVersion = VendorVersion
            Dim retVal As NotificationResult = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).GetNotifications(inValue)
            FileInfo = retVal.FileInfo
            RemainingInQue = retVal.RemainingInQue
            Return retVal.BatchId
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DismissNotifications(ByVal request As QuasaZa.OpenspaceService1.DismissNotificationRequest) As QuasaZa.OpenspaceService1.DismissNotificationsResponse Implements QuasaZa.OpenspaceService1.IDFFileService.DismissNotifications
            Return MyBase.Channel.DismissNotifications(request)
        End Function
        
        ''' <summary>
        ''' Takes the same account, credential and vendor parameters as GetNotifications plus a
        ''' BatchId. Unlike GetNotifications, it has no Out parameters and returns nothing.
        ''' </summary>
        Public Sub DismissNotifications(ByVal BatchId As String, ByVal BrarozoAccountIdentifier As String, ByVal Password As String, ByVal UserName As String, ByVal VendorName As Vendor, ByVal VendorVersion As String)
            Dim inValue As QuasaZa.OpenspaceService1.DismissNotificationRequest = New QuasaZa.OpenspaceService1.DismissNotificationRequest()
            inValue.BatchId = BatchId
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.Password = Password
            inValue.UserName = UserName
            inValue.VendorName = VendorName
            inValue.VendorVersion = VendorVersion
            Dim retVal As DismissNotificationsResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).DismissNotifications(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function AddFileMetadata(ByVal request As QuasaZa.OpenspaceService1.AddMetadataRequest) As QuasaZa.OpenspaceService1.AddFileMetadataResponse Implements QuasaZa.OpenspaceService1.IDFFileService.AddFileMetadata
            Return MyBase.Channel.AddFileMetadata(request)
        End Function
        
        ''' <summary>
        ''' Sends MetadataToAdd for a single FileIdentifier. It is an array of the same DFMetadata
        ''' type that the upload overloads carry as Metadata2, and no value comes back to the
        ''' caller.
        ''' </summary>
        Public Sub AddFileMetadata(ByVal FileIdentifier As String, ByVal BrarozoAccountIdentifier As String, ByVal MetadataToAdd() As QuasaZa.OpenspaceService1.DFMetadata, ByVal Password As String, ByVal Username As String)
            Dim inValue As QuasaZa.OpenspaceService1.AddMetadataRequest = New QuasaZa.OpenspaceService1.AddMetadataRequest()
            inValue.FileIdentifier = FileIdentifier
            inValue.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            inValue.MetadataToAdd = MetadataToAdd
            inValue.Password = Password
            inValue.Username = Username
            Dim retVal As AddFileMetadataResponse = CType(Me,QuasaZa.OpenspaceService1.IDFFileService).AddFileMetadata(inValue)
        End Sub
    End Class
End Namespace
