' Gives each request and reply of the file service a fixed SOAP shape, one class per message. A
' caller fills the public fields of a request object before a call, and the reply's header and
' body elements are read back into the matching result class. The classes hold no logic and share
' no state, so every request must carry its own credentials and identifiers. Element names,
' namespaces, nil handling and, for body parts, element order all come from the attributes and
' field names here. Renaming a field or changing an attribute changes what goes on the wire, even
' if the code still compiles.
Option Strict On
Option Explicit On


' The message contracts of the file service's operations that the proxy (DFFileServiceClient) sends
' and reads: the service's own request and result types carry their fields as SOAP headers in the
' tempuri namespace under an empty wrapper element; the operations without one wrap their parameters
' and XxxResult in the body.
Namespace OpenspaceService1
    
    ''' <summary>
    ''' Every member except FileByteStream is a header because WCF lets a Stream body member be the
    ''' only body member of a message contract. A new value for this upload must therefore also be
    ''' added as a header, or the streamed contract stops being valid. DebuggerStepThrough makes the
    ''' debugger step over this type, and EditorBrowsable(Advanced) can hide it from IntelliSense
    ''' lists.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="RemoteFileInfo2", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class RemoteFileInfo2
        
        ''' <summary>
        ''' Nullable(Of Date) plus IsNullable lets this header say "no value" as an xsi:nil element,
        ''' which no real date can be mistaken for. When the XmlSerializer these attributes address
        ''' writes a Nothing value, it keeps the element and marks it nil rather than dropping it.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public AnyChangeDateTime As System.Nullable(Of Date)
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ApprovalType As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BatchID As String
        
        ''' <summary>
        ''' This is a value-type enum header with no IsNullable, so it always goes out with some
        ''' value. An unset field sends the enum's numeric zero, and a serializer rejects an enum
        ''' value that has no matching member.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public ChecklistStatus As eChecklistStatus
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyId As String
        
        ''' <summary>
        ''' A Boolean cannot be Nothing, so this header can't express "not specified". A caller who
        ''' never sets it sends False, exactly as if False had been chosen.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public ClientConsentGiven As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientReference As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ContentModifiedDateTime As System.Nullable(Of Date)
        
        ''' <summary>
        ''' This header is also always sent, as False unless set. A caller that needs the service to
        ''' act on this option has to set it to True on every request.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public CreateClientUserIfRequired As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public CustomApprovalMessage As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Description As String
        
        ''' <summary>
        ''' An unset Integer header travels as 0, so the receiver can't tell a deliberate zero from
        ''' an omitted value.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public FileCount As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileDescription As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileName As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public GUID As String
        
        ''' <summary>
        ''' The header's element name is taken from the field name exactly as spelled. Renaming this
        ''' field changes the element the service receives, even though every caller still compiles.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public IsNew As Boolean
        
        ''' <summary>
        ''' Long allows values beyond Integer's range, and like the other value-type headers it is
        ''' sent as 0 when left unset.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public Length As Long
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Location As String
        
        ''' <summary>
        ''' Metadata (a single String) and Metadata2 (an array) are separate headers, and both are
        ''' always present in the message. The code here does not merge them or check them against
        ''' each other.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Metadata As String
        
        ''' <summary>
        ''' XmlArray(IsNullable) sends a Nothing array as a nil element, while an empty array goes
        ''' out as an element with no children. XmlArrayItem places each DFMetadata item in the
        ''' datacontract namespace, not in tempuri. A receiver that expects either namespace for the
        ''' items will not read the other.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public Metadata2() As DFMetadata
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Name As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ParentGUID As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        ''' <summary>
        ''' The credentials are plain header fields of this one message, with nothing cached between
        ''' calls. Each request type that carries Username and Password has to be filled with them
        ''' again for every call.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public PublicAccess As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public StatusChangeCallBackURL As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public UploadType As UploadType
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public UploadedFileId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        ''' <summary>
        ''' Wrapping the Vendor enum in Nullable means a nil header can be sent when no vendor is
        ''' set. Without the wrapper, the enum's zero value would always be sent in its place.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorCreatorID As System.Nullable(Of Vendor)
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        ''' <summary>
        ''' The lower-case first letter is part of the header's XML name, and XML names are
        ''' case-sensitive. A header element named ClientUserDefaultNotificationOption would
        ''' therefore not bind to this field.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserDefaultNotificationOption As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public clientUserEmail As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public clientUserFirstName As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public clientUserLastName As String
        
        ''' <summary>
        ''' Like every Boolean header here, it is always sent, so the receiver always sees a
        ''' definite True or False for the override.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserOverrideDefaultNotificationOption As Boolean
        
        ''' <summary>
        ''' This header is separate from the Boolean one above and uses a different type. Both are
        ''' always sent, and nothing in this class keeps them consistent with each other.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserOverrideDefaultNotificationOption2 As clientOverideEmail
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public contentType As String
        
        ''' <summary>
        ''' The header name begins with a lower-case "e", matching the field, and it defaults to
        ''' False when unset.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public eApprovalUpload As Boolean
        
        ''' <summary>
        ''' The stream is the single body part under the RemoteFileInfo2 wrapper, and Order 0 is its
        ''' only position. The caller supplies the stream, and WCF reads it while the message is
        ''' sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public FileByteStream As System.IO.Stream
        
        ''' <summary>
        ''' A public parameterless constructor lets the serializer create an instance before it
        ''' fills in the fields. It leaves every reference field Nothing and every value field at
        ''' its default.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' With no members, the reply is only the UploadFile2Response wrapper element. A normal return
    ''' from the call is the only sign the upload was accepted, and a failure can only arrive as a
    ''' fault.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UploadFile2Response", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UploadFile2Response
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike RemoteFileInfo2, this request has no body members. Everything it sends is a header,
    ''' and its body is the UploadRequest3 wrapper with nothing inside. Many header names match
    ''' RemoteFileInfo2's fields, but the two classes share no code, so a change to a shared header
    ''' name must be made in both.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UploadRequest3", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UploadRequest3
        
        ''' <summary>
        ''' This is the same nil-capable date header as in RemoteFileInfo2. Nothing is sent as
        ''' xsi:nil rather than as a default date.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public AnyChangeDateTime As System.Nullable(Of Date)
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ApprovalType As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BatchID As String
        
        ''' <summary>
        ''' A Nothing value goes out as a nil header, which is how a caller sends this request
        ''' without naming anything to overwrite.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ChecklistIdToOverwrite As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyId As String
        
        ''' <summary>
        ''' A value-type header is always present in the message, so False is sent whenever the
        ''' caller leaves it unset.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public ClientConsentGiven As Boolean
        
        ''' <summary>
        ''' ClientName appears here but not in RemoteFileInfo2, so the two upload contracts accept
        ''' different sets of headers.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientName As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientReference As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ContentModifiedDateTime As System.Nullable(Of Date)
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public CreateClientUserIfRequired As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public CustomApprovalMessage As String
        
        ''' <summary>
        ''' Defaults to 0 when unset, since an Integer header can't be nil.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public FileCount As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileDescription As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileName As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        ''' <summary>
        ''' These two headers are sent in the tempuri namespace like the rest, and each is written
        ''' as a nil element when left as Nothing.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoClientInternalId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoClientType As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public Length As Long
        
        ''' <summary>
        ''' The array has the same nil-versus-empty rule and item namespace as the matching member
        ''' of RemoteFileInfo2. An empty array and Nothing therefore reach the service as different
        ''' XML.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public Metadata2() As DFMetadata
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        ''' <summary>
        ''' PartnerReference is also a field of DownloadRequestResult. The header name is the same
        ''' in both, but the two types are independent.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerReference As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public StatusChangeCallBackURL As String
        
        ''' <summary>
        ''' UploadType is a non-nullable enum header, so the enum's numeric zero is sent if the
        ''' caller never sets it.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public UploadType As UploadType
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public UploadedFileId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorCreatorID As System.Nullable(Of Vendor)
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserDefaultNotificationOption As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public clientUserEmail As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public clientUserFirstName As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public clientUserLastName As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserOverrideDefaultNotificationOption As Boolean
        
        ''' <summary>
        ''' Here, too, both override fields are sent on every request. Setting one does not change
        ''' the other.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserOverrideDefaultNotificationOption2 As clientOverideEmail
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public contentType As String
        
        ''' <summary>
        ''' Always present, and False unless set.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public eApprovalUpload As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This reply carries only headers. A header the service leaves out is read as Nothing, and so
    ''' is a nil one, so callers must test each field for Nothing before using it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="FileUploadRequestResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class FileUploadRequestResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileIdentifier As String
        
        ''' <summary>
        ''' UploadToken arrives as an ordinary string header. Nothing in this class checks it or
        ''' ties it to a later call.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public UploadToken As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This reply mixes string headers, which may be Nothing, with value headers that can't be
    ''' Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="FileUploadResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class FileUploadResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileName As String
        
        ''' <summary>
        ''' If this header is missing from the reply, it reads as 0, which looks the same as a size
        ''' of zero.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public FileSize As Long
        
        ''' <summary>
        ''' A missing Success header reads as False, which looks the same as an explicit failure. A
        ''' reply without a fault can still report False here.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public Success As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The query window is made of two non-nullable Date headers, so both are always sent. An unset
    ''' one goes out as Date's default (Date.MinValue), not as nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="FileInformationRequest2", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class FileInformationRequest2
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientReference As String
        
        ''' <summary>
        ''' EndDateTime and StartDateTime are declared apart, and nothing in this class checks that
        ''' one comes before the other.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public EndDateTime As Date
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoClientType As String
        
        ''' <summary>
        ''' BrarozoInternalId here and BrarozoClientInternalId in UploadRequest3 are different
        ''' element names. Each matches only the header spelled exactly the same.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoInternalId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public StartDateTime As Date
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This request mixes string headers that can be nil with Integer and enum headers that can't.
    ''' The numeric ones are always sent, as 0 when unset.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="FileInformationRequest3", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class FileInformationRequest3
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientReference As String
        
        ''' <summary>
        ''' Fetch, FileNo_Required and Offset are plain Integers. Nothing in this class checks their
        ''' range, so negative values or 0 are passed through unchanged.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public Fetch As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public FileNo_Required As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoClientType As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoInternalId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoVisibleId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public Offset As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        ''' <summary>
        ''' RequestType is a non-nullable InformationMode header, so its numeric zero value is sent
        ''' when the caller does not choose one.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public RequestType As InformationMode
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This reply pairs a count header with an array header. The code does not tie TotalFileCount
    ''' to the array's length, so the two can differ.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="FileInformationResult2", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class FileInformationResult2
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientStatus As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public TotalFileCount As Integer
        
        ''' <summary>
        ''' The reply can hold Nothing (a nil header or a missing one) or an empty array. Callers
        ''' must treat both cases before looping over the items.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public fileUploadList2() As FileInformation2
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This request sends no stream and no body, only identifying headers inside the
    ''' DownloadRequest2 wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DownloadRequest2", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DownloadRequest2
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientReference As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Description As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Name As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        ''' <summary>
        ''' The field is named eChecklistStatus, like the enum used by RemoteFileInfo2, but its type
        ''' is eChecklistStatusFromPS. The header element is still named eChecklistStatus, and an
        ''' unset value sends the enum's numeric zero.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public eChecklistStatus As eChecklistStatusFromPS
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This reply is entirely headers, and no Stream member appears in it. Its string and date
    ''' fields are Nothing whenever the service omits them or sends them nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DownloadRequestResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DownloadRequestResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public DownloadToken As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileName As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerReference As String
        
        ''' <summary>
        ''' eApprovalClientConsentGiven and eApprovalDocument are Booleans, so an absent header
        ''' reads as False rather than "unknown".
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public eApprovalClientConsentGiven As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public eApprovalCustomSigningStatment As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public eApprovalDocument As Boolean
        
        ''' <summary>
        ''' The nullable date reads as Nothing when the header is nil or absent, so it needs a
        ''' HasValue check before .Value is used.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public eApprovalLastActivity As System.Nullable(Of Date)
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public eApprovalLastActivityUser As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public eApprovalRejectionReason As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public eApprovalStatus As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public eApprovalType As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The wrapper name ends in a lower-case "request", and it must match the service's element
    ''' exactly, since XML names are case-sensitive.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="MultipleFileUploadNotificationrequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class MultipleFileUploadNotificationrequest
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BatchID As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserOverrideDefaultNotificationOption As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public clientUserOverrideDefaultNotificationOption2 As clientOverideEmail
        
        ''' <summary>
        ''' Unlike the Username fields of the other requests, this header is lower-case "username",
        ''' so it is a different XML element from theirs.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public username As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty reply: only the wrapper element comes back, so a normal return is the only result.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="MultipleFileUploadNotificationResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class MultipleFileUploadNotificationResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' DeletionSuccessful is a Boolean header, so an absent header reads as False, the same as a
    ''' reported failure.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DeleteRequestResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DeleteRequestResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public DeletionSuccessful As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The client list is a nil-capable array header whose items are in the datacontract namespace.
    ''' A reply with no list reads as Nothing, not as an empty array.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientInformationResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientInformationResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public clientInformationList() As ClientInfo
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Search criteria travel as an array header next to the credentials. Sending Nothing yields a
    ''' nil header, and an empty array yields an element with no items, which are different
    ''' messages.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientSearchRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientSearchRequest
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public SearchCriteriaList() As SearchCriteria
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The results arrive in the same item shape and namespace as ClientInformationResult's list,
    ''' but under a different header name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientSearchResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientSearchResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public SearchResultList() As ClientInfo
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The single identifier header reads as Nothing if the service does not return it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CreateClientResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class CreateClientResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyIdentifier As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' UserInfoList follows the same nil-versus-empty array rule as the other list replies.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UserInformationResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UserInformationResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public UserInfoList() As UserInfo
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' NumberAdded and AddedClientDetailsList are separate headers. The code does not require the
    ''' count to equal the list's length, and a missing count reads as 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientUserAddResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientUserAddResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public AddedClientDetailsList() As ClientUserAdditionItem
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public NumberAdded As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the deletion counterpart of ClientUserAddResult, with the same rule that the count
    ''' and the list are independent headers.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientUserDeletionResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientUserDeletionResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public DeletedClientIdentifierList() As ClientUserDeletionItem
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public NumberDeleted As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty reply with only a wrapper element; an error can only come back as a fault.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SendFileNotificationResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SendFileNotificationResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Batch identifier, item array and a remaining count all arrive as independent headers. A
    ''' missing RemainingInQue reads as 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="NotificationResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class NotificationResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BatchId As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public FileInfo() As NotificationInformation
        
        ''' <summary>
        ''' The field name's spelling is also the header name on the wire, so renaming the field
        ''' breaks the match with the service's element.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public RemainingInQue As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DismissNotificationsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DismissNotificationsResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The metadata items and the credentials all travel as headers of this one request. A Nothing
    ''' MetadataToAdd sends a nil header, not an empty list.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="AddMetadataRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class AddMetadataRequest
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public FileIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public MetadataToAdd() As DFMetadata
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply's wrapper name is AddFileMetadataResponse, not a name built from the request
    ''' class. Only the WrapperName values decide the element names.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="AddFileMetadataResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class AddFileMetadataResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The class name is TestRequest, but the element on the wire is "Test", taken from
    ''' WrapperName. Renaming the class is harmless, but changing WrapperName changes the message.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Test", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class TestRequest
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="TestResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class TestResponse
        
        ''' <summary>
        ''' This is a body member rather than a header, so the value sits inside the TestResponse
        ''' wrapper in the body. A nil element reads as Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public TestResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the header-based requests, this one sends its three values as body elements under the
    ''' "GenerateLoginToken" wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GenerateLoginToken", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GenerateLoginTokenRequest
        
        ''' <summary>
        ''' The Order values 0, 1 and 2 fix the body sequence as Username, Password,
        ''' PartnerIdentifier. Changing an Order, or adding a body member between them, changes the
        ''' element order the service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        ''' <summary>
        ''' When PartnerIdentifier is Nothing, it is still written in third place, as a nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GenerateLoginTokenResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GenerateLoginTokenResponse
        
        ''' <summary>
        ''' The result string is the only body element of the reply, and it is Nothing if the
        ''' element is nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public GenerateLoginTokenResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Two body elements are sent, Username (Order 0) then Password (Order 1), under the
    ''' "ValidateLoginCredentials" wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ValidateLoginCredentials", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ValidateLoginCredentialsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' No members: the reply carries no data. A caller can tell the outcome only by whether the
    ''' call returns normally or raises a fault.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ValidateLoginCredentialsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ValidateLoginCredentialsResponse
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' This request has an empty wrapper, "GetSiteStatus", so the call sends no values and no
    ''' credentials.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetSiteStatus", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetSiteStatusRequest
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetSiteStatusResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetSiteStatusResponse
        
        ''' <summary>
        ''' This single body element holds the status string, which reads as Nothing when it is sent
        ''' nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public GetSiteStatusResult As String
        
        ''' <summary>
        ''' The constructor leaves GetSiteStatusResult as Nothing until the reply is read into it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
End Namespace
