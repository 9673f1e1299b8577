' Builds the GovTalkDetails block of the envelope. Create_XML fills only Keys and ChannelRouting,
' handing the routing entry to its own Create_XML and passing the shared error list and error flag
' through. TargetDetails and GovTalkErrors stay Nothing and so are left out of the serialized XML.
Imports System.Xml.Serialization

Namespace CHGovClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageGovTalkDetails

        Private keysField() As GovTalkMessageGovTalkDetailsKey

        Private targetDetailsField() As String

        Private gatewayValidationField As GovTalkMessageGovTalkDetailsGatewayValidation

        Private channelRoutingField() As GovTalkMessageGovTalkDetailsChannelRouting

        Private govTalkErrorsField() As GovTalkMessageGovTalkDetailsError

        Private gatewayAdditionsField As GovTalkMessageGovTalkDetailsGatewayAdditions

        Public Sub New()
            MyBase.New()
        End Sub

        Public Function Create_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByRef AnyErrorsIn As Boolean) As GovTalkMessageGovTalkDetails

            ' The flag is reset here, so its value on return reflects only the routing call, not
            ' earlier steps of the caller.
            AnyErrorsIn = False
            ' An empty array, unlike Nothing, makes XmlSerializer write an empty Keys element, so
            ' the element is present but has no Key children.
            Me.Keys = {}

            Dim channelrouting As New GovTalkMessageGovTalkDetailsChannelRouting
            ' Wrapped in a one-item array. Because ChannelRouting uses XmlElement rather than
            ' XmlArrayItem, each item becomes its own ChannelRouting element with no wrapper
            ' around it.
            Me.ChannelRouting = {channelrouting.Create_XML(ErrListIn, AnyErrorsIn)}

            Return Me

        End Function

        ''' <summary>
        ''' Serialized as a Keys wrapper with one Key child per item; IsNullable False means a
        ''' Nothing item is skipped rather than written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Key", IsNullable:=False)> _
        Public Property Keys() As GovTalkMessageGovTalkDetailsKey()
            Get
                Return Me.keysField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsKey())
                Me.keysField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Organisation", IsNullable:=False)> _
        Public Property TargetDetails() As String()
            Get
                Return Me.targetDetailsField
            End Get
            Set(ByVal value As String())
                Me.targetDetailsField = value
            End Set
        End Property

        Public Property GatewayValidation() As GovTalkMessageGovTalkDetailsGatewayValidation
            Get
                Return Me.gatewayValidationField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsGatewayValidation)
                Me.gatewayValidationField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ChannelRouting")> _
        Public Property ChannelRouting() As GovTalkMessageGovTalkDetailsChannelRouting()
            Get
                Return Me.channelRoutingField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsChannelRouting())
                Me.channelRoutingField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a GovTalkErrors wrapper holding Error elements. Create_XML leaves it Nothing,
        ''' so objects built that way write no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Error", IsNullable:=False)> _
        Public Property GovTalkErrors() As GovTalkMessageGovTalkDetailsError()
            Get
                Return Me.govTalkErrorsField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsError())
                Me.govTalkErrorsField = value
            End Set
        End Property

        Public Property GatewayAdditions() As GovTalkMessageGovTalkDetailsGatewayAdditions
            Get
                Return Me.gatewayAdditionsField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsGatewayAdditions)
                Me.gatewayAdditionsField = value
            End Set
        End Property
    End Class
End Namespace
