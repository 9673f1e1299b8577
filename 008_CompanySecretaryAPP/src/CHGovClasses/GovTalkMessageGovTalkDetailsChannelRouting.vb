' Holds one ChannelRouting element of a GovTalk envelope, mapped for XmlSerializer in the envelope
' namespace. Create_XML builds the Channel child through that type's own Create_XML, passing the
' shared error list and flag by reference. It returns this same instance for the caller to attach.
' ID is written as repeated elements when it is not Nothing, and TimestampSpecified decides
' whether Timestamp is written.
Imports System.Xml.Serialization

Namespace CHGovClasses
    ''' <summary>
    ''' One ChannelRouting entry: the sending software's channel, optional IDs and an optional
    ''' timestamp.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageGovTalkDetailsChannelRouting

        Private channelField As GovTalkMessageGovTalkDetailsChannelRoutingchannel

        Private idField() As GovTalkMessageGovTalkDetailsChannelRoutingID

        ''' <summary>
        ''' Create_XML never sets this, so it keeps Date's default of Date.MinValue; that value
        ''' would be written only if TimestampSpecified were set True without assigning a time.
        ''' </summary>
        Private timestampField As Date

        Private timestampFieldSpecified As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Only Channel is filled. ID stays Nothing and TimestampSpecified stays False, so neither
        ''' is written.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByRef AnyErrorsIn As Boolean) As GovTalkMessageGovTalkDetailsChannelRouting

            ' Reset so a True left over from an earlier call does not carry over; after the next
            ' call the flag holds whatever the channel step leaves in it.
            AnyErrorsIn = False
            Dim routing As New GovTalkMessageGovTalkDetailsChannelRoutingchannel
            ' The channel's Create_XML gets the same list and flag ByRef, so any errors it adds
            ' reach this method's caller.
            Me.Channel = routing.Create_XML(ErrListIn, AnyErrorsIn)

            Return Me

        End Function

        Public Property Channel() As GovTalkMessageGovTalkDetailsChannelRoutingchannel
            Get
                Return Me.channelField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsChannelRoutingchannel)
                Me.channelField = value
            End Set
        End Property

        ''' <summary>
        ''' No wrapper: each ID is a repeated element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ID")> _
        Public Property ID() As GovTalkMessageGovTalkDetailsChannelRoutingID()
            Get
                Return Me.idField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsChannelRoutingID())
                Me.idField = value
            End Set
        End Property

        Public Property Timestamp() As Date
            Get
                Return Me.timestampField
            End Get
            Set(ByVal value As Date)
                Me.timestampField = value
            End Set
        End Property

        ''' <summary>
        ''' Timestamp is written only when this is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TimestampSpecified() As Boolean
            Get
                Return Me.timestampFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.timestampFieldSpecified = value
            End Set
        End Property
    End Class
End Namespace
