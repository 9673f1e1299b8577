Imports System.Text.RegularExpressions

Public Class clsHelpers

    ''' <summary>
    ''' Letters are lower-case only, and the final label must be 2 to 63 letters.
    ''' </summary>
    Public Const EmailRegEx As String = "^[_a-z0-9-]+(\.[_a-z0-9-]+)*@[a-z0-9-]+(\.[a-z0-9-]+)*(\.[a-z]{2,63})$"

    ''' <summary>
    ''' Review the new email address in OpenSpace against the approved pattern.
    ''' </summary>
    Public Shared Function ValidateEmailAddress(ByVal pEmailAddress As String) As Boolean
        ValidateEmailAddress = False
        If String.IsNullOrEmpty(pEmailAddress) = False Then
            ValidateEmailAddress = Regex.Match(pEmailAddress.ToLower, EmailRegEx).Success
        End If
    End Function

End Class
