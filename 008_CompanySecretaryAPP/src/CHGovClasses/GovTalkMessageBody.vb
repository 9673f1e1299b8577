' Carries the body of the envelope as raw XML. XmlSerializer puts every child element into Any and
' every attribute into AnyAttr, and writes them back out from there, so the payload need not match
' a typed class.
Imports System.Xml.Serialization

Namespace CHGovClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageBody

        Private anyField() As System.Xml.XmlElement

        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' An array, so the body can hold several sibling child elements, unlike GatewayAdditions,
        ''' which holds one.
        ''' </summary>
        <XmlAnyElement()> _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property

        <XmlAnyAttribute()> _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(ByVal value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property
    End Class
End Namespace
