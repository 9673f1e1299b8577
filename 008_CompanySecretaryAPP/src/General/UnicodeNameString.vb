' Accepts a name made only of Unicode letters, decimal digits, underscore, hyphen and round or
' curly brackets. Otherwise it logs error 2003 to ErrList. True means a failure.
Namespace General
Public Class UnicodeNameString
Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal StringNameIn As String) As Boolean
    Dim ErrFound As Boolean = False
    ' Spaces are not in the class, so "A B" fails, while an empty string passes.
    Dim r As New System.Text.RegularExpressions.Regex("^[\p{L}\p{Nd}_\-\(\)\{\}]*$") 'The complete list of code points that represent a name expressed in UNICODE notation:
    If r.Match(StringIn).Success Then
        ErrFound = False
    Else
        ErrFound = True
        Dim Err1 As CompSec_Errors = New CompSec_Errors
        Err1.ErrMessage = StringNameIn & " does not match the exact sequence of characters that are acceptable for this field"
        Err1.ErrNo = "2003"
        Err1.ErrSource = "otherDataString.validate"
        ErrList.Add(Err1)
    End If
    Return ErrFound
End Function
End Class
End Namespace
