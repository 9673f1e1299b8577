' Carries one shareholding of an annual return as an XmlSerializer data object: a share class, a
' held count, and repeated transfer and shareholder records. The accessors only store and return
' their backing fields, so no value is checked here. Because it is an anonymous type, it is
' written inline inside its parent element in the gateway namespace.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization


Namespace CHFilerClasses
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://xmlgw.companieshouse.gov.uk")>  _
Partial Public Class AnnualReturnShareholdings
    
    Private shareClassField As String
    
    ''' <summary>
    ''' Held as text even though it is tagged nonNegativeInteger, so "250" is stored exactly as
    ''' given and nothing here rejects "-3".
    ''' </summary>
    Private numberHeldField As String
    
    Private transfersField() As AnnualReturnShareholdingsTransfers
    
    Private shareholdersField() As AnnualReturnShareholdingsShareholders
    
    '''<remarks/>
    Public Property ShareClass() As String
        Get
            Return Me.shareClassField
        End Get
        Set
            Me.shareClassField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
    Public Property NumberHeld() As String
        Get
            Return Me.numberHeldField
        End Get
        Set
            Me.numberHeldField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Transfers")>  _
    Public Property Transfers() As AnnualReturnShareholdingsTransfers()
        Get
            ' Each array item becomes its own repeated Transfers element with no wrapper element
            ' around them, and a null array writes none.
            Return Me.transfersField
        End Get
        Set
            Me.transfersField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Shareholders")>  _
    Public Property Shareholders() As AnnualReturnShareholdingsShareholders()
        Get
            Return Me.shareholdersField
        End Get
        Set
            Me.shareholdersField = value
        End Set
    End Property
End Class
End Namespace
