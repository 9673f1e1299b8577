' Holds gateway-added content for GovTalkDetails as untyped XML, so content of any shape can be
' read or written without a matching class.
Imports System.Xml.Serialization

Namespace CHGovClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageGovTalkDetailsGatewayAdditions

        Private anyField As System.Xml.XmlElement

        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' A single XmlElement rather than an array, so it holds one element, unlike the Body's Any
        ''' array.
        ''' </summary>
        <XmlAnyElement()> _
        Public Property Any() As System.Xml.XmlElement
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement)
                Me.anyField = value
            End Set
        End Property

        ''' <summary>
        ''' Attributes on the GatewayAdditions element that no member maps to go into this array.
        ''' </summary>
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
