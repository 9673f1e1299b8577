' Validates a required name or address field in two stages. Null or empty input gets a "needs to
' be completed" error. Any other text is matched against the allowed character set, and error 2001
' is logged on failure. The result is True whenever an error was recorded.
Namespace General
Public Class nameAddressString
    Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal StringNameIn As String) As Boolean
        Dim ErrFound As Boolean = False
        ' This check comes first, so the regex never receives Nothing and an empty value is
        ' reported as missing rather than as bad characters.
        If (String.IsNullOrEmpty(StringIn)) Then
            ErrFound = True
            Dim Err1 As CompSec_Errors = New CompSec_Errors
            With Err1
                .ErrMessage = "The " & StringNameIn & " needs to be completed before submitting to Companies House"
                .ErrNo = 999
                .ErrSource = "NameAddressString.Validate"
            End With
            ErrList.Add(Err1)
            ' It returns straight away, so empty input yields exactly one error and the
            ' character-set check is skipped.
            Return ErrFound
        Else
            Dim r As New System.Text.RegularExpressions.Regex("^[-,.:; 0-9A-Z&@$£¥€'""«»‘’""?!/\\()\[\]{}<>*=#%+a-zÀ-ÖØ-ſƒǺ-ǿẀ-ẅỲỳ]*$")
            If r.Match(StringIn).Success Then
                ErrFound = False
            Else
                ErrFound = True
                Dim Err1 As CompSec_Errors = New CompSec_Errors
                Err1.ErrMessage = StringNameIn & " does not match the exact sequence of characters that are acceptable for this field"
                Err1.ErrNo = "2001"
                Err1.ErrSource = "NameAddressString.Validate"
                ErrList.Add(Err1)
            End If
            Return ErrFound
        End If

    End Function
End Class
End Namespace
