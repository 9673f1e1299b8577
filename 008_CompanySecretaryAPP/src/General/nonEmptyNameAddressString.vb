Namespace General
Public Class nonEmptyNameAddressString
    ''' <summary>
    ''' Returns True when an error was found. The checks run in order: character set, then minimum
    ''' length, then empty string. The first failure ends the call, so later checks add nothing to
    ''' ErrList after an earlier one fails.
    ''' </summary>
    Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal StringNameIn As String) As Boolean
        Dim errFound As Boolean = False
        If nameAddressString.Validate(ErrList, StringIn, StringNameIn) Then
            errFound = True
            Return errFound
        Else
            'UNLESS blank
            '(the minimum length for blank is 1 whitespace — if the element is not equal to blank, then you need "length >= 1"
            If Helpers.MinTest(ErrList, StringIn, StringNameIn, 1) Then
                errFound = True
                Return errFound
            Else
                If Helpers.EmptyStringTest(ErrList, StringIn, StringNameIn) Then
                    errFound = True
                    Return errFound
                Else
                    Return errFound
                End If
            End If
        End If

    End Function
End Class
End Namespace
