Namespace General
Public Class nonEmptyOtherDataString
    Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal StringNameIn As String) As Boolean
        Dim errFound As Boolean = False
        If StringIn Is Nothing Then StringIn = String.Empty
        ' otherDataString accepts "" because its pattern uses *. The minimum-length and
        ' empty-string tests below are what reject blank input here.
        If otherDataString.Validate(ErrList, StringIn, StringNameIn) Then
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
