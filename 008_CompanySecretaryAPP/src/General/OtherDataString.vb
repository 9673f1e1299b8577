' Validates free-text data against a character set that includes selected accented letters. On
' failure it adds error 2002 to ErrList. It returns True when an error was recorded.
Namespace General
Public Class otherDataString
    Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal StringNameIn As String) As Boolean
        Dim ErrFound As Boolean = False
        ' Every character class here is starred, so an empty string matches. A caller that needs a
        ' value must test length separately.
        Dim r As New System.Text.RegularExpressions.Regex("^[-,.:; 0-9A-Z&@$£¥€'""«»‘’""=""?!/\\()\[\]{}<>*=#%+a-zà-âäè-ïò-ôöù-üÀ-ÂÄÈ-ÏÒ-ÔÖÙ-ÜŴ-ŷ]*$")
        If r.Match(StringIn).Success Then
            ErrFound = False
        Else
            ErrFound = True
            Dim Err1 As CompSec_Errors = New CompSec_Errors
            Err1.ErrMessage = StringNameIn & " does not match the exact sequence of characters that are acceptable for this field"
            Err1.ErrNo = "2002"
            Err1.ErrSource = "otherDataString.validate"
            ErrList.Add(Err1)
        End If
        Return ErrFound
    End Function
End Class
End Namespace
