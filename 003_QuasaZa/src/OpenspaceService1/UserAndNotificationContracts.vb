' Defines the SOAP message shapes for adding and deleting client users, sending a file
' notification, fetching notifications and dismissing a batch of them, along with the item types
' some of those messages carry. The request classes are wrapped message contracts. All of them
' except SendFileNotificationRequest put every value, credentials included, in SOAP headers and
' leave the body wrapper empty. SendFileNotificationRequest instead places its values in the body
' in a fixed order. ClientUserDeletionItem and NotificationInformation are XmlSerializer types
' whose properties write through to private fields and raise PropertyChanged on each set, and
' NotificationInformation pairs its value-type and nullable members with Specified flags that
' decide whether an element is written at all.
Option Strict On
Option Explicit On

Namespace OpenspaceService1
    
    ''' <summary>
    ''' Every member of this wrapped contract is a header, so the body holds only an empty element
    ''' named by WrapperName and each value travels as its own SOAP header. DebuggerStepThrough
    ''' makes the debugger step over its members, and EditorBrowsable Advanced keeps the type out of
    ''' default IntelliSense lists.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientUserAddRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientUserAddRequest
        
        ''' <summary>
        ''' Sent as a header that holds an array. IsNullable on XmlArray makes a Nothing array go
        ''' out as a nil element instead of being dropped. XmlArrayItem writes each entry in the
        ''' contracts namespace rather than the header namespace, so the receiving side must expect
        ''' the items there.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public ClientDetailsList() As ClientUserAdditionItem
        
        ''' <summary>
        ''' IsNullable makes a Nothing value go out as an explicit nil header instead of being
        ''' omitted, and each string header below follows the same rule.
        ''' </summary>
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
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        ''' <summary>
        ''' Leaves every field Nothing. Callers that set the public fields one at a time start from
        ''' here.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into the field of the same name. Me is required because each
        ''' parameter shadows its field. The array is assigned by reference, so later changes to the
        ''' caller's array elements show up in this request.
        ''' </summary>
        Public Sub New(ByVal ClientDetailsList() As ClientUserAdditionItem, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String)
            MyBase.New
            Me.ClientDetailsList = ClientDetailsList
            Me.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            Me.BrarozoClientType = BrarozoClientType
            Me.BrarozoInternalId = BrarozoInternalId
            Me.BrarozoVisibleId = BrarozoVisibleId
            Me.Password = Password
            Me.Username = Username
        End Sub
    End Class
    
    ''' <summary>
    ''' Names one client user to remove. XmlType places it in the contracts namespace, matching the
    ''' XmlArrayItem namespace that ClientUserDeletionRequest gives its list entries, so the two
    ''' must be changed together.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ClientUserDeletionItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private clientCompanyIdentifierField As String
        
        Private clientUserIdentifierField As String
        
        '''<summary>
        '''The identifier of the client's company to which the client user belongs to. Optional Parameter
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ClientCompanyIdentifier() As String
            Get
                Return Me.clientCompanyIdentifierField
            End Get
            Set
                ' The value is stored before the event fires, so a handler that reads the property
                ' sees the new value. The event fires on every set, even when the value is
                ' unchanged.
                Me.clientCompanyIdentifierField = value
                Me.RaisePropertyChanged("ClientCompanyIdentifier")
            End Set
        End Property
        
        '''<summary>
        '''The internal or external or username identifier used to identify the client user to be deleted.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ClientUserIdentifier() As String
            Get
                Return Me.clientUserIdentifierField
            End Get
            Set
                Me.clientUserIdentifierField = value
                Me.RaisePropertyChanged("ClientUserIdentifier")
            End Set
        End Property
        
        ''' <summary>
        ''' Part of the INotifyPropertyChanged contract, so bindings and other listeners can react
        ''' to each property set.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by every setter in this class. RaiseEvent does nothing when no handler is
        ''' attached, so sets made before anyone subscribes pass silently. The name passed in must
        ''' match the property name exactly, because listeners compare it as text.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same header-only layout as ClientUserAddRequest, except that the list carries
    ''' ClientUserDeletionItem entries under the header name ClientIdentifierList. The body wrapper
    ''' stays empty.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientUserDeletionRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientUserDeletionRequest
        
        ''' <summary>
        ''' A Nothing list is sent as a nil header. Each entry is serialized in the contracts
        ''' namespace that ClientUserDeletionItem's XmlType also declares.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public ClientIdentifierList() As ClientUserDeletionItem
        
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
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into its field. Me is needed because the parameters shadow the
        ''' fields. The list is kept by reference, not copied.
        ''' </summary>
        Public Sub New(ByVal ClientIdentifierList() As ClientUserDeletionItem, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String)
            MyBase.New
            Me.ClientIdentifierList = ClientIdentifierList
            Me.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            Me.BrarozoClientType = BrarozoClientType
            Me.BrarozoInternalId = BrarozoInternalId
            Me.BrarozoVisibleId = BrarozoVisibleId
            Me.Password = Password
            Me.Username = Username
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the header-only requests, every value goes in the SOAP body. The wrapper element
    ''' takes the WrapperName SendFileNotification, not the class name, so renaming the class leaves
    ''' the message unchanged. The members become children of that wrapper in the sequence their
    ''' Order values give, 0 through 6.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SendFileNotification", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SendFileNotificationRequest
        
        ''' <summary>
        ''' A string array whose items are written in the serialization Arrays namespace, which is
        ''' how a service that takes a plain list of strings reads them. A Nothing array becomes a
        ''' nil element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.microsoft.com/2003/10/Serialization/Arrays")>  _
        Public FileIdentifier() As String
        
        ''' <summary>
        ''' In this request the credentials are body elements, not headers, so the service reads
        ''' them from inside the wrapper instead of the SOAP header block.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoInternalId As String
        
        ''' <summary>
        ''' This member name becomes the body element name, so its case matters. The header classes
        ''' spell the same value BrarozoClientType, and the two spellings produce different elements.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public brarozoClientType As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoVisibleId As String
        
        ''' <summary>
        ''' Last in the body sequence. Any new member would need Order 7 to keep the existing
        ''' elements in place.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientIdentifier As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Parameter order follows the Order values of the body members, so positional callers pass
        ''' values in wire order. Me.brarozoClientType names the field, because Visual Basic is
        ''' case-insensitive and the parameter shadows it.
        ''' </summary>
        Public Sub New(ByVal FileIdentifier() As String, ByVal Username As String, ByVal Password As String, ByVal BrarozoInternalId As String, ByVal brarozoClientType As String, ByVal BrarozoVisibleId As String, ByVal ClientIdentifier As String)
            MyBase.New
            Me.FileIdentifier = FileIdentifier
            Me.Username = Username
            Me.Password = Password
            Me.BrarozoInternalId = BrarozoInternalId
            Me.brarozoClientType = brarozoClientType
            Me.BrarozoVisibleId = BrarozoVisibleId
            Me.ClientIdentifier = ClientIdentifier
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one notification record about a file, as returned by the service. Its properties
    ''' serialize as elements in Order 0 to 23. Value-type and nullable members each have a
    ''' companion Specified property that the serializer reads to decide whether to write the
    ''' element, and sets on read when the element was present.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NotificationInformation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private fileDescriptionField As String
        
        Private fileIdField As String
        
        Private fileNameField As String
        
        ''' <summary>
        ''' Backs FileSize. A Long cannot be Nothing, which is why fileSizeFieldSpecified exists
        ''' next to it.
        ''' </summary>
        Private fileSizeField As Long
        
        Private fileSizeFieldSpecified As Boolean
        
        Private brarozoClientNameField As String
        
        Private brarozoClientTypeField As String
        
        Private brarozoInternalIdField As String
        
        Private brarozoVisibleIdField As String
        
        Private notificationActivityUserField As String
        
        ''' <summary>
        ''' Nullable so that a missing timestamp is Nothing rather than a default date. Each
        ''' nullable or value field here has a matching FieldSpecified Boolean right after it.
        ''' </summary>
        Private notificationDateTimeField As System.Nullable(Of Date)
        
        Private notificationDateTimeFieldSpecified As Boolean
        
        Private notificationStatusField As String
        
        Private notificationTypeField As NotificationType
        
        Private notificationTypeFieldSpecified As Boolean
        
        Private partnerIdentifierField As String
        
        Private uploadedByField As String
        
        ''' <summary>
        ''' Held by reference. The array returned by the metaData getter is this same array, not a
        ''' copy.
        ''' </summary>
        Private metaDataField() As DFMetadata
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private uploadDateTimeFieldSpecified As Boolean
        
        Private vendorCreatorIdField As System.Nullable(Of Vendor)
        
        Private vendorCreatorIdFieldSpecified As Boolean
        
        Private anyChangeDateTimeField As System.Nullable(Of Date)
        
        Private anyChangeDateTimeFieldSpecified As Boolean
        
        Private contentModifiedDateTimeField As System.Nullable(Of Date)
        
        Private contentModifiedDateTimeFieldSpecified As Boolean
        
        Private reasonField As String
        
        Private signingStatementField As String
        
        Private partnerReferenceField As String
        
        Private activityUserEmailField As String
        
        Private clientCompanyIdField As String
        
        ''' <summary>
        ''' Order is set on every serialized member, because XmlSerializer refuses a type that mixes
        ''' ordered and unordered members. A new property must take Order 24.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=0)>  _
        Public Property FileDescription() As String
            Get
                Return Me.fileDescriptionField
            End Get
            Set
                Me.fileDescriptionField = value
                Me.RaisePropertyChanged("FileDescription")
            End Set
        End Property
        
        '''<summary>
        '''The identifier of the file that needs to be transferred.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FileId() As String
            Get
                Return Me.fileIdField
            End Get
            Set
                Me.fileIdField = value
                Me.RaisePropertyChanged("FileId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property FileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set
                Me.fileNameField = value
                Me.RaisePropertyChanged("FileName")
            End Set
        End Property
        
        ''' <summary>
        ''' A Long has no empty form, so FileSizeSpecified alone decides whether the element
        ''' appears. Setting FileSize to 1024 while the flag stays False writes no FileSize element.
        ''' On read, the flag is True only when the element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property FileSize() As Long
            Get
                Return Me.fileSizeField
            End Get
            Set
                Me.fileSizeField = value
                Me.RaisePropertyChanged("FileSize")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself off the wire. It exists only to steer whether FileSize
        ''' is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FileSizeSpecified() As Boolean
            Get
                Return Me.fileSizeFieldSpecified
            End Get
            Set
                Me.fileSizeFieldSpecified = value
                Me.RaisePropertyChanged("FileSizeSpecified")
            End Set
        End Property
        
        '''<summary>
        '''The name of the client.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property BrarozoClientName() As String
            Get
                Return Me.brarozoClientNameField
            End Get
            Set
                Me.brarozoClientNameField = value
                Me.RaisePropertyChanged("BrarozoClientName")
            End Set
        End Property
        
        '''<summary>
        '''The type of client.
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property BrarozoClientType() As String
            Get
                Return Me.brarozoClientTypeField
            End Get
            Set
                Me.brarozoClientTypeField = value
                Me.RaisePropertyChanged("BrarozoClientType")
            End Set
        End Property
        
        '''<summary>
        '''The internal id of the client
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property BrarozoInternalId() As String
            Get
                Return Me.brarozoInternalIdField
            End Get
            Set
                Me.brarozoInternalIdField = value
                Me.RaisePropertyChanged("BrarozoInternalId")
            End Set
        End Property
        
        '''<summary>
        '''The visible id of the client as seen by clients
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property BrarozoVisibleId() As String
            Get
                Return Me.brarozoVisibleIdField
            End Get
            Set
                Me.brarozoVisibleIdField = value
                Me.RaisePropertyChanged("BrarozoVisibleId")
            End Set
        End Property
        
        '''<summary>
        '''The activity user for the performed action
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property NotificationActivityUser() As String
            Get
                Return Me.notificationActivityUserField
            End Get
            Set
                Me.notificationActivityUserField = value
                Me.RaisePropertyChanged("NotificationActivityUser")
            End Set
        End Property
        
        '''<summary>
        '''Date and time when the notification was created
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property NotificationDateTime() As System.Nullable(Of Date)
            Get
                Return Me.notificationDateTimeField
            End Get
            Set
                Me.notificationDateTimeField = value
                Me.RaisePropertyChanged("NotificationDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set to True alongside NotificationDateTime for the timestamp to be sent. The
        ''' setter raises its own PropertyChanged under the name NotificationDateTimeSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotificationDateTimeSpecified() As Boolean
            Get
                Return Me.notificationDateTimeFieldSpecified
            End Get
            Set
                Me.notificationDateTimeFieldSpecified = value
                Me.RaisePropertyChanged("NotificationDateTimeSpecified")
            End Set
        End Property
        
        '''<summary>
        '''The status of the notification
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property NotificationStatus() As String
            Get
                Return Me.notificationStatusField
            End Get
            Set
                Me.notificationStatusField = value
                Me.RaisePropertyChanged("NotificationStatus")
            End Set
        End Property
        
        '''<summary>
        '''The notification type
        '''</summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property NotificationType() As NotificationType
            Get
                Return Me.notificationTypeField
            End Get
            Set
                Me.notificationTypeField = value
                Me.RaisePropertyChanged("NotificationType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotificationTypeSpecified() As Boolean
            Get
                Return Me.notificationTypeFieldSpecified
            End Get
            Set
                Me.notificationTypeFieldSpecified = value
                Me.RaisePropertyChanged("NotificationTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The plain string properties from here on have no Specified companion. A Nothing value is
        ''' written as nil because of IsNullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property PartnerIdentifier() As String
            Get
                Return Me.partnerIdentifierField
            End Get
            Set
                Me.partnerIdentifierField = value
                Me.RaisePropertyChanged("PartnerIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property UploadedBy() As String
            Get
                Return Me.uploadedByField
            End Get
            Set
                Me.uploadedByField = value
                Me.RaisePropertyChanged("UploadedBy")
            End Set
        End Property
        
        ''' <summary>
        ''' The lower-case property name is used as is for the element name metaData, and XML names
        ''' are case-sensitive, so renaming the property changes what is read and written. XmlArray
        ''' wraps the items in that element, and IsNullable makes a Nothing array a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true, Order:=14)>  _
        Public Property metaData() As DFMetadata()
            Get
                Return Me.metaDataField
            End Get
            Set
                Me.metaDataField = value
                Me.RaisePropertyChanged("metaData")
            End Set
        End Property
        
        ''' <summary>
        ''' Also lower-case on the wire, as uploadDateTime. It follows the same Specified and nil
        ''' rules as NotificationDateTime.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property uploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("uploadDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property uploadDateTimeSpecified() As Boolean
            Get
                Return Me.uploadDateTimeFieldSpecified
            End Get
            Set
                Me.uploadDateTimeFieldSpecified = value
                Me.RaisePropertyChanged("uploadDateTimeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A nullable enum with a Specified flag. The element is written only when
        ''' VendorCreatorIdSpecified is True, and it is then nil if the value is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property VendorCreatorId() As System.Nullable(Of Vendor)
            Get
                Return Me.vendorCreatorIdField
            End Get
            Set
                Me.vendorCreatorIdField = value
                Me.RaisePropertyChanged("VendorCreatorId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VendorCreatorIdSpecified() As Boolean
            Get
                Return Me.vendorCreatorIdFieldSpecified
            End Get
            Set
                Me.vendorCreatorIdFieldSpecified = value
                Me.RaisePropertyChanged("VendorCreatorIdSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' AnyChangeDateTime and ContentModifiedDateTime each follow the same pattern: a nullable
        ''' date plus a Specified flag that must be True for the element to appear.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property AnyChangeDateTime() As System.Nullable(Of Date)
            Get
                Return Me.anyChangeDateTimeField
            End Get
            Set
                Me.anyChangeDateTimeField = value
                Me.RaisePropertyChanged("AnyChangeDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AnyChangeDateTimeSpecified() As Boolean
            Get
                Return Me.anyChangeDateTimeFieldSpecified
            End Get
            Set
                Me.anyChangeDateTimeFieldSpecified = value
                Me.RaisePropertyChanged("AnyChangeDateTimeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property ContentModifiedDateTime() As System.Nullable(Of Date)
            Get
                Return Me.contentModifiedDateTimeField
            End Get
            Set
                Me.contentModifiedDateTimeField = value
                Me.RaisePropertyChanged("ContentModifiedDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ContentModifiedDateTimeSpecified() As Boolean
            Get
                Return Me.contentModifiedDateTimeFieldSpecified
            End Get
            Set
                Me.contentModifiedDateTimeFieldSpecified = value
                Me.RaisePropertyChanged("ContentModifiedDateTimeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property Reason() As String
            Get
                Return Me.reasonField
            End Get
            Set
                Me.reasonField = value
                Me.RaisePropertyChanged("Reason")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property SigningStatement() As String
            Get
                Return Me.signingStatementField
            End Get
            Set
                Me.signingStatementField = value
                Me.RaisePropertyChanged("SigningStatement")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property PartnerReference() As String
            Get
                Return Me.partnerReferenceField
            End Get
            Set
                Me.partnerReferenceField = value
                Me.RaisePropertyChanged("PartnerReference")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property ActivityUserEmail() As String
            Get
                Return Me.activityUserEmailField
            End Get
            Set
                Me.activityUserEmailField = value
                Me.RaisePropertyChanged("ActivityUserEmail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=23)>  _
        Public Property ClientCompanyId() As String
            Get
                Return Me.clientCompanyIdField
            End Get
            Set
                Me.clientCompanyIdField = value
                Me.RaisePropertyChanged("ClientCompanyId")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every setter in this class, including the Specified flags, each under its own
        ''' property name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Does nothing when no handler is subscribed. Passing a name that differs from the
        ''' property's name would leave listeners watching that property without updates.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Header-only request for fetching notifications. It carries credentials, an account
    ''' identifier, a fetch count and vendor details, and leaves the body wrapper empty.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="NotificationRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class NotificationRequest
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        ''' <summary>
        ''' An Integer header has no XmlElement IsNullable and no nil form, so a request built with
        ''' the parameterless constructor sends 0 here.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public NumberToFetch As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        ''' <summary>
        ''' Spelled UserName here and in DismissNotificationRequest, but Username in the client-user
        ''' and file-notification requests. XML names are case-sensitive, so these are different
        ''' header elements, and each must match what its operation expects.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public UserName As String
        
        ''' <summary>
        ''' An enum header that is always sent. If it is never assigned, it carries the enum's
        ''' default value rather than being omitted.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public VendorName As Vendor
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into its field. Me is needed because every parameter shadows a
        ''' field of the same name.
        ''' </summary>
        Public Sub New(ByVal BrarozoAccountIdentifier As String, ByVal NumberToFetch As Integer, ByVal Password As String, ByVal UserName As String, ByVal VendorName As Vendor, ByVal VendorVersion As String)
            MyBase.New
            Me.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            Me.NumberToFetch = NumberToFetch
            Me.Password = Password
            Me.UserName = UserName
            Me.VendorName = VendorName
            Me.VendorVersion = VendorVersion
        End Sub
    End Class
    
    ''' <summary>
    ''' Header-only request naming a batch of notifications to dismiss. It uses the same credential,
    ''' account and vendor headers as NotificationRequest, with the same UserName spelling.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DismissNotificationRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DismissNotificationRequest
        
        ''' <summary>
        ''' The square brackets only escape the identifier and do not change it, so the header is
        ''' still named BatchId. Unlike the other string headers, it has no XmlElement IsNullable
        ''' setting, so Nothing is not marked for nil the way theirs is.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public [BatchId] As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public UserName As String
        
        ''' <summary>
        ''' Always sent, like VendorName in NotificationRequest, carrying the enum's default value
        ''' when unset.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public VendorName As Vendor
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Me.BatchId and Me.[BatchId] name the same field. The bracketed parameter is copied into
        ''' it like every other argument.
        ''' </summary>
        Public Sub New(ByVal [BatchId] As String, ByVal BrarozoAccountIdentifier As String, ByVal Password As String, ByVal UserName As String, ByVal VendorName As Vendor, ByVal VendorVersion As String)
            MyBase.New
            Me.BatchId = [BatchId]
            Me.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            Me.Password = Password
            Me.UserName = UserName
            Me.VendorName = VendorName
            Me.VendorVersion = VendorVersion
        End Sub
    End Class
    
End Namespace
