' Checks an amalgamated name and returns True when it is invalid. Each failure adds one entry to
' the shared error list. Invalid means it is null or empty, fails the general non-empty string
' check, or is longer than 50 characters.
Namespace CHFilerClasses
    Public Class AmalgamatedName
        Public Shared Function Validate( _
        ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
        ByVal DescIn As String, ByVal AmalgamatedNameIn As String) As Boolean

            Dim bolReturn As Boolean = False
            ' A null value and an empty string both fail here. The description and the message are
            ' joined with a line break.
            If String.IsNullOrEmpty(AmalgamatedNameIn) Then
                'If the string is empty then we have a problem
                ErrList.Add(New General.CompSec_Errors() With {.ErrMessage = DescIn & vbCrLf & " Amalgamated Name cannot be empty ", .ErrNo = 9999})
                bolReturn = True
                Return bolReturn
            Else
                ' This check returns as soon as it fails, so a value that fails it never also gets
                ' a length error.
                If General.nonEmptyString.Validate(ErrList, AmalgamatedNameIn, DescIn) Then
                    bolReturn = True
                    Return bolReturn
                End If

                Dim maxLen As Integer
                maxLen = 50 'Max length of 'name'
                ' bolReturn is still False when this line is reached, so the result is simply what
                ' MaxTest returns.
                If General.Helpers.MaxTest(ErrList, AmalgamatedNameIn, DescIn, maxLen) Then If Not bolReturn = True Then bolReturn = True
                Return bolReturn
            End If

        End Function
    End Class
End Namespace
