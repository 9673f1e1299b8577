Imports System.Xml.Serialization

Namespace CHGovClasses
    ''' <summary>
    ''' Identifies the sending software through a URI or Name, plus Product and Version, all taken
    ''' from settings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageGovTalkDetailsChannelRoutingchannel

        Private itemField As String

        Private itemElementNameField As ItemChoiceType

        Private productField As String

        Private versionField As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Function Create_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByRef AnyErrorsIn As Boolean) As GovTalkMessageGovTalkDetailsChannelRoutingchannel

            AnyErrorsIn = False

            ' This choice must be set before serialization. It decides whether Item is written as
            ' a URI element or a Name element.
            Me.ItemElementName = CHGovClasses.ItemChoiceType.URI

            'Your organisation must submit a change to this value to our ECR support team when this software is in live operation. The channel URI is used to identify uniquely products that submit to the Companies House XML Gateway. The consequence of submitting a changed URI is that any unknown URI will be rejected by the gateway and you will, in-time, be barred from sending any more submissions. 
            Me.Item = General.CustomerGlobal.Channel_URI

            ' Product and Version come from settings, so each deployment's values travel in every
            ' message.
            Me.Product = General.CustomerGlobal.Channel_Product
            Me.Version = General.CustomerGlobal.Channel_Version

            Return Me

        End Function

        ''' <summary>
        ''' Item holds either Name or URI. The element name is taken from ItemElementName, and for
        ''' URI the text is typed anyURI.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Name", GetType(String)), _
        System.Xml.Serialization.XmlElementAttribute("URI", GetType(String), DataType:="anyURI"), _
        System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")> _
       Public Property Item() As String
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As String)
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' Ignored because the choice is shown by Item's element name, not by an element of its
        ''' own.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set(ByVal value As ItemChoiceType)
                Me.itemElementNameField = value
            End Set
        End Property

        Public Property Product() As String
            Get
                Return Me.productField
            End Get
            Set(ByVal value As String)
                Me.productField = value
            End Set
        End Property

        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property
    End Class
End Namespace
