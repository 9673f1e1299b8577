' Checks a foreign-country text against a fixed character set. On failure it adds a CompSec_Errors
' entry with number 2001 to ErrList. It returns True when an error was found, so callers treat the
' result as a failure flag.
Namespace General
Public Class CountryForeignString
    Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal StringNameIn As String) As Boolean
        Dim ErrFound As Boolean = False
        ' The class ends in *, so an empty string matches and passes. Enforcing a non-empty value
        ' is left to the caller.
        Dim r As New System.Text.RegularExpressions.Regex("^[-,.:; 0-9A-Z&@$£¥€'""«»‘’""?!/\\()\[\]{}<>*=#%+a-zÀ-ÖØ-ſƒǺ-ǿẀ-ẅỲỳ]*$")
        If r.Match(StringIn).Success Then
            ErrFound = False
        Else
            ErrFound = True
            Dim Err1 As CompSec_Errors = New CompSec_Errors
            Err1.ErrMessage = StringNameIn & " does not match the exact sequence of characters that are acceptable for this field"
            Err1.ErrNo = "2001"
            Err1.ErrSource = "nameAddressForeignString.Validate"
            ErrList.Add(Err1)
        End If
        Return ErrFound
    End Function
End Class
End Namespace
