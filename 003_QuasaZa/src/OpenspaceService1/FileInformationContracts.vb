' Describes the SOAP messages and data shapes used to ask a remote service about files and to
' receive its answers. The four message classes carry every value as a SOAP header. One request
' names files by guid together with credentials, and its result returns an array of fileStatus.
' The other request sends client identifiers, two integer counts and credentials, and its result
' returns a status string, two totals and an array of FileInformation2. The two data classes keep
' each value in a private field behind a property whose setter raises PropertyChanged, and they
' pair optional value-type members with a Specified flag that XmlSerializer reads to decide
' whether the element is written.
Option Strict On
Option Explicit On


Namespace OpenspaceService1
    
    ''' <summary>
    ''' Holds one entry of SpecificFileInformationResult.FileStatuses: a guid string, a last-updated
    ''' time and a status, written by XmlSerializer as elements in Order 0, 1 and 2. XmlSerializer
    ''' rejects a type where only some serialized members carry Order, so any new serialized member
    ''' here needs an Order too, normally the next number.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Class fileStatus
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private guidField As String
        
        ''' <summary>
        ''' Date is a value type, so an unset LastUpdated reads as Date.MinValue; only
        ''' lastUpdatedFieldSpecified tells an unset value apart from a real one.
        ''' </summary>
        Private lastUpdatedField As Date
        
        ''' <summary>
        ''' Backs LastUpdatedSpecified. XmlSerializer writes LastUpdated only while this is True,
        ''' and it sets the flag to True when the element arrives. A fresh instance therefore sends
        ''' no LastUpdated until a caller sets both.
        ''' </summary>
        Private lastUpdatedFieldSpecified As Boolean
        
        ''' <summary>
        ''' When unset, this holds the enum's zero value, which looks like a real status unless
        ''' statusFieldSpecified is checked.
        ''' </summary>
        Private statusField As eChecklistStatus
        
        Private statusFieldSpecified As Boolean
        
        ''' <summary>
        ''' The property name becomes the element name, and Order 0 places it first. IsNullable is
        ''' not set, so a Nothing guid is left out of the output rather than written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Guid() As String
            Get
                Return Me.guidField
            End Get
            Set
                ' Every setter stores the value first and raises the event second, so handlers
                ' that read the property see the new value. The event fires on every assignment,
                ' even when the value is unchanged.
                Me.guidField = value
                Me.RaisePropertyChanged("Guid")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property LastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                ' Assigning a date does not set LastUpdatedSpecified; without that second
                ' assignment the value is dropped when serialized.
                Me.lastUpdatedField = value
                Me.RaisePropertyChanged("LastUpdated")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer still finds it through the
        ''' name pattern of member name plus Specified, so renaming either side breaks the link.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LastUpdatedSpecified() As Boolean
            Get
                Return Me.lastUpdatedFieldSpecified
            End Get
            Set
                Me.lastUpdatedFieldSpecified = value
                Me.RaisePropertyChanged("LastUpdatedSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Status() As eChecklistStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        ''' <summary>
        ''' Pairs with Status the same way LastUpdatedSpecified pairs with LastUpdated; while it is
        ''' False, no Status element is sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusSpecified() As Boolean
            Get
                Return Me.statusFieldSpecified
            End Get
            Set
                Me.statusFieldSpecified = value
                Me.RaisePropertyChanged("StatusSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only through RaisePropertyChanged; when no handlers are attached, RaiseEvent does
        ''' nothing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter in the class uses this single funnel for change notification. Listeners
        ''' receive only this string to identify the changed property, so the name passed must match
        ''' the property name exactly.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped request message asking for the status of specific files. All three members are
    ''' marked MessageHeader, so they travel as SOAP headers and the body holds only the wrapper
    ''' element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SpecificFileInformationRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SpecificFileInformationRequest
        
        ''' <summary>
        ''' Each guid is written as a guid item element inside the array element. IsNullable on the
        ''' array means a Nothing array becomes a nil element instead of being left out.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute("guid", [Namespace]:="http://schemas.microsoft.com/2003/10/Serialization/Arrays", IsNullable:=false)>  _
        Public Guids() As String
        
        ''' <summary>
        ''' Credentials travel as headers alongside the guids. Because of IsNullable, a Nothing
        ''' value is still written, as a nil element.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Password As String
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Username As String
        
        ''' <summary>
        ''' The parameterless constructor lets the serializer create an instance before it fills the
        ''' fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter names match the field names, and VB is not case sensitive. Each assignment
        ''' below therefore needs Me. to reach the field instead of the parameter.
        ''' </summary>
        Public Sub New(ByVal Guids() As String, ByVal Password As String, ByVal Username As String)
            MyBase.New
            ' The caller's array reference is stored, not copied, so changing its elements
            ' afterwards changes what this message sends.
            Me.Guids = Guids
            Me.Password = Password
            Me.Username = Username
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped response message that returns fileStatus entries in FileStatuses, carried as a
    ''' single SOAP header with an otherwise empty wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SpecificFileInformationResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SpecificFileInformationResult
        
        ''' <summary>
        ''' Items take the fileStatus element name in the same contract namespace that fileStatus
        ''' declares, and a Nothing array is written as nil.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public FileStatuses() As fileStatus
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal FileStatuses() As fileStatus)
            MyBase.New
            ' Stores the array reference as given; Nothing is accepted and serializes as a nil
            ' element.
            Me.FileStatuses = FileStatuses
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one file entry in FileInformationResult.fileUploadList: identity, name, size,
    ''' uploader, approval details, timestamps, metadata and document type, written by XmlSerializer
    ''' in Order 0 to 26. Most string members carry IsNullable, so a Nothing is sent as nil.
    ''' FileIdentifier is the only string member without it, so a Nothing identifier is omitted
    ''' instead.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Class FileInformation2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Boolean fields default to False. Without the Specified companion, a receiver could not
        ''' tell an explicit False from a missing element.
        ''' </summary>
        Private accountUploadedFileField As Boolean
        
        Private accountUploadedFileFieldSpecified As Boolean
        
        Private fileDescriptionField As String
        
        Private fileIdentifierField As String
        
        Private fileNameField As String
        
        ''' <summary>
        ''' A Long size defaults to 0 and is sent only while fileSizeFieldSpecified is True.
        ''' </summary>
        Private fileSizeField As Long
        
        Private fileSizeFieldSpecified As Boolean
        
        Private brarozoClientNameField As String
        
        Private brarozoClientTypeField As String
        
        Private brarozoInternalIdField As String
        
        Private brarozoVisibleIdField As String
        
        Private partnerIdentifierField As String
        
        Private partnerReferenceField As String
        
        Private uploadedByField As String
        
        Private uploadedByAccountField As String
        
        Private eApprovalClientConsentGivenField As Boolean
        
        Private eApprovalClientConsentGivenFieldSpecified As Boolean
        
        Private eApprovalCustomSigningStatmentField As String
        
        Private eApprovalDocumentField As Boolean
        
        Private eApprovalDocumentFieldSpecified As Boolean
        
        ''' <summary>
        ''' A nullable date with its own Specified flag. The flag decides whether the element
        ''' appears at all, and when it does appear, a Nothing value is written as nil.
        ''' </summary>
        Private eApprovalLastActivityField As System.Nullable(Of Date)
        
        Private eApprovalLastActivityFieldSpecified As Boolean
        
        Private eApprovalLastActivityUserField As String
        
        Private eApprovalRejectionReasonField As String
        
        Private eApprovalStatusField As String
        
        Private eApprovalTypeField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private uploadDateTimeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Array of DFMetadata, held by reference through the Metadata property.
        ''' </summary>
        Private metadataField() As DFMetadata
        
        Private vendorCreatorIdField As String
        
        Private contentModifiedDateTimeField As System.Nullable(Of Date)
        
        Private contentModifiedDateTimeFieldSpecified As Boolean
        
        Private anyChangeDateTimeField As System.Nullable(Of Date)
        
        Private anyChangeDateTimeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holds Nothing until set, and is paired with documentTypeFieldSpecified the same way as
        ''' the nullable dates.
        ''' </summary>
        Private documentTypeField As System.Nullable(Of DocumentType)
        
        Private documentTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Order 0 starts the element sequence. A new member needs an Order that keeps the existing
        ''' sequence, because the elements are written and expected in this order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccountUploadedFile() As Boolean
            Get
                Return Me.accountUploadedFileField
            End Get
            Set
                Me.accountUploadedFileField = value
                Me.RaisePropertyChanged("AccountUploadedFile")
            End Set
        End Property
        
        ''' <summary>
        ''' As with every Specified flag in this class, set it True alongside AccountUploadedFile or
        ''' the value is not sent. When an AccountUploadedFile element is received, the flag is set
        ''' True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AccountUploadedFileSpecified() As Boolean
            Get
                Return Me.accountUploadedFileFieldSpecified
            End Get
            Set
                Me.accountUploadedFileFieldSpecified = value
                Me.RaisePropertyChanged("AccountUploadedFileSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property FileDescription() As String
            Get
                Return Me.fileDescriptionField
            End Get
            Set
                Me.fileDescriptionField = value
                Me.RaisePropertyChanged("FileDescription")
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike its neighbours, FileIdentifier has no IsNullable, so a Nothing value produces no
        ''' element at all rather than a nil one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property FileIdentifier() As String
            Get
                Return Me.fileIdentifierField
            End Get
            Set
                Me.fileIdentifierField = value
                Me.RaisePropertyChanged("FileIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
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
        ''' For example, a 2048-byte file needs FileSize = 2048 and FileSizeSpecified = True. If the
        ''' flag is left False, the element is omitted and a receiver sees 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property FileSize() As Long
            Get
                Return Me.fileSizeField
            End Get
            Set
                Me.fileSizeField = value
                Me.RaisePropertyChanged("FileSize")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property BrarozoClientName() As String
            Get
                Return Me.brarozoClientNameField
            End Get
            Set
                Me.brarozoClientNameField = value
                Me.RaisePropertyChanged("BrarozoClientName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property BrarozoClientType() As String
            Get
                Return Me.brarozoClientTypeField
            End Get
            Set
                Me.brarozoClientTypeField = value
                Me.RaisePropertyChanged("BrarozoClientType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property BrarozoInternalId() As String
            Get
                Return Me.brarozoInternalIdField
            End Get
            Set
                Me.brarozoInternalIdField = value
                Me.RaisePropertyChanged("BrarozoInternalId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property BrarozoVisibleId() As String
            Get
                Return Me.brarozoVisibleIdField
            End Get
            Set
                Me.brarozoVisibleIdField = value
                Me.RaisePropertyChanged("BrarozoVisibleId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property PartnerIdentifier() As String
            Get
                Return Me.partnerIdentifierField
            End Get
            Set
                Me.partnerIdentifierField = value
                Me.RaisePropertyChanged("PartnerIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property PartnerReference() As String
            Get
                Return Me.partnerReferenceField
            End Get
            Set
                Me.partnerReferenceField = value
                Me.RaisePropertyChanged("PartnerReference")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UploadedBy() As String
            Get
                Return Me.uploadedByField
            End Get
            Set
                Me.uploadedByField = value
                Me.RaisePropertyChanged("UploadedBy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property UploadedByAccount() As String
            Get
                Return Me.uploadedByAccountField
            End Get
            Set
                Me.uploadedByAccountField = value
                Me.RaisePropertyChanged("UploadedByAccount")
            End Set
        End Property
        
        ''' <summary>
        ''' Another Boolean with a Specified companion, at Order 13; the same two-step assignment
        ''' applies.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property eApprovalClientConsentGiven() As Boolean
            Get
                Return Me.eApprovalClientConsentGivenField
            End Get
            Set
                Me.eApprovalClientConsentGivenField = value
                Me.RaisePropertyChanged("eApprovalClientConsentGiven")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property eApprovalClientConsentGivenSpecified() As Boolean
            Get
                Return Me.eApprovalClientConsentGivenFieldSpecified
            End Get
            Set
                Me.eApprovalClientConsentGivenFieldSpecified = value
                Me.RaisePropertyChanged("eApprovalClientConsentGivenSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The property name is the XML element name, so renaming it changes the wire format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property eApprovalCustomSigningStatment() As String
            Get
                Return Me.eApprovalCustomSigningStatmentField
            End Get
            Set
                Me.eApprovalCustomSigningStatmentField = value
                Me.RaisePropertyChanged("eApprovalCustomSigningStatment")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property eApprovalDocument() As Boolean
            Get
                Return Me.eApprovalDocumentField
            End Get
            Set
                Me.eApprovalDocumentField = value
                Me.RaisePropertyChanged("eApprovalDocument")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property eApprovalDocumentSpecified() As Boolean
            Get
                Return Me.eApprovalDocumentFieldSpecified
            End Get
            Set
                Me.eApprovalDocumentFieldSpecified = value
                Me.RaisePropertyChanged("eApprovalDocumentSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Both Nothing and the Specified flag can express absence here. Specified False omits the
        ''' element; Specified True with Nothing writes a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property eApprovalLastActivity() As System.Nullable(Of Date)
            Get
                Return Me.eApprovalLastActivityField
            End Get
            Set
                Me.eApprovalLastActivityField = value
                Me.RaisePropertyChanged("eApprovalLastActivity")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property eApprovalLastActivitySpecified() As Boolean
            Get
                Return Me.eApprovalLastActivityFieldSpecified
            End Get
            Set
                Me.eApprovalLastActivityFieldSpecified = value
                Me.RaisePropertyChanged("eApprovalLastActivitySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property eApprovalLastActivityUser() As String
            Get
                Return Me.eApprovalLastActivityUserField
            End Get
            Set
                Me.eApprovalLastActivityUserField = value
                Me.RaisePropertyChanged("eApprovalLastActivityUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property eApprovalRejectionReason() As String
            Get
                Return Me.eApprovalRejectionReasonField
            End Get
            Set
                Me.eApprovalRejectionReasonField = value
                Me.RaisePropertyChanged("eApprovalRejectionReason")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property eApprovalStatus() As String
            Get
                Return Me.eApprovalStatusField
            End Get
            Set
                Me.eApprovalStatusField = value
                Me.RaisePropertyChanged("eApprovalStatus")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property eApprovalType() As String
            Get
                Return Me.eApprovalTypeField
            End Get
            Set
                Me.eApprovalTypeField = value
                Me.RaisePropertyChanged("eApprovalType")
            End Set
        End Property
        
        ''' <summary>
        ''' The lower-case name is also the element name, so it must stay as written to match
        ''' incoming XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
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
        ''' XmlArray wraps the items in a Metadata element. A Nothing array is written as nil, and
        ''' an empty array is written as an empty Metadata element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true, Order:=22)>  _
        Public Property Metadata() As DFMetadata()
            Get
                Return Me.metadataField
            End Get
            Set
                Me.metadataField = value
                Me.RaisePropertyChanged("Metadata")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=23)>  _
        Public Property VendorCreatorId() As String
            Get
                Return Me.vendorCreatorIdField
            End Get
            Set
                Me.vendorCreatorIdField = value
                Me.RaisePropertyChanged("VendorCreatorId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=25)>  _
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
        
        ''' <summary>
        ''' The property shares its name with the enum it wraps. When serialized, the element
        ''' carries the enum member's name as its text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=26)>  _
        Public Property DocumentType() As System.Nullable(Of DocumentType)
            Get
                Return Me.documentTypeField
            End Get
            Set
                Me.documentTypeField = value
                Me.RaisePropertyChanged("DocumentType")
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the Specified flags. Like the others, XmlIgnore keeps it out of the XML while it
        ''' still controls whether DocumentType is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DocumentTypeSpecified() As Boolean
            Get
                Return Me.documentTypeFieldSpecified
            End Get
            Set
                Me.documentTypeFieldSpecified = value
                Me.RaisePropertyChanged("DocumentTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same change-notification pattern as fileStatus, with each class keeping its own
        ''' copy of the event and raiser.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called after each field store in the setters above, on the thread that performed the
        ''' assignment.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped request message carrying a client company id, two integer counts, three client
    ''' identifier strings and credentials. All nine members are SOAP headers.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="FileInformationRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class FileInformationRequest
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientCompanyId As String
        
        ''' <summary>
        ''' Integer headers have neither a Specified flag nor IsNullable, so they are always
        ''' written; an unset count goes out as 0.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public FileCount_Account As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public FileCount_Company As Integer
        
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
        ''' The parameterless constructor lets the serializer create the message before it assigns
        ''' the header fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the arguments to the like-named fields in declaration order. Because the names
        ''' match and VB ignores case, the Me. prefix is what makes each line set the field.
        ''' </summary>
        Public Sub New(ByVal ClientCompanyId As String, ByVal FileCount_Account As Integer, ByVal FileCount_Company As Integer, ByVal BrarozoAccountIdentifier As String, ByVal BrarozoClientType As String, ByVal BrarozoInternalId As String, ByVal BrarozoVisibleId As String, ByVal Password As String, ByVal Username As String)
            MyBase.New
            Me.ClientCompanyId = ClientCompanyId
            Me.FileCount_Account = FileCount_Account
            Me.FileCount_Company = FileCount_Company
            Me.BrarozoAccountIdentifier = BrarozoAccountIdentifier
            Me.BrarozoClientType = BrarozoClientType
            Me.BrarozoInternalId = BrarozoInternalId
            Me.BrarozoVisibleId = BrarozoVisibleId
            Me.Password = Password
            Me.Username = Username
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped response message returning a client status string, two integer totals and a list of
    ''' FileInformation2, all as SOAP headers.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="FileInformationResult", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class FileInformationResult
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ClientStatus As String
        
        ''' <summary>
        ''' Always present, since an Integer header cannot be omitted; a 0 here cannot be told apart
        ''' from an unset value.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public TotalFileCountAccount As Integer
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
        Public TotalFileCountClient As Integer
        
        ''' <summary>
        ''' Each item is a FileInformation2 element in that class's contract namespace, and a
        ''' Nothing list becomes a nil element.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/"),  _
         System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
        Public fileUploadList() As FileInformation2
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the list reference directly rather than copying it; both Nothing and an empty
        ''' array are accepted.
        ''' </summary>
        Public Sub New(ByVal ClientStatus As String, ByVal TotalFileCountAccount As Integer, ByVal TotalFileCountClient As Integer, ByVal fileUploadList() As FileInformation2)
            MyBase.New
            Me.ClientStatus = ClientStatus
            Me.TotalFileCountAccount = TotalFileCountAccount
            Me.TotalFileCountClient = TotalFileCountClient
            Me.fileUploadList = fileUploadList
        End Sub
    End Class
End Namespace
