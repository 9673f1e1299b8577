Namespace CHFilerClasses
    Public Class Thoroughfare
        ''' <summary>
        ''' Check Thoroughfare is a valid TEXTO4 (string) (1-50)
        ''' </summary>
        ''' <param name="ErrList"></param>
        ''' <param name="DescIn"></param>
        ''' <param name="ThoroughfareIn"></param>
        ''' <returns>nameAddressString.Validate</returns>
        ''' <remarks>Check Thoroughfare is a valid TEXTO4 (string) (1-50)</remarks>
        Public Shared Function Validate( _
        ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
        ByVal DescIn As String, _
        ByVal ThoroughfareIn As String) As Boolean

            Dim bolReturn As Boolean = False

            If String.IsNullOrEmpty(ThoroughfareIn) Then
                'If the string is empty then we have a problem
                Return False
            End If

            If General.nameAddressString.Validate(ErrList, ThoroughfareIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            'Max length of 'Name' is 50 chars.
            Dim maxLen As Integer = 50
            If General.Helpers.MaxTest(ErrList, ThoroughfareIn, DescIn, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class

End Namespace
