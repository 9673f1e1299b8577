' Describes one share class in a statement of capital for XmlSerializer: its name, prescribed
' particulars, share count and total nominal value. The accessors store and return fields without
' validation or cross-checking, so nothing here ties AggregateNominalValue to NumShares. It is an
' anonymous type, written inline within its parent element.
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
Partial Public Class StatementOfCapitalTypeCapitalShares
    
    Private shareClassField As String
    
    Private prescribedParticularsField As String
    
    ''' <summary>
    ''' Tagged positiveInteger yet held as a string, so "0" or blank text is kept as given rather
    ''' than rejected here.
    ''' </summary>
    Private numSharesField As String
    
    ''' <summary>
    ''' Decimal keeps nominal amounts exact, such as 0.01. Being a value type, it cannot be null and
    ''' is 0 when never set.
    ''' </summary>
    Private aggregateNominalValueField As Decimal
    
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
    Public Property PrescribedParticulars() As String
        Get
            Return Me.prescribedParticularsField
        End Get
        Set
            Me.prescribedParticularsField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
    Public Property NumShares() As String
        Get
            Return Me.numSharesField
        End Get
        Set
            Me.numSharesField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property AggregateNominalValue() As Decimal
        Get
            Return Me.aggregateNominalValueField
        End Get
        Set
            Me.aggregateNominalValueField = value
        End Set
    End Property
End Class
End Namespace
