Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace CHFilerClasses

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class ChangeAccountingReferenceDateFiveYearExtensionDetails

        Private extensionReasonField As ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason

        Private extensionAuthorisedCodeField As String

        Public Property ExtensionReason() As ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason
            Get
                Return Me.extensionReasonField
            End Get
            Set(ByVal value As ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason)
                Me.extensionReasonField = value
            End Set
        End Property

        Public Property ExtensionAuthorisedCode() As String
            Get
                Return Me.extensionAuthorisedCodeField
            End Get
            Set(ByVal value As String)
                Me.extensionAuthorisedCodeField = value
            End Set
        End Property
    End Class
End Namespace
