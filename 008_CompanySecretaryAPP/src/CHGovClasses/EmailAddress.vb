' Validates a sender email address with a pattern and then with a length cap, adding any failure
' to the shared error list and returning True when it finds one.
Namespace CHGovClasses
    Public Class EmailAddress

        '<xs:element name="EmailAddress" minOccurs="0">
        '<xs:simpleType>
        '<xs:restriction base="AddressType">
        '<xs:whiteSpace value="collapse"/>
        '<xs:minLength value="7"/>
        '<xs:maxLength value="129"/>
        '</xs:restriction>
        '</xs:simpleType>
        '</xs:element>

        Public Shared Function Validate(ByRef ErrListIn As List(Of CompanySecretary_APP.General.CompSec_Errors), ByVal StringIn As String) As Boolean

            Dim Err As Boolean = False

            Dim objRegExp As System.Text.RegularExpressions.Regex
            objRegExp = New System.Text.RegularExpressions.Regex("^(?=.{7,}$)[A-Za-z0-9\.\-_]{1,64}@[A-Za-z0-9\.\-_]{1,64}$")

            If objRegExp.Match(StringIn).Success = False Then
                Err = True
                ErrListIn.Add(New General.CompSec_Errors With {.ErrMessage = StringIn & " Incorrect email address format for this field", .ErrNo = "1007", .ErrSource = "CHGovClasses.EmailAddress.Validate.Regex"})
                Return Err
            End If

            '129 = max length
            Dim MaxLength As Integer = 129
            ' A regex failure has already returned, so this runs only for a matching address,
            ' which is at most 64 + 1 + 64 = 129 characters.
            If CompanySecretary_APP.General.Helpers.MaxTest(ErrListIn, StringIn, "Email Address", MaxLength) Then Err = True

            Return Err

        End Function

    End Class
End Namespace
