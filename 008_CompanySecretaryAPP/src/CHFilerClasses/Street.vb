' Checks an optional street and returns True when it is invalid. An empty value passes; otherwise
' it must pass the general name/address string check and be at most 50 characters.
Namespace CHFilerClasses
    Public Class Street
        Public Shared Function Validate( _
          ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
          ByVal DescIn As String, ByVal StreetIn As String) As Boolean

            Dim bolReturn As Boolean = False

            ' An empty street adds no error and counts as valid.
            If String.IsNullOrEmpty(StreetIn) Then
                'If the string is empty then we have a problem
                Return False
            End If

            If General.nameAddressString.Validate(ErrList, StreetIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            'Max length of 'Name' is 50 chars.
            Dim maxLen As Integer = 50
            ' bolReturn is still False here, so MaxTest alone decides the result.
            If General.Helpers.MaxTest(ErrList, StreetIn, DescIn, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
