Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace CHFilerClasses

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class AddressType

        Public Sub New()
            MyBase.New()
        End Sub
    End Class
End Namespace
