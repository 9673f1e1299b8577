Namespace General
Public Class nonEmptyString
    Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByRef StringIn As String, ByVal StringNameIn As String) As Boolean
        Dim errFound As Boolean = False
        ' StringIn is ByRef, so the value returned by WhitespaceCollapse replaces the caller's
        ' variable even when validation fails. The length and empty tests then check that replaced
        ' value.
        StringIn = Helpers.WhitespaceCollapse(StringIn)
        'UNLESS blank
        'the minimum length for blank is 1 whitespace — if the element is not equal to blank, then you need "length >= 1"
        If Helpers.MinTest(ErrList, StringIn, StringNameIn, 1) Then
            errFound = True
            Return errFound
        Else
            If Helpers.EmptyStringTest(ErrList, StringIn, StringNameIn) Then
                errFound = True
            End If
            Return errFound
        End If

    End Function
End Class
End Namespace
