' Checks a required shareholder forename and returns True when it is invalid. The whitespace is
' collapsed first, and the collapsed text goes back to the caller. It must then pass the non-empty
' name/address string check and be 1 to 50 characters.
Namespace CHFilerClasses
    Public Class ShareHolderForename

        Public Shared Function Validate( _
        ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
        ByVal DescIn As String, _
        ByRef ShareHolderForenameIn As String) As Boolean


            Dim bolReturn As Boolean = False

            ' A null or empty value gets its own error before any collapsing is done.
            If String.IsNullOrEmpty(ShareHolderForenameIn) Then
                'If the string is empty then we have a problem
                ErrList.Add(New General.CompSec_Errors() With {.ErrMessage = DescIn & vbCrLf & " ShareHolder Forename cannot be empty ", .ErrNo = 9999, .ErrSource = "Validate Forename"})
                bolReturn = True
                Return bolReturn
            End If

            ' The parameter is ByRef, so the caller's variable receives the collapsed text even if
            ' a later check fails.
            ShareHolderForenameIn = CompanySecretary_APP.General.Helpers.WhitespaceCollapse(ShareHolderForenameIn)

            If General.nonEmptyNameAddressString.Validate( _
               ErrList, ShareHolderForenameIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            ' The length limits apply to the collapsed text, not the original.
            Dim MinLen As Integer = 1
            Dim maxLen As Integer = 50


            If General.Helpers.MinMaxTest(ErrList, ShareHolderForenameIn, DescIn, MinLen, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
