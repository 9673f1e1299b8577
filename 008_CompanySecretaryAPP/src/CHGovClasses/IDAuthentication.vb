' Builds the IDAuthentication block of the sender details: an optional sender ID plus one
' Authentication entry built from the password. Errors go to the shared list, and AnyBatchErrorsIn
' is only ever raised, never cleared.
Imports System.Xml.Serialization

Namespace CHGovClasses
    ''' <summary>
    ''' XmlRoot lets this type also be serialized on its own as a document root in the envelope
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.govtalk.gov.uk/CM/envelope", IsNullable:=False)> _
    Public Class IDAuthentication

        Private senderIDField As String

        Private authenticationField() As IDAuthenticationAuthentication

        Public Sub New()
            MyBase.New()
        End Sub

        Public Function Create_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByRef AnyBatchErrorsIn As Boolean, ByVal SenderIDIn As String, ByVal PasswordIn As String) As IDAuthentication

            Dim AnyErrors As Boolean = False

            ' A null or empty sender ID is neither validated nor stored, so the SenderID element
            ' is simply omitted.
            If String.IsNullOrEmpty(SenderIDIn) = False Then
                AnyErrors = CHGovClasses.SenderID.Validate(ErrListIn, SenderIDIn)
                If AnyErrors Then AnyBatchErrorsIn = True
            End If

            Dim auth As New IDAuthenticationAuthentication
            ' Reset so the check below sees only the Authentication result, not the sender ID
            ' result already folded into AnyBatchErrorsIn.
            AnyErrors = False
            ' A one-item array; XmlElement makes each item a repeated Authentication element with
            ' no wrapper.
            Me.Authentication = {auth.Create_XML(ErrListIn, AnyErrors, PasswordIn)}
            If AnyErrors Then AnyBatchErrorsIn = True

            If String.IsNullOrEmpty(SenderIDIn) = False Then Me.SenderID = SenderIDIn

            Return Me

        End Function

        Public Property SenderID() As String
            Get
                Return Me.senderIDField
            End Get
            Set(ByVal value As String)
                Me.senderIDField = value
            End Set
        End Property

        <XmlElement("Authentication")> _
        Public Property Authentication() As IDAuthenticationAuthentication()
            Get
                Return Me.authenticationField
            End Get
            Set(ByVal value As IDAuthenticationAuthentication())
                Me.authenticationField = value
            End Set
        End Property
    End Class

End Namespace
