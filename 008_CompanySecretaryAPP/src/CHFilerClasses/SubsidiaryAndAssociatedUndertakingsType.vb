' Describes one subsidiary or associated undertaking as four free-text strings: company name,
' company number, share description and other details. Unlike the anonymous types beside it, this
' one is a named schema type in the gateway namespace, so other elements can refer to it by type.
' The accessors only store and return values, with no format check on the company number.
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
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")>  _
Partial Public Class SubsidiaryAndAssociatedUndertakingsType
    
    Private subCompanyNameField As String
    
    ''' <summary>
    ''' Kept as a string so leading zeros, as in "01234567", survive, and a null value is omitted
    ''' from the XML.
    ''' </summary>
    Private subCompanyNumberField As String
    
    Private shareDescriptionField As String
    
    Private otherDetailsField As String
    
    '''<remarks/>
    Public Property SubCompanyName() As String
        Get
            Return Me.subCompanyNameField
        End Get
        Set
            Me.subCompanyNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SubCompanyNumber() As String
        Get
            Return Me.subCompanyNumberField
        End Get
        Set
            Me.subCompanyNumberField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ShareDescription() As String
        Get
            Return Me.shareDescriptionField
        End Get
        Set
            Me.shareDescriptionField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property OtherDetails() As String
        Get
            Return Me.otherDetailsField
        End Get
        Set
            Me.otherDetailsField = value
        End Set
    End Property
End Class
End Namespace
