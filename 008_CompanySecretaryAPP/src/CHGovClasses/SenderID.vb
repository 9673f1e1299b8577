Namespace CHGovClasses
    ''' <summary>
    ''' The schema copy above covers the whole SenderDetails type. SenderID allows at most 32
    ''' collapsed characters.
    ''' </summary>
    Public Class SenderID
        '<xs:complexType name="SenderDetailsType">
        '<xs:sequence>
        '<xs:element name="EmailAddress" minOccurs="0">
        '<xs:simpleType>
        '<xs:restriction base="AddressType">
        '<xs:whiteSpace value="collapse"/>
        '<xs:minLength value="7"/>
        '<xs:maxLength value="129"/>
        '</xs:restriction>
        '</xs:simpleType>
        '</xs:element>
        '<xs:element name="IDAuthentication">
        '<xs:complexType>
        '<xs:sequence>
        '<xs:element name="SenderID" minOccurs="0">
        '<xs:simpleType>
        '<xs:restriction base="TokenType">
        '<xs:whiteSpace value="collapse"/>
        '<xs:maxLength value="32"/>
        '</xs:restriction>
        '</xs:simpleType>
        '</xs:element>
        '<xs:element maxOccurs="unbounded" name="Authentication">
        '<xs:complexType>
        '<xs:sequence>
        '<xs:element name="Method" minOccurs="0">
        '<xs:simpleType>
        '<xs:restriction base="TokenType">
        '<xs:whiteSpace value="collapse"/>
        '<xs:minLength value="5"/>
        '</xs:restriction>
        '</xs:simpleType>
        '</xs:element>
        '<xs:element name="Role" minOccurs="0">
        '<xs:simpleType>
        '<xs:restriction base="TokenType">
        '<xs:whiteSpace value="collapse"/>
        '<xs:maxLength value="32"/>
        '</xs:restriction>
        '</xs:simpleType>
        '</xs:element>
        '<xs:element name="Value">
        '<xs:simpleType>
        '<xs:restriction base="TokenType">
        '<xs:whiteSpace value="collapse"/>
        '<xs:minLength value="4"/>
        '<xs:maxLength value="64"/>
        '</xs:restriction>
        '</xs:simpleType>
        '</xs:element>
        '</xs:sequence>
        '</xs:complexType>
        '</xs:element>
        '</xs:sequence>
        '</xs:complexType>
        '</xs:element>
        '<xs:element minOccurs="0" name="X509Certificate" type="xs:base64Binary"/>
        '</xs:sequence>
        '</xs:complexType>

        Public Shared Function Validate(ByRef ErrListIn As List(Of CompanySecretary_APP.General.CompSec_Errors), ByVal FieldNameIn As String) As Boolean


            ' Accepts every value. No error is added and callers always get False, so a SenderID
            ' never sets the batch error flag.
            Return False

        End Function

    End Class
End Namespace
