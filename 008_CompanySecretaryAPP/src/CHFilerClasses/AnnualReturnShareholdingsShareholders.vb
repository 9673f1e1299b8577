' Pairs a shareholder's name with an address for an annual return shareholding, serialized by
' XmlSerializer as an anonymous type inline in its parent Shareholders element. Both properties
' hold the references they are given, with no copying or checking.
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
Partial Public Class AnnualReturnShareholdingsShareholders
    
    Private nameField As AnnualReturnShareholdingsShareholdersName
    
    Private addressField As AddressBaseType
    
    '''<remarks/>
    Public Property Name() As AnnualReturnShareholdingsShareholdersName
        Get
            Return Me.nameField
        End Get
        Set
            ' Name comes before Address in the output because the serializer follows declaration
            ' order, and a null value leaves that element out.
            Me.nameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Address() As AddressBaseType
        Get
            Return Me.addressField
        End Get
        Set
            Me.addressField = value
        End Set
    End Property
End Class
End Namespace
