Namespace CHFilerClasses
    Public Class CompanyRegNumber

        ''' <summary>
        ''' Check Company Registration Number is a valid string of 8 characters
        ''' </summary>
        ''' <param name="ErrList"></param>
        ''' <param name="CompanyNumberIn"></param>
        ''' <returns>True if the number is not valid</returns>
        ''' <remarks>Must be 8 characters from A-Z and 0-9</remarks>
        Public Shared Function Validate( _
        ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
        ByVal CompanyNumberIn As String) As Boolean

            Dim bolReturn As Boolean = False

            Dim bolCompanyNumberMaxMinError As Boolean = False
            Dim MinLen As Integer = 8
            Dim maxLen As Integer = 8

            ' The exact length of 8 is tested on the raw input, before whitespace collapsing, so
            ' spaces count towards it.
            bolCompanyNumberMaxMinError = CompanySecretary_APP.General.Helpers.MinMaxTest(ErrList, CompanyNumberIn, "Company Number", MinLen, maxLen)

            If bolCompanyNumberMaxMinError Then

                bolReturn = True
                Return bolReturn
            Else
                ' Input must be 8 alphanumeric characters
                CompanyNumberIn = CompanySecretary_APP.General.Helpers.WhitespaceCollapse(CompanyNumberIn)
                ' Uppercase only: "AB123456" passes, "ab123456" fails. If collapsing shortened the
                ' value below 8 characters, no 8-character match can be found.
                Dim regexName As New Text.RegularExpressions.Regex("[A-Z0-9]{8,8}")
                If Not regexName.Match(CompanyNumberIn).Success Then

                    bolCompanyNumberMaxMinError = True
                    ErrList.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrMessage = CompanyNumberIn & " Invalid Character ", .ErrNo = "1005", .ErrSource = "CompanyRegNumber.Validate"})
                End If

                ' A failed pattern match returns True after adding error 1005.
                If bolCompanyNumberMaxMinError Then If Not bolReturn Then Return True
                Return bolReturn
            End If
        End Function
    End Class
End Namespace
