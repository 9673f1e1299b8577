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
Public Class DirectorAppointmentType
    
    Private itemField As Object
    
    Public Sub New()
        MyBase.New()
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Corporate", GetType(CorporateOfficerAppointmentType)),  _
     System.Xml.Serialization.XmlElementAttribute("Person", GetType(DirectorAppointmentTypePerson))>  _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
End Class
End Namespace
