Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace CHFilerClasses
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://xmlgw.companieshouse.gov.uk"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=false)>  _
Public Class RegisterList
    
    Private recordTypeField As RecordType
    
    '''<remarks/>
    Public Property RecordType() As RecordType
        Get
            Return Me.recordTypeField
        End Get
        Set
            Me.recordTypeField = value
        End Set
    End Property
End Class
End Namespace
