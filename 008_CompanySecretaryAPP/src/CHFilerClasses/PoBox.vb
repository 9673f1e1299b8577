Namespace CHFilerClasses
    Public Class PoBox

        ''' <summary>
        ''' Optional: Nothing or empty passes with no error. Otherwise nameAddressString, then at
        ''' most 10 characters.
        ''' </summary>
        Public Shared Function Validate( _
    ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
    ByVal DescIn As String, _
    ByVal PoBoxIn As String) As Boolean

            Dim bolReturn As Boolean = False

            If String.IsNullOrEmpty(PoBoxIn) Then
                'If the string is empty then we have a problem

                Return False
            End If

            If General.nameAddressString.Validate(ErrList, PoBoxIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            'Max length of 'PO Box' is 10 chars.
            Dim maxLen As Integer = 10
            If General.Helpers.MaxTest(ErrList, PoBoxIn, DescIn, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class

End Namespace
