' Checks an optional postcode and returns True when it is invalid. An empty value passes;
' otherwise it must pass the general name/address string check and be at most 15 characters.
Namespace CHFilerClasses
    Public Class Postcode

        Public Shared Function Validate( _
         ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
         ByVal DescIn As String, _
         ByVal PostcodeIn As String) As Boolean

            Dim bolReturn As Boolean = False

            ' An empty postcode adds no error and counts as valid.
            If String.IsNullOrEmpty(PostcodeIn) Then
                'If the string is empty then we have a problem
                Return False
            End If

            If General.nameAddressString.Validate(ErrList, PostcodeIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            'Max length of 'Postcode' is 15 chars.
            Dim maxLen As Integer = 15
            ' For example, a 16-character postcode that passed the character check fails here, and
            ' MaxTest decides the result.
            If General.Helpers.MaxTest(ErrList, PostcodeIn, DescIn, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
