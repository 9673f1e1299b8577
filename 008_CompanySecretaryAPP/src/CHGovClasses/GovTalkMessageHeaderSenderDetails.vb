Imports System.Xml.Serialization

Namespace CHGovClasses
    ''' <summary>
    ''' The sender part of the header: an optional e-mail address, the IDAuthentication block and an
    ''' optional certificate. Create_XML never sets X509Certificate, so it stays Nothing and is left
    ''' out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageHeaderSenderDetails

        Private iDAuthenticationField As IDAuthentication

        Private x509CertificateField As Byte()

        Private emailAddressField As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Always returns Me, even when errors were found. Callers must check AnyBatchErrorsIn, not
        ''' the return value.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByRef AnyBatchErrorsIn As Boolean, ByVal SenderIDIn As String, ByVal PasswordIn As String) As GovTalkMessageHeaderSenderDetails

            Dim AnyErrors As Boolean = False

            ' The e-mail is optional in the schema. An empty or missing setting skips both the
            ' validation and the element.
            Dim EmailAddress As String = General.CustomerGlobal.EmailAddress
            If String.IsNullOrEmpty(EmailAddress) = False Then
                AnyErrors = CHGovClasses.EmailAddress.Validate(ErrListIn, EmailAddress)
                If AnyErrors Then AnyBatchErrorsIn = True
            End If

            Dim idauth As New IDAuthentication
            ' Reset so that only the IDAuthentication result drives the next check. The e-mail
            ' result has already reached AnyBatchErrorsIn.
            AnyErrors = False
            Me.IDAuthentication = idauth.Create_XML(ErrListIn, AnyErrors, SenderIDIn, PasswordIn)
            If AnyErrors Then AnyBatchErrorsIn = True

            ' Stored whether or not it passed validation. A failure is reported only through
            ' ErrListIn and the flag.
            If String.IsNullOrEmpty(EmailAddress) = False Then Me.EmailAddress = EmailAddress

            Return Me

        End Function

        Public Property IDAuthentication() As IDAuthentication
            Get
                Return Me.iDAuthenticationField
            End Get
            Set(ByVal value As IDAuthentication)
                Me.iDAuthenticationField = value
            End Set
        End Property

        ''' <summary>
        ''' The bytes are written as base64 text.
        ''' </summary>
        <XmlElement(DataType:="base64Binary")> _
        Public Property X509Certificate() As Byte()
            Get
                Return Me.x509CertificateField
            End Get
            Set(ByVal value As Byte())
                Me.x509CertificateField = value
            End Set
        End Property

        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set(ByVal value As String)
                Me.emailAddressField = value
            End Set
        End Property
    End Class
End Namespace
'<xs:complexType name="SenderDetailsType">
'<xs:sequence>
'<xs:element name="EmailAddress" minOccurs="0">
'<xs:simpleType>
'<xs:restriction base="AddressType">
'<xs:whiteSpace value="collapse" />
'<xs:minLength value="7" />
'<xs:maxLength value="129" />
'</xs:restriction>
'</xs:simpleType>
'</xs:element>
'<xs:element name="IDAuthentication">
'<xs:complexType>
'<xs:sequence>
'<xs:element name="SenderID" minOccurs="0">
'<xs:simpleType>
'<xs:restriction base="TokenType">
'<xs:whiteSpace value="collapse" />
'<xs:maxLength value="32" />
'</xs:restriction>
'</xs:simpleType>
'</xs:element>
'<xs:element maxOccurs="unbounded" name="Authentication">
'<xs:complexType>
'<xs:sequence>
'<xs:element name="Method" minOccurs="0">
'<xs:simpleType>
'<xs:restriction base="TokenType">
'<xs:whiteSpace value="collapse" />
'<xs:minLength value="5" />
'</xs:restriction>
'</xs:simpleType>
'</xs:element>
'<xs:element name="Role" minOccurs="0">
'<xs:simpleType>
'<xs:restriction base="TokenType">
'<xs:whiteSpace value="collapse" />
'<xs:maxLength value="32" />
'</xs:restriction>
'</xs:simpleType>
'</xs:element>
'<xs:element name="Value">
'<xs:simpleType>
'<xs:restriction base="TokenType">
'<xs:whiteSpace value="collapse" />
'<xs:minLength value="4" />
'<xs:maxLength value="64" />
'</xs:restriction>
'</xs:simpleType>
'</xs:element>
'</xs:sequence>
'</xs:complexType>
'</xs:element>
'</xs:sequence>
'</xs:complexType>
'</xs:element>
'<xs:element minOccurs="0" name="X509Certificate" type="xs:base64Binary" />
'</xs:sequence>
'</xs:complexType>
