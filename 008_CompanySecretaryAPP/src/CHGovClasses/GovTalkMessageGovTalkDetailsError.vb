' Holds one GovTalk error entry for XmlSerializer: who raised it, its number, type, text lines and
' locations. It is an item of the GovTalkErrors array in GovTalkDetails.
Imports System.Xml.Serialization

Namespace CHGovClasses
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageGovTalkDetailsError

        Private raisedByField As String

        Private numberField As String

        Private typeField As GovTalkMessageGovTalkDetailsErrorType

        Private textField() As String

        Private locationField() As String

        Public Property RaisedBy() As String
            Get
                Return Me.raisedByField
            End Get
            Set(ByVal value As String)
                Me.raisedByField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a string while its XML schema type is xs:integer, so the number's text is
        ''' carried without a fixed-size integer type.
        ''' </summary>
        <XmlElement(DataType:="integer")> _
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set(ByVal value As String)
                Me.numberField = value
            End Set
        End Property

        Public Property Type() As GovTalkMessageGovTalkDetailsErrorType
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As GovTalkMessageGovTalkDetailsErrorType)
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array writes one Text element per entry directly inside the error, with
        ''' no wrapper element; a Nothing array writes none.
        ''' </summary>
        <XmlElement("Text")> _
        Public Property Text() As String()
            Get
                Return Me.textField
            End Get
            Set(ByVal value As String())
                Me.textField = value
            End Set
        End Property

        ''' <summary>
        ''' Same layout as Text: each entry becomes a sibling Location element.
        ''' </summary>
        <XmlElement("Location")> _
        Public Property Location() As String()
            Get
                Return Me.locationField
            End Get
            Set(ByVal value As String())
                Me.locationField = value
            End Set
        End Property
    End Class
End Namespace
