' Describes the XML shapes these service messages carry: DFMetadata holds one key and one value
' and announces each assignment through PropertyChanged, while the two enums travel as member
' names. Every type sits in one schema namespace, and the element names together with that
' namespace must match what the service sends or expects for a message to bind.
Option Strict On
Option Explicit On


' The data types of the file service's contract that the proxy and clsOpenspaceManager name and that
' no other piece defines: a metadata pair sent with an upload, the search keys and the document type.
Namespace OpenspaceService1
    
    ''' <summary>
    ''' The XmlType namespace puts this type's elements in the service's schema namespace; with any
    ''' other namespace the elements would no longer match on either side.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Class DFMetadata
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private keyField As String
        
        Private valueField As String
        
        ''' <summary>
        ''' IsNullable lets Nothing go out as an element marked nil instead of being dropped, and
        ''' Order 0 and 1 keep key ahead of value in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=0)>  _
        Public Property key() As String
            Get
                Return Me.keyField
            End Get
            Set
                ' The field is stored before the event fires, so a handler that reads key already
                ' sees the new text; assigning an equal value still raises the event.
                Me.keyField = value
                Me.RaisePropertyChanged("key")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no handler attached, RaiseEvent does nothing, so a property can be set without
            ' any listener.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum ClientSearchCriteria
        
        ''' <summary>
        ''' The serializer writes a member's name, not its number, so renaming a member changes the
        ''' text that goes on the wire.
        ''' </summary>
        Name
        
        ClientCompanyGuid
        
        VisibleId
    End Enum
    
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum DocumentType
        
        Document
    End Enum
End Namespace
