' Defines the message and data types a client uses to call a remote service over WCF. The request
' classes (DeleteRequest, ClientInformationRequest, CreateClientRequest) send every field as a
' SOAP header. The records (ClientInfo, SearchCriteria, UserInfo, ClientUserAdditionItem) are
' XML-serialized and carry data inside messages. A caller fills a request through its full
' constructor or by setting its public fields, and the WCF stack reads those fields to build the
' outgoing message. The records keep their values in private backing fields and raise
' INotifyPropertyChanged on every property set, so bound observers see each change; no instance
' shares state with another.
Option Strict On
Option Explicit On


Namespace OpenspaceService1
    
    ''' <summary>
    ''' Wrapped message contract for the delete call. IsWrapped names a DeleteRequest wrapper
    ''' element, but every member below is a MessageHeader, so the body carries no parts and all
    ''' seven values, credentials included, go in the SOAP header block. A field added here without
    ''' MessageHeader or MessageBodyMember is left out of the message entirely.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DeleteRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DeleteRequest
        
        ''' <summary>
        ''' FileIdentifier has no IsNullable, unlike the string headers after it. Every header here
        ''' uses the same namespace, and renaming a field renames the header element the service
        ''' receives.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/")>  _
        Public FileIdentifier As String
        
        ''' <summary>
        ''' IsNullable:=true lets a Nothing value be written as an explicit nil element when the XML
        ''' serializer handles this contract, rather than the element being dropped.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        ''' <summary>
        ''' Boolean headers take no IsNullable because a value type cannot be Nothing; left unset,
        ''' MoveToTrash is sent as False.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/")>  _
        Public MoveToTrash As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        ''' <summary>
        ''' Parameterless constructor for serializers and for callers that set fields one at a time;
        ''' every string field then starts as Nothing and the Boolean as False.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameters share the field names, so each assignment below needs the Me qualifier;
        ''' without it the parameter would be assigned to itself and the field would stay empty.
        ''' Arguments are stored exactly as given, with no check for Nothing or empty strings.
        ''' </summary>
        Public Sub New(ByVal FileIdentifier As String, ByVal BrarozoAccountIdentifier As String, ByVal MoveToTrash As Boolean, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal Username As String, ByVal VendorVersion As String)
            MyBase.New
            Me.FileIdentifier = FileIdentifier
            Me.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            Me.MoveToTrash = MoveToTrash
            Me.PartnerIdentifier = PartnerIdentifier
            Me.Password = Password
            Me.Username = Username
            Me.VendorVersion = VendorVersion
        End Sub
    End Class
    
    ''' <summary>
    ''' Data record in the contracts namespace. XmlType pins that namespace, so element names and
    ''' namespace must match what the service sends for values to bind on deserialization; unmatched
    ''' elements leave their properties at default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Class ClientInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields hold the state. Only the public properties raise change notifications, so
        ''' code inside the class that writes these fields directly notifies no listener.
        ''' </summary>
        Private clientCompanyIdentifierField As String
        
        Private clientNameField As String
        
        Private clientStatusField As String
        
        Private brarozoClientTypeField As String
        
        Private brarozoInternalIdField As String
        
        Private brarozoVisibleIdField As String
        
        ''' <summary>
        ''' Plain Boolean defaulting to False, so a missing element reads the same as an explicit
        ''' False.
        ''' </summary>
        Private eApprovalClientConsentGivenField As Boolean
        
        ''' <summary>
        ''' Order fixes each element's position when written: 0 through 6 here, so a new property
        ''' needs the next free number. Once any member carries Order, every serialized member must
        ''' have one, or the XML serializer refuses the type. ClientCompanyIdentifier lacks
        ''' IsNullable, so a Nothing value is omitted rather than written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ClientCompanyIdentifier() As String
            Get
                Return Me.clientCompanyIdentifierField
            End Get
            Set
                Me.clientCompanyIdentifierField = value
                ' Raised on every assignment, even when the new value equals the old one, so a
                ' handler can run with no real change.
                Me.RaisePropertyChanged("ClientCompanyIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                Me.clientNameField = value
                Me.RaisePropertyChanged("ClientName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property ClientStatus() As String
            Get
                Return Me.clientStatusField
            End Get
            Set
                Me.clientStatusField = value
                Me.RaisePropertyChanged("ClientStatus")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property BrarozoClientType() As String
            Get
                Return Me.brarozoClientTypeField
            End Get
            Set
                Me.brarozoClientTypeField = value
                Me.RaisePropertyChanged("BrarozoClientType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property BrarozoInternalId() As String
            Get
                Return Me.brarozoInternalIdField
            End Get
            Set
                Me.brarozoInternalIdField = value
                Me.RaisePropertyChanged("BrarozoInternalId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property BrarozoVisibleId() As String
            Get
                Return Me.brarozoVisibleIdField
            End Get
            Set
                Me.brarozoVisibleIdField = value
                Me.RaisePropertyChanged("BrarozoVisibleId")
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other value-typed properties it has no IsNullable; Order 6 makes it the last
        ''' element written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property eApprovalClientConsentGiven() As Boolean
            Get
                Return Me.eApprovalClientConsentGivenField
            End Get
            Set
                Me.eApprovalClientConsentGivenField = value
                Me.RaisePropertyChanged("eApprovalClientConsentGiven")
            End Set
        End Property
        
        ''' <summary>
        ''' Backs INotifyPropertyChanged; handlers receive this instance and the property-name
        ''' string each setter passes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by all setters. The string each setter passes must match its property name, or
        ''' bound listeners refresh the wrong member, so update both together when renaming.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so sets made during
            ' deserialization, before anyone can subscribe, notify no one.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for client lookup. As with DeleteRequest, all eight values, including Username and
    ''' Password, travel as SOAP headers and the wrapped body stays empty.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ClientInformationRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ClientInformationRequest
        
        ''' <summary>
        ''' AllClientsForAccount is always sent and defaults to False. Each string identifier after
        ''' it may be Nothing and is then sent as a nil element.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/")>  _
        Public AllClientsForAccount As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyId As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoAccountIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoClientType As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoInternalId As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public BrarozoVisibleId As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        ''' <summary>
        ''' Leaves the Boolean at False and every string at Nothing until the caller assigns them.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Positional callers must keep this order: AllClientsForAccount, ClientCompanyId,
        ''' BrarozoAccountIdentifier, BrarozoClientType, BrarozoInternalId, BrarozoVisibleId,
        ''' Password, Username. Seven adjacent string parameters compile in any order, so swapping
        ''' two of them still builds.
        ''' </summary>
        Public Sub New(ByVal AllClientsForAccount As Boolean, ByVal ClientCompanyId As String, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String)
            MyBase.New
            Me.AllClientsForAccount = AllClientsForAccount
            Me.ClientCompanyId = ClientCompanyId
            Me.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            Me.BrarozoClientType = BrarozoClientType
            Me.BrarozoInternalId = BrarozoInternalId
            Me.BrarozoVisibleId = BrarozoVisibleId
            Me.Password = Password
            Me.Username = Username
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs a search key with a value in the contracts namespace. SearchKey is typed
    ''' ClientSearchCriteria and written at Order 0 without IsNullable; SearchValue is a nullable
    ''' string at Order 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Class SearchCriteria
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the ClientSearchCriteria value returned by SearchKey; no conversion or validation
        ''' happens on set.
        ''' </summary>
        Private searchKeyField As ClientSearchCriteria
        
        Private searchValueField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SearchKey() As ClientSearchCriteria
            Get
                Return Me.searchKeyField
            End Get
            Set
                Me.searchKeyField = value
                Me.RaisePropertyChanged("SearchKey")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing SearchValue is written as a nil element rather than omitted, because of
        ''' IsNullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property SearchValue() As String
            Get
                Return Me.searchValueField
            End Get
            Set
                Me.searchValueField = value
                Me.RaisePropertyChanged("SearchValue")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request to create a client. All seven values are header fields, and EmailNotificationsOn is
    ''' the only one that cannot be Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CreateClientRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class CreateClientRequest
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientName As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientReference As String
        
        ''' <summary>
        ''' Sent as False unless the caller sets it, so notifications stay off by default from this
        ''' side.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/")>  _
        Public EmailNotificationsOn As Boolean
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PartnerIdentifier As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        <System.ServiceModel.MessageHeaderAttribute(Namespace:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public VendorVersion As String
        
        ''' <summary>
        ''' Parameterless constructor; every string field starts as Nothing and EmailNotificationsOn
        ''' as False.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Example: New CreateClientRequest(name, ref, True, partner, pwd, user, ver) stores each
        ''' argument in the field of the same name. Swapping ClientName and ClientReference still
        ''' compiles because both are strings.
        ''' </summary>
        Public Sub New(ByVal ClientName As String, ByVal ClientReference As String, ByVal EmailNotificationsOn As Boolean, ByVal PartnerIdentifier As String, ByVal Password As String, ByVal Username As String, ByVal VendorVersion As String)
            MyBase.New
            Me.ClientName = ClientName
            Me.ClientReference = ClientReference
            Me.EmailNotificationsOn = EmailNotificationsOn
            Me.PartnerIdentifier = PartnerIdentifier
            Me.Password = Password
            Me.Username = Username
            Me.VendorVersion = VendorVersion
        End Sub
    End Class
    
    ''' <summary>
    ''' User record from the contracts namespace. Id is an Integer and ReceiveNotifications a
    ''' Boolean, so both are always written and read back as 0 and False when their elements are
    ''' absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Class UserInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same backing-field pattern as ClientInfo; writing these fields directly skips
        ''' PropertyChanged.
        ''' </summary>
        Private clientCompanyIdentifierField As String
        
        Private clientUserIdentifierField As String
        
        Private emailField As String
        
        Private firstNameField As String
        
        Private idField As Integer
        
        Private lastNameField As String
        
        Private receiveNotificationsField As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ClientCompanyIdentifier() As String
            Get
                Return Me.clientCompanyIdentifierField
            End Get
            Set
                Me.clientCompanyIdentifierField = value
                Me.RaisePropertyChanged("ClientCompanyIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property ClientUserIdentifier() As String
            Get
                Return Me.clientUserIdentifierField
            End Get
            Set
                Me.clientUserIdentifierField = value
                Me.RaisePropertyChanged("ClientUserIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("FirstName")
            End Set
        End Property
        
        ''' <summary>
        ''' Id sits at Order 4, between FirstName (3) and LastName (5), so the written element order
        ''' follows the Order values rather than the declaration order of the backing fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("LastName")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element at Order 6; being a Boolean, it cannot be nil and defaults to False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ReceiveNotifications() As Boolean
            Get
                Return Me.receiveNotificationsField
            End Get
            Set
                Me.receiveNotificationsField = value
                Me.RaisePropertyChanged("ReceiveNotifications")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Item record holding a user's company identifier, email, names and notification flag together
    ''' with ErrorCode and ErrorMessage, so one object carries both the submitted details and a
    ''' per-item outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Class ClientUserAdditionItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private clientCompanyIdentifierField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Integer backing field for ErrorCode; it starts at 0 until set.
        ''' </summary>
        Private errorCodeField As Integer
        
        Private errorMessageField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private receiveNotificationsField As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ClientCompanyIdentifier() As String
            Get
                Return Me.clientCompanyIdentifierField
            End Get
            Set
                Me.clientCompanyIdentifierField = value
                Me.RaisePropertyChanged("ClientCompanyIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property
        
        ''' <summary>
        ''' ErrorCode has no IsNullable and reads as 0 when its element is missing, the same as an
        ''' explicit 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
                Me.RaisePropertyChanged("ErrorCode")
            End Set
        End Property
        
        ''' <summary>
        ''' ErrorMessage may be Nothing and is then written as a nil element at Order 3.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
                Me.RaisePropertyChanged("ErrorMessage")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("FirstName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("LastName")
            End Set
        End Property
        
        ''' <summary>
        ''' Same value-typed rule as ErrorCode: always written and False when absent on input.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ReceiveNotifications() As Boolean
            Get
                Return Me.receiveNotificationsField
            End Get
            Set
                Me.receiveNotificationsField = value
                Me.RaisePropertyChanged("ReceiveNotifications")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each record class keeps its own copy of this helper and its own event, so listeners
        ''' attach to one instance and hear only that instance's changes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
