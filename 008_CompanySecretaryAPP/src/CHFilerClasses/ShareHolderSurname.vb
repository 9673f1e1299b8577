Namespace CHFilerClasses
    '''<summary>
    ''' Check that the Shareholder Surname exists
    ''' Check that the Shareholder Surname is a string between 1 and 160 characters in length.
    '''</summary>
    Public Class ShareHolderSurname

        ''' <summary>
        ''' ByRef: a non-empty surname is handed back to the caller whitespace-collapsed. Must be 1
        ''' to 160 characters after collapsing.
        ''' </summary>
        Public Shared Function Validate( _
        ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
        ByVal DescIn As String, _
        ByRef ShareHolderSurnameIn As String) As Boolean


            Dim bolReturn As Boolean = False

            If String.IsNullOrEmpty(ShareHolderSurnameIn) Then
                'If the string is empty then we have a problem
                ErrList.Add(New General.CompSec_Errors() With {.ErrMessage = DescIn & vbCrLf & " ShareHolder Surname cannot be empty ", .ErrNo = 9999, .ErrSource = "Validate Surname"})
                bolReturn = True
                Return bolReturn
            End If

            ' Collapsing runs before the character and length checks, so runs of spaces do not
            ' count towards the 160 limit.
            ShareHolderSurnameIn = CompanySecretary_APP.General.Helpers.WhitespaceCollapse(ShareHolderSurnameIn)

            If General.nonEmptyNameAddressString.Validate( _
               ErrList, ShareHolderSurnameIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If


            Dim MinLen As Integer = 1
            Dim maxLen As Integer = 160


            If General.Helpers.MinMaxTest(ErrList, ShareHolderSurnameIn, DescIn, MinLen, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
