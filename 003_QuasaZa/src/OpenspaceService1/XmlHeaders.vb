' Replaces the SOAP headers of message-contract operations on the client side: a config-registered
' behaviour wraps each client operation's formatter, and the wrapper lets the inner formatter do
' the body before it rewrites the headers. For a request, each header the inner formatter emitted
' is removed and added again as the element an XmlSerializer writes from the matching member of
' the contract object. For a reply, each described header found in the message is read with the
' same kind of serializer and stored into the reply object by reflection. A fresh serializer is
' built from the header description on every use.
Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Configuration
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.Xml
Imports System.Xml.Serialization

' The SOAP headers of the file service's message contracts, read and written with the XmlSerializer
' that the contract names (XmlSerializerFormat). Mono's WCF client reads no header of such a
' contract (its XmlSerializer formatter leaves them all empty) and writes each one with the
' DataContractSerializer (a SearchCriteria went out as its private fields). The endpoint behaviour
' "xmlHeaders" in app.config wraps each operation's formatter with this one.
Namespace OpenspaceService1

    ''' <summary>
    ''' Serves both as the configuration element that creates the behaviour and as the endpoint
    ''' behaviour itself.
    ''' </summary>
    Public Class XmlHeadersBehavior
        Inherits BehaviorExtensionElement
        Implements IEndpointBehavior

        ''' <summary>
        ''' The configuration system uses this type and CreateBehavior to make the instance it
        ''' attaches to the endpoint.
        ''' </summary>
        Public Overrides ReadOnly Property BehaviorType As Type
            Get
                Return GetType(XmlHeadersBehavior)
            End Get
        End Property

        Protected Overrides Function CreateBehavior() As Object
            Return New XmlHeadersBehavior
        End Function

        Public Sub ApplyClientBehavior(ByVal endpoint As ServiceEndpoint, ByVal clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
            For Each lOperation As ClientOperation In clientRuntime.Operations
                ' Matches the runtime operation to its description by name, which supplies the
                ' header members and their reflection info.
                lOperation.Formatter = New XmlHeadersFormatter(lOperation.Formatter, endpoint.Contract.Operations.Find(lOperation.Name))
            Next
        End Sub

        ''' <summary>
        ''' The remaining interface members do nothing, so the service side and the binding keep
        ''' their default handling.
        ''' </summary>
        Public Sub AddBindingParameters(ByVal endpoint As ServiceEndpoint, ByVal bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
        End Sub

        Public Sub ApplyDispatchBehavior(ByVal endpoint As ServiceEndpoint, ByVal endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
        End Sub

        Public Sub Validate(ByVal endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
        End Sub
    End Class

    Friend Class XmlHeadersFormatter
        Implements IClientMessageFormatter

        Private ReadOnly m_Inner As IClientMessageFormatter
        Private ReadOnly m_Request As MessageDescription
        Private ReadOnly m_Reply As MessageDescription

        Public Sub New(ByVal pInner As IClientMessageFormatter, ByVal pOperation As OperationDescription)
            m_Inner = pInner
            ' The Input message is taken as the request and any other direction as the reply; with
            ' no output message, m_Reply stays Nothing.
            For Each lMessage As MessageDescription In pOperation.Messages
                If lMessage.Direction = MessageDirection.Input Then m_Request = lMessage Else m_Reply = lMessage
            Next
        End Sub

        Public Function SerializeRequest(ByVal messageVersion As MessageVersion, ByVal parameters() As Object) As Message Implements IClientMessageFormatter.SerializeRequest
            Dim lMessage As Message = m_Inner.SerializeRequest(messageVersion, parameters)
            ' Only headers the inner formatter already wrote are replaced, so a header it left out
            ' stays absent.
            For Each lHeader As MessageHeaderDescription In m_Request.Headers
                Dim lIndex As Integer = lMessage.Headers.FindHeader(lHeader.Name, lHeader.Namespace)
                If lIndex >= 0 Then
                    ' Removing first leaves one copy; the new header goes to the end of the
                    ' collection, so header order can change.
                    lMessage.Headers.RemoveAt(lIndex)
                    ' parameters(0) is read as the message contract instance that holds every
                    ' header member.
                    lMessage.Headers.Add(New XmlHeader(Serializer(lHeader), GetValue(lHeader.MemberInfo, parameters(0))))
                End If
            Next
            Return lMessage
        End Function

        Public Function DeserializeReply(ByVal message As Message, ByVal parameters() As Object) As Object Implements IClientMessageFormatter.DeserializeReply
            Dim lReply As Object = m_Inner.DeserializeReply(message, parameters)
            For Each lHeader As MessageHeaderDescription In m_Reply.Headers
                Dim lIndex As Integer = message.Headers.FindHeader(lHeader.Name, lHeader.Namespace)
                If lIndex < 0 Then Continue For
                ' A members mapping deserializes to an Object array with one slot per member; slot
                ' 0 is this header's value.
                SetValue(lHeader.MemberInfo, lReply, DirectCast(Serializer(lHeader).Deserialize(message.Headers.GetReaderAtHeader(lIndex)), Object())(0))
            Next
            Return lReply
        End Function

        ''' <summary>The header as one element named after it, with the member's XmlSerializer attributes.</summary>
        Private Shared Function Serializer(ByVal pHeader As MessageHeaderDescription) As XmlSerializer
            ' Copying the member's own attributes lets an XmlElement or similar attribute on the
            ' contract member control the element's name and type.
            Dim lMember As New XmlReflectionMember With {.MemberName = pHeader.Name, .MemberType = pHeader.Type,
                                                         .XmlAttributes = New XmlAttributes(pHeader.MemberInfo)}
            ' With no wrapper element, the single member is written as the top-level element in
            ' the header's namespace.
            Dim lMapping As XmlMembersMapping = New XmlReflectionImporter().ImportMembersMapping(pHeader.Name, pHeader.Namespace, {lMember}, False)
            Return XmlSerializer.FromMappings({lMapping})(0)
        End Function

        Private Shared Function GetValue(ByVal pMember As MemberInfo, ByVal pContract As Object) As Object
            ' Any member that is not a field is cast as a property, so another MemberInfo kind
            ' raises an InvalidCastException.
            If TypeOf pMember Is FieldInfo Then Return DirectCast(pMember, FieldInfo).GetValue(pContract)
            Return DirectCast(pMember, PropertyInfo).GetValue(pContract, Nothing)
        End Function

        Private Shared Sub SetValue(ByVal pMember As MemberInfo, ByVal pContract As Object, ByVal pValue As Object)
            If TypeOf pMember Is FieldInfo Then
                DirectCast(pMember, FieldInfo).SetValue(pContract, pValue)
            Else
                DirectCast(pMember, PropertyInfo).SetValue(pContract, pValue, Nothing)
            End If
        End Sub

        ''' <summary>A header written as the XmlSerializer writes its element.</summary>
        Private Class XmlHeader
            Inherits MessageHeader

            Private ReadOnly m_Element As XmlElement

            Public Sub New(ByVal pSerializer As XmlSerializer, ByVal pValue As Object)
                Dim lDocument As New XmlDocument
                ' The navigator's writer builds nodes straight into lDocument, and they are
                ' complete once the Using block disposes it.
                Using lWriter As XmlWriter = lDocument.CreateNavigator().AppendChild()
                    ' The value is wrapped in a one-element array to match the one-member mapping.
                    pSerializer.Serialize(lWriter, New Object() {pValue})
                End Using
                m_Element = lDocument.DocumentElement
            End Sub

            Public Overrides ReadOnly Property Name As String
                Get
                    ' Name and namespace come from the written element, so any renaming by the
                    ' member's attributes shows up in the header.
                    Return m_Element.LocalName
                End Get
            End Property

            Public Overrides ReadOnly Property [Namespace] As String
                Get
                    Return m_Element.NamespaceURI
                End Get
            End Property

            Protected Overrides Sub OnWriteHeaderContents(ByVal writer As XmlDictionaryWriter, ByVal messageVersion As MessageVersion)
                ' The base class writes the header's start element from Name and Namespace, so
                ' only the element's child nodes are copied here.
                m_Element.WriteContentTo(writer)
            End Sub
        End Class
    End Class
End Namespace
