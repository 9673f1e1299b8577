' Validates a transaction ID against an uppercase hexadecimal pattern and a 32-character cap, and
' gives access to the ID kept in the global settings.
Namespace CHGovClasses
    Public Class TransactionID
        Public Shared Function Validate(ByRef ErrListIn As List(Of CompanySecretary_APP.General.CompSec_Errors), ByVal StringIn As String) As Boolean

            Dim Err As Boolean = False

            Dim objRegExp As System.Text.RegularExpressions.Regex
            ' Accepts up to 32 uppercase hex digits, and lowercase fails, so 1A2B passes and 1a2b
            ' does not; an empty string also matches.
            objRegExp = New System.Text.RegularExpressions.Regex("^[0-9A-F]{0,32}$")

            If objRegExp.Match(StringIn).Success = False Then
                Err = True
                ErrListIn.Add(New General.CompSec_Errors With {.ErrMessage = StringIn & " does not match the exact sequence of characters that are acceptable for this field", .ErrNo = "2004", .ErrSource = "CHGovClasses.TransactionID.Validate.Regex"})
                Return Err
            End If

            '32 = max length
            Dim MaxLength As Integer = 32
            If CompanySecretary_APP.General.Helpers.MaxTest(ErrListIn, StringIn, "TransactionID", MaxLength) Then Err = True

            Return Err

        End Function

        Public Shared Function GetTransactionId() As String
            ' Assigning to the function name sets its return value.
            GetTransactionId = General.CustomerGlobal.TransactionID
        End Function
    End Class
End Namespace
