' Declares the client contract through which the program calls a remote portal for uploads, file
' listings, downloads, deletions, client and user management, login checks, notifications and file
' metadata. Each operation takes one request object and returns one reply object. Both are
' serialised with XmlSerializer because of XmlSerializerFormat. SupportFaults makes the same
' serializer read the fault details named in each operation's FaultContract list. Every operation
' also registers DFDefaultFault as a known type. Option Strict and Option Explicit make implicit
' narrowing conversions and undeclared variables compile errors, so values read from replies must
' be converted explicitly.
Option Strict On
Option Explicit On


Namespace OpenspaceService1
    
    ''' <summary>
    ''' Client-side contract for the portal's file service, with one request/reply method per
    ''' operation. ConfigurationName is the name that an endpoint's contract setting in the
    ''' application configuration must use. Renaming this interface or its namespace does not change
    ''' that lookup, but changing the string does. Every method is synchronous: it blocks the
    ''' calling thread until the reply arrives or the binding's timeout expires, so a call made on
    ''' the Windows Forms UI thread freezes the form for that long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="OpenspaceService1.IDFFileService")>  _
    Public Interface IDFFileService
        
        ''' <summary>
        ''' Test declares no FaultContract, so any fault it returns reaches the caller as a plain
        ''' FaultException rather than a typed one. It still registers DFDefaultFault as a known
        ''' type, as every operation here does. The Action and ReplyAction strings must match the
        ''' service exactly. If the Action differs, the service cannot dispatch the request. If the
        ''' ReplyAction differs, the reply is not matched to this call. Renaming the method leaves
        ''' both strings as they are.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/Test", ReplyAction:="http://tempuri.org/IDFFileService/TestResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function Test(ByVal request As OpenspaceService1.TestRequest) As OpenspaceService1.TestResponse
        
        ''' <summary>
        ''' Each FaultContract lets the caller catch that detail type as FaultException(Of T). Name
        ''' and Namespace must equal the element name and XML namespace of the detail the service
        ''' sends. If either differs, the detail is not recognised and the fault arrives as a plain
        ''' FaultException. A fault Action is the operation name, the detail type name and "Fault"
        ''' joined: "UploadFile2" + "DFStorageFault" + "Fault" gives
        ''' "UploadFile2DFStorageFaultFault". Attribute order carries no meaning, so the fault lists
        ''' of different operations need not be in the same sequence. This operation declares ten
        ''' typed faults and returns UploadFile2Response.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileSizeNotValid), Action:="http://tempuri.org/IDFFileService/UploadFile2DFFileSizeNotValidFault", Name:="DFFileSizeNotValid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/UploadFile2OpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.AttachUserFault), Action:="http://tempuri.org/IDFFileService/UploadFile2AttachUserFaultFault", Name:="AttachUserFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/UploadFile2DFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNoUsersSetForClient), Action:="http://tempuri.org/IDFFileService/UploadFile2DFNoUsersSetForClientFault", Name:="DFNoUsersSetForClient", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/UploadFile2DFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.CreateCompanyFault), Action:="http://tempuri.org/IDFFileService/UploadFile2CreateCompanyFaultFault", Name:="CreateCompanyFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/UploadFile2DFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/UploadFile2DFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/UploadFile2DFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/UploadFile2", ReplyAction:="http://tempuri.org/IDFFileService/UploadFile2Response"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function UploadFile2(ByVal request As OpenspaceService1.RemoteFileInfo2) As OpenspaceService1.UploadFile2Response
        
        ''' <summary>
        ''' Takes the same RemoteFileInfo2 request as UploadFile2 and declares the same ten faults
        ''' plus DFFileDoesNotExistFault. It returns a FileUploadResult instead of
        ''' UploadFile2Response, so switching a caller between the two changes how the reply is
        ''' read. A catch list copied from UploadFile2 has no case for DFFileDoesNotExistFault,
        ''' which then falls through to any broader FaultException catch.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileSizeNotValid), Action:="http://tempuri.org/IDFFileService/UploadFile3DFFileSizeNotValidFault", Name:="DFFileSizeNotValid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.CreateCompanyFault), Action:="http://tempuri.org/IDFFileService/UploadFile3CreateCompanyFaultFault", Name:="CreateCompanyFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/UploadFile3OpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.AttachUserFault), Action:="http://tempuri.org/IDFFileService/UploadFile3AttachUserFaultFault", Name:="AttachUserFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileDoesNotExistFault), Action:="http://tempuri.org/IDFFileService/UploadFile3DFFileDoesNotExistFaultFault", Name:="DFFileDoesNotExistFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/UploadFile3DFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/UploadFile3DFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/UploadFile3DFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/UploadFile3DFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/UploadFile3DFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNoUsersSetForClient), Action:="http://tempuri.org/IDFFileService/UploadFile3DFNoUsersSetForClientFault", Name:="DFNoUsersSetForClient", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/UploadFile3", ReplyAction:="http://tempuri.org/IDFFileService/UploadFile3Response"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function UploadFile3(ByVal request As OpenspaceService1.RemoteFileInfo2) As OpenspaceService1.FileUploadResult
        
        ''' <summary>
        ''' Declares five typed faults. DFDocumentNotRelatedFault is not among them, unlike the file
        ''' listing operations.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/GetSpecificFileInformationDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GetSpecificFileInformationDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/GetSpecificFileInformationDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GetSpecificFileInformationDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/GetSpecificFileInformationOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetSpecificFileInformation", ReplyAction:="http://tempuri.org/IDFFileService/GetSpecificFileInformationResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetSpecificFileInformation(ByVal request As OpenspaceService1.SpecificFileInformationRequest) As OpenspaceService1.SpecificFileInformationResult
        
        ''' <summary>
        ''' Takes FileInformationRequest and returns FileInformationResult. GetFilesInformation and
        ''' GetFilesInformationPageable use different request types and share
        ''' FileInformationResult2, so replies from this operation cannot be handled by code written
        ''' for those two.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimitedDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimitedDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimitedOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimitedDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimitedDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimitedDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimited", ReplyAction:="http://tempuri.org/IDFFileService/GetFilesInformationNoLimitedResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetFilesInformationNoLimited(ByVal request As OpenspaceService1.FileInformationRequest) As OpenspaceService1.FileInformationResult
        
        ''' <summary>
        ''' Declares eleven typed faults, including DFFileTypeNotSupported, which UploadFile2 and
        ''' UploadFile3 do not declare. UploadRequest3 is also the request type of
        ''' UploadFileRequest2 and UploadFileComplete, so one request object can be passed to any of
        ''' them. This method and UploadFileRequest2 also share the result type, so calling the
        ''' wrong one compiles unchanged and only the Action sent to the service differs.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequestOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileTypeNotSupported), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFFileTypeNotSupportedFault", Name:="DFFileTypeNotSupported", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNoUsersSetForClient), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFNoUsersSetForClientFault", Name:="DFNoUsersSetForClient", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileSizeNotValid), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFFileSizeNotValidFault", Name:="DFFileSizeNotValid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.CreateCompanyFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequestCreateCompanyFaultFault", Name:="CreateCompanyFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.AttachUserFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequestAttachUserFaultFault", Name:="AttachUserFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequestDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/UploadFileRequest", ReplyAction:="http://tempuri.org/IDFFileService/UploadFileRequestResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function UploadFileRequest(ByVal request As OpenspaceService1.UploadRequest3) As OpenspaceService1.FileUploadRequestResult
        
        ''' <summary>
        ''' Same request type, result type and eleven typed faults as UploadFileRequest. The two
        ''' operations differ only in their Action strings.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.CreateCompanyFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2CreateCompanyFaultFault", Name:="CreateCompanyFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.AttachUserFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2AttachUserFaultFault", Name:="AttachUserFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2OpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileTypeNotSupported), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFFileTypeNotSupportedFault", Name:="DFFileTypeNotSupported", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNoUsersSetForClient), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFNoUsersSetForClientFault", Name:="DFNoUsersSetForClient", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileSizeNotValid), Action:="http://tempuri.org/IDFFileService/UploadFileRequest2DFFileSizeNotValidFault", Name:="DFFileSizeNotValid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/UploadFileRequest2", ReplyAction:="http://tempuri.org/IDFFileService/UploadFileRequest2Response"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function UploadFileRequest2(ByVal request As OpenspaceService1.UploadRequest3) As OpenspaceService1.FileUploadRequestResult
        
        ''' <summary>
        ''' Takes UploadRequest3 like the two UploadFileRequest operations, but returns
        ''' FileUploadResult, the same type as UploadFile3. It declares the UploadFileRequest faults
        ''' except CreateCompanyFault and AttachUserFault, which leaves nine typed faults.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileTypeNotSupported), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFFileTypeNotSupportedFault", Name:="DFFileTypeNotSupported", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNoUsersSetForClient), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFNoUsersSetForClientFault", Name:="DFNoUsersSetForClient", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileSizeNotValid), Action:="http://tempuri.org/IDFFileService/UploadFileCompleteDFFileSizeNotValidFault", Name:="DFFileSizeNotValid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/UploadFileComplete", ReplyAction:="http://tempuri.org/IDFFileService/UploadFileCompleteResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function UploadFileComplete(ByVal request As OpenspaceService1.UploadRequest3) As OpenspaceService1.FileUploadResult
        
        ''' <summary>
        ''' Declares five typed faults. OpenSpaceExceptionFault is not among them, so if the service
        ''' returns that fault here it arrives as a plain FaultException.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GenerateLoginTokenDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GenerateLoginTokenDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/GenerateLoginTokenDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/GenerateLoginTokenDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/GenerateLoginTokenDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GenerateLoginToken", ReplyAction:="http://tempuri.org/IDFFileService/GenerateLoginTokenResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GenerateLoginToken(ByVal request As OpenspaceService1.GenerateLoginTokenRequest) As OpenspaceService1.GenerateLoginTokenResponse
        
        ''' <summary>
        ''' Only DFAccountDisabledFault and DFPermissionFault are typed, so a caller can tell a
        ''' disabled account apart from a refused permission. Any other fault arrives as a plain
        ''' FaultException.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/ValidateLoginCredentialsDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/ValidateLoginCredentialsDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/ValidateLoginCredentials", ReplyAction:="http://tempuri.org/IDFFileService/ValidateLoginCredentialsResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function ValidateLoginCredentials(ByVal request As OpenspaceService1.ValidateLoginCredentialsRequest) As OpenspaceService1.ValidateLoginCredentialsResponse
        
        ''' <summary>
        ''' Takes FileInformationRequest2 and returns FileInformationResult2, the same result type
        ''' as GetFilesInformationPageable. Declares six typed faults.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/GetFilesInformationDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetFilesInformation", ReplyAction:="http://tempuri.org/IDFFileService/GetFilesInformationResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetFilesInformation(ByVal request As OpenspaceService1.FileInformationRequest2) As OpenspaceService1.FileInformationResult2
        
        ''' <summary>
        ''' Takes FileInformationRequest3 but returns the same FileInformationResult2 and declares
        ''' the same six faults as GetFilesInformation. One reply handler and one set of catch
        ''' blocks can therefore serve both.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationPageableOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationPageableDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationPageableDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationPageableDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/GetFilesInformationPageableDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GetFilesInformationPageableDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetFilesInformationPageable", ReplyAction:="http://tempuri.org/IDFFileService/GetFilesInformationPageableResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetFilesInformationPageable(ByVal request As OpenspaceService1.FileInformationRequest3) As OpenspaceService1.FileInformationResult2
        
        ''' <summary>
        ''' Returns DownloadRequestResult and declares seven typed faults. DFFileNotLinkedToAccount
        ''' is declared only here and on DeleteFile.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/DownloadFileRequestDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/DownloadFileRequestDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileNotLinkedToAccount), Action:="http://tempuri.org/IDFFileService/DownloadFileRequestDFFileNotLinkedToAccountFault", Name:="DFFileNotLinkedToAccount", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/DownloadFileRequestDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/DownloadFileRequestDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/DownloadFileRequestDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/DownloadFileRequestOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/DownloadFileRequest", ReplyAction:="http://tempuri.org/IDFFileService/DownloadFileRequestResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function DownloadFileRequest(ByVal request As OpenspaceService1.DownloadRequest2) As OpenspaceService1.DownloadRequestResult
        
        ''' <summary>
        ''' Only OpenSpaceExceptionFault is typed. The request type's name ends in lower-case
        ''' "request" and must be used exactly as spelled.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/MultipleFileUploadNotificationOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/MultipleFileUploadNotification", ReplyAction:="http://tempuri.org/IDFFileService/MultipleFileUploadNotificationResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function MultipleFileUploadNotification(ByVal request As OpenspaceService1.MultipleFileUploadNotificationrequest) As OpenspaceService1.MultipleFileUploadNotificationResponse
        
        ''' <summary>
        ''' Declares eight typed faults. DFNoPermissionToDelete is declared only on this operation,
        ''' alongside the general DFPermissionFault. The two are unrelated generic types, so telling
        ''' them apart needs a separate catch for each, and the order of those catches does not
        ''' matter. DFFileNotLinkedToAccount is shared with DownloadFileRequest.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/DeleteFileDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/DeleteFileDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/DeleteFileDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/DeleteFileDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/DeleteFileDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/DeleteFileOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFFileNotLinkedToAccount), Action:="http://tempuri.org/IDFFileService/DeleteFileDFFileNotLinkedToAccountFault", Name:="DFFileNotLinkedToAccount", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNoPermissionToDelete), Action:="http://tempuri.org/IDFFileService/DeleteFileDFNoPermissionToDeleteFault", Name:="DFNoPermissionToDelete", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/DeleteFile", ReplyAction:="http://tempuri.org/IDFFileService/DeleteFileResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function DeleteFile(ByVal request As OpenspaceService1.DeleteRequest) As OpenspaceService1.DeleteRequestResult
        
        ''' <summary>
        ''' Uses the same ClientInformationRequest as GetClientUserInformation, but does not declare
        ''' DFClientNotExist. A missing client is therefore not reported here as that typed fault.
        ''' Declares six typed faults.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GetClientInformationDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/GetClientInformationOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/GetClientInformationDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/GetClientInformationDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/GetClientInformationDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GetClientInformationDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetClientInformation", ReplyAction:="http://tempuri.org/IDFFileService/GetClientInformationResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetClientInformation(ByVal request As OpenspaceService1.ClientInformationRequest) As OpenspaceService1.ClientInformationResult
        
        ''' <summary>
        ''' Takes ClientSearchRequest, returns ClientSearchResult and declares six typed faults.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/SearchClientsOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/SearchClientsDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/SearchClientsDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/SearchClientsDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/SearchClientsDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/SearchClientsDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/SearchClients", ReplyAction:="http://tempuri.org/IDFFileService/SearchClientsResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function SearchClients(ByVal request As OpenspaceService1.ClientSearchRequest) As OpenspaceService1.ClientSearchResult
        
        ''' <summary>
        ''' Declares six typed faults. CreateCompanyFault is not among them, although the upload
        ''' operations declare it.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/CreateClientDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFStorageFault), Action:="http://tempuri.org/IDFFileService/CreateClientDFStorageFaultFault", Name:="DFStorageFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/CreateClientDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/CreateClientDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/CreateClientDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/CreateClientOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/CreateClient", ReplyAction:="http://tempuri.org/IDFFileService/CreateClientResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function CreateClient(ByVal request As OpenspaceService1.CreateClientRequest) As OpenspaceService1.CreateClientResult
        
        ''' <summary>
        ''' ServiceDownFault is the only typed fault, and it is declared only here and on the
        ''' notification and metadata operations. No account or permission fault is declared for
        ''' this operation.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.ServiceDownFault), Action:="http://tempuri.org/IDFFileService/GetSiteStatusServiceDownFaultFault", Name:="ServiceDownFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetSiteStatus", ReplyAction:="http://tempuri.org/IDFFileService/GetSiteStatusResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetSiteStatus(ByVal request As OpenspaceService1.GetSiteStatusRequest) As OpenspaceService1.GetSiteStatusResponse
        
        ''' <summary>
        ''' Uses the same ClientInformationRequest as GetClientInformation but returns
        ''' UserInformationResult. DFClientNotExist is declared here, on AddClientUsers and on
        ''' DeleteClientUsers. Declares four typed faults.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GetClientUserInformationDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GetClientUserInformationDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/GetClientUserInformationOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFClientNotExist), Action:="http://tempuri.org/IDFFileService/GetClientUserInformationDFClientNotExistFault", Name:="DFClientNotExist", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetClientUserInformation", ReplyAction:="http://tempuri.org/IDFFileService/GetClientUserInformationResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetClientUserInformation(ByVal request As OpenspaceService1.ClientInformationRequest) As OpenspaceService1.UserInformationResult
        
        ''' <summary>
        ''' Declares four typed faults, including DFClientNotExist. DFUserInvalid is not among them.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/AddClientUsersDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/AddClientUsersDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFClientNotExist), Action:="http://tempuri.org/IDFFileService/AddClientUsersDFClientNotExistFault", Name:="DFClientNotExist", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/AddClientUsersOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/AddClientUsers", ReplyAction:="http://tempuri.org/IDFFileService/AddClientUsersResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function AddClientUsers(ByVal request As OpenspaceService1.ClientUserAddRequest) As OpenspaceService1.ClientUserAddResult
        
        ''' <summary>
        ''' Declares the same four typed faults as AddClientUsers, in a different order, which makes
        ''' no difference.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/DeleteClientUsersOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFClientNotExist), Action:="http://tempuri.org/IDFFileService/DeleteClientUsersDFClientNotExistFault", Name:="DFClientNotExist", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/DeleteClientUsersDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/DeleteClientUsersDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/DeleteClientUsers", ReplyAction:="http://tempuri.org/IDFFileService/DeleteClientUsersResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function DeleteClientUsers(ByVal request As OpenspaceService1.ClientUserDeletionRequest) As OpenspaceService1.ClientUserDeletionResult
        
        ''' <summary>
        ''' Declares ServiceDownFault plus OpenSpaceExceptionFault, DFPermissionFault and
        ''' DFAccountDisabledFault.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.ServiceDownFault), Action:="http://tempuri.org/IDFFileService/SendFileNotificationServiceDownFaultFault", Name:="ServiceDownFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/SendFileNotificationOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/SendFileNotificationDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/SendFileNotificationDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/SendFileNotification", ReplyAction:="http://tempuri.org/IDFFileService/SendFileNotificationResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function SendFileNotification(ByVal request As OpenspaceService1.SendFileNotificationRequest) As OpenspaceService1.SendFileNotificationResponse
        
        ''' <summary>
        ''' DFNotificationFault is declared only here and on DismissNotifications. Declares five
        ''' typed faults, including ServiceDownFault.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/GetNotificationsDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/GetNotificationsDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/GetNotificationsOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNotificationFault), Action:="http://tempuri.org/IDFFileService/GetNotificationsDFNotificationFaultFault", Name:="DFNotificationFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.ServiceDownFault), Action:="http://tempuri.org/IDFFileService/GetNotificationsServiceDownFaultFault", Name:="ServiceDownFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/GetNotifications", ReplyAction:="http://tempuri.org/IDFFileService/GetNotificationsResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function GetNotifications(ByVal request As OpenspaceService1.NotificationRequest) As OpenspaceService1.NotificationResult
        
        ''' <summary>
        ''' Declares the same five typed faults as GetNotifications, in a different order, which
        ''' makes no difference.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/DismissNotificationsOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/DismissNotificationsDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.ServiceDownFault), Action:="http://tempuri.org/IDFFileService/DismissNotificationsServiceDownFaultFault", Name:="ServiceDownFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFAccountDisabledFault), Action:="http://tempuri.org/IDFFileService/DismissNotificationsDFAccountDisabledFaultFault", Name:="DFAccountDisabledFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFNotificationFault), Action:="http://tempuri.org/IDFFileService/DismissNotificationsDFNotificationFaultFault", Name:="DFNotificationFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/DismissNotifications", ReplyAction:="http://tempuri.org/IDFFileService/DismissNotificationsResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function DismissNotifications(ByVal request As OpenspaceService1.DismissNotificationRequest) As OpenspaceService1.DismissNotificationsResponse
        
        ''' <summary>
        ''' Declares five typed faults: ServiceDownFault, DFUserInvalid, OpenSpaceExceptionFault,
        ''' DFDocumentNotRelatedFault and DFPermissionFault. DFAccountDisabledFault is not declared
        ''' here, so if the service returns it for this operation it arrives as a plain
        ''' FaultException.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.ServiceDownFault), Action:="http://tempuri.org/IDFFileService/AddFileMetadataServiceDownFaultFault", Name:="ServiceDownFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFUserInvalid), Action:="http://tempuri.org/IDFFileService/AddFileMetadataDFUserInvalidFault", Name:="DFUserInvalid", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.OpenSpaceExceptionFault), Action:="http://tempuri.org/IDFFileService/AddFileMetadataOpenSpaceExceptionFaultFault", Name:="OpenSpaceExceptionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFDocumentNotRelatedFault), Action:="http://tempuri.org/IDFFileService/AddFileMetadataDFDocumentNotRelatedFaultFault", Name:="DFDocumentNotRelatedFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.FaultContractAttribute(GetType(OpenspaceService1.DFPermissionFault), Action:="http://tempuri.org/IDFFileService/AddFileMetadataDFPermissionFaultFault", Name:="DFPermissionFault", Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDFFileService/AddFileMetadata", ReplyAction:="http://tempuri.org/IDFFileService/AddFileMetadataResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(OpenspaceService1.DFDefaultFault))>  _
        Function AddFileMetadata(ByVal request As OpenspaceService1.AddMetadataRequest) As OpenspaceService1.AddFileMetadataResponse
        
    End Interface
    
End Namespace
