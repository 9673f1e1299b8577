' Builds one Authentication entry, with the method taken from the global settings, the password as
' its value, and no role. Create_XML performs no checks of its own.
Imports System.Xml.Serialization


Namespace CHGovClasses

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class IDAuthenticationAuthentication

        Private methodField As IDAuthenticationAuthenticationMethod

        Private roleField As String

        Private itemField As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Function Create_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByRef AnyErrorsIn As Boolean, ByVal PasswordIn As String) As IDAuthenticationAuthentication

            ' Cleared because nothing here flags an error, so the caller's check after this call
            ' never sees True from it.
            AnyErrorsIn = False
            ' The method comes from the shared CustomerGlobal settings, so entries built under the
            ' same settings share one method.
            Me.Method = General.CustomerGlobal.Authentication_method
            ' Stored as given, with no trimming or length check, and serialized as the Value
            ' element.
            Me.Item = PasswordIn

            Return Me

        End Function

        Public Property Method() As IDAuthenticationAuthenticationMethod
            Get
                Return Me.methodField
            End Get
            Set(ByVal value As IDAuthenticationAuthenticationMethod)
                Me.methodField = value
            End Set
        End Property

        ''' <summary>
        ''' Create_XML never sets this, so the Role element is omitted.
        ''' </summary>
        Public Property Role() As String
            Get
                Return Me.roleField
            End Get
            Set(ByVal value As String)
                Me.roleField = value
            End Set
        End Property

        <XmlElement("Value")> _
        Public Property Item() As String
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As String)
                Me.itemField = value
            End Set
        End Property
    End Class

End Namespace
