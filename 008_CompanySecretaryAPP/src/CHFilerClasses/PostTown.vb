Namespace CHFilerClasses
    Public Class PostTown
        ''' <summary>
        ''' Check that the PostTown exists
        ''' Check that the PostTown is a string between 1 and 50 characters in length.
        ''' </summary>
        ''' <param name="ErrList"></param>
        ''' <param name="DescIn"></param>
        ''' <param name="PostTownIn"></param>
        ''' <remarks>General.nonEmptyNameAddressString.Validate(ErrList, PostTownIn, "DescIn")
        '''          General.Helpers.MinMaxTest(ErrList, PostTownIn, DescIn, MinLen, MaxLen)
        '''</remarks>
        Public Shared Function Validate( _
        ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
        ByVal DescIn As String, _
        ByRef PostTownIn As String) As Boolean

            Dim bolReturn As Boolean = False

            If String.IsNullOrEmpty(PostTownIn) Then
                'If the string is empty then we have a problem
                ErrList.Add(New General.CompSec_Errors() With {.ErrMessage = DescIn & vbCrLf & "PostTown cannot be empty ", .ErrNo = 9999, .ErrSource = "Validate PostTown"})
                bolReturn = True
                Return bolReturn
            End If

            PostTownIn = CompanySecretary_APP.General.Helpers.WhitespaceCollapse(PostTownIn)

            'Min length of 'PostTownIn' is 1 char.
            If General.nonEmptyNameAddressString.Validate(ErrList, PostTownIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            Dim MinLen As Integer = 1
            'Max length of 'PostTownIn' is 50 chars.
            Dim maxLen As Integer = 50
            If General.Helpers.MinMaxTest(ErrList, PostTownIn, DescIn, MinLen, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function
    End Class
End Namespace
