Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace CHFilerClasses
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")>  _
Public Class CorporateOfficerAppointmentType
    Inherits NameType
    
    Private corporateNameField As String
    
    Private addressField As CompanyAddressType
    
    Private companyIdentificationField As CompanyIdentification
    
    Public Sub New()
        MyBase.New()
    End Sub
    
    '''<remarks/>
    Public Property CorporateName() As String
        Get
            Return Me.corporateNameField
        End Get
        Set
            Me.corporateNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Address() As CompanyAddressType
        Get
            Return Me.addressField
        End Get
        Set
            Me.addressField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CompanyIdentification() As CompanyIdentification
        Get
            Return Me.companyIdentificationField
        End Get
        Set
            Me.companyIdentificationField = value
        End Set
    End Property
End Class
End Namespace
