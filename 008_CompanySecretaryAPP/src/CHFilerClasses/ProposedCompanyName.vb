' Checks a proposed company name with the company-name string rules and then a length of 3 to 160
' characters. It returns True on the first failure.
Namespace CHFilerClasses
    Public Class ProposedCompanyName

        Public Shared Function Validate( _
        ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
        ByVal ProposedCompanyNameIn As String) As Boolean

            Dim bolReturn As Boolean = False

            ' No null or empty check comes first, so companyNameString.Validate receives the raw
            ' value.
            If General.companyNameString.Validate(ErrList, ProposedCompanyNameIn, "Proposed Company Name") Then
                bolReturn = True
                Return bolReturn
            End If

            'Minimum length of 'Company Name' is 3 chars.
            Dim MinLen As Integer = 3
            'Max length of 'Company Name' is 160 chars.
            Dim maxLen As Integer = 160
            ' For example, a two-character name that passes the string check fails here against
            ' MinLen 3.
            If General.Helpers.MinMaxTest(ErrList, ProposedCompanyNameIn, "Proposed Company Name", MinLen, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
