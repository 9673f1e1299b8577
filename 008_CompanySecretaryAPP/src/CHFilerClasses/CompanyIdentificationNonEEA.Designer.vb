Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace CHFilerClasses
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://xmlgw.companieshouse.gov.uk")>  _
Public Class CompanyIdentificationNonEEA
    
    Private placeRegisteredField As String
    
    Private registrationNumberField As String
    
    Private lawGovernedField As String
    
    Private legalFormField As String
    
    '''<remarks/>
    Public Property PlaceRegistered() As String
        Get
            Return Me.placeRegisteredField
        End Get
        Set
            Me.placeRegisteredField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RegistrationNumber() As String
        Get
            Return Me.registrationNumberField
        End Get
        Set
            Me.registrationNumberField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property LawGoverned() As String
        Get
            Return Me.lawGovernedField
        End Get
        Set
            Me.lawGovernedField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property LegalForm() As String
        Get
            Return Me.legalFormField
        End Get
        Set
            Me.legalFormField = value
        End Set
    End Property
End Class
End Namespace
