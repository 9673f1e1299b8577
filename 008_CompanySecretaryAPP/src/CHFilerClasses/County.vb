' Checks an optional county and returns True when it is invalid. An empty value passes; otherwise
' it must pass the general name/address string check and be at most 50 characters.
Namespace CHFilerClasses
    Public Class County

        Public Shared Function Validate( _
         ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
         ByVal DescIn As String, _
         ByVal CountyIn As String) As Boolean

            Dim bolReturn As Boolean = False

            If String.IsNullOrEmpty(CountyIn) Then
                'If the string is empty then we have a problem
                Return False
            End If

            ' The method returns straight after a character failure, so no length error is added
            ' for the same value.
            If General.nameAddressString.Validate(ErrList, CountyIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            'Max length of 'Name' is 50 chars.
            Dim maxLen As Integer = 50
            ' For example, a 60-character county that passed the character check gets its result
            ' from MaxTest alone, because bolReturn is still False here.
            If General.Helpers.MaxTest(ErrList, CountyIn, DescIn, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
