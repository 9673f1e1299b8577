Namespace General
Public Class companyNameString
Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal StringNameIn As String) As Boolean
    Dim ErrFound As Boolean = False
    ' The first three characters come from a set without *, #, %, + and extra =. Up to 157 more
    ' follow, so a matched run is 3 to 160 characters long. Match requires the whole of
    ' StringIn to be such a run.
    Dim r As New System.Text.RegularExpressions.Regex("^[-,.:; 0-9A-Z&@$£¥€'""«»‘’""=""?!/\\()\[\]{}<>]{3}[-,.:; 0-9A-Z&@$£¥€'""«»‘’""?!/\\()\[\]{}<>*=#%+]{0,157}\z") 'The complete list of code points that represent a company name
    If r.Match(StringIn).Success Then
        ErrFound = False
    Else
        ErrFound = True
        Dim Err1 As CompSec_Errors = New CompSec_Errors
        Err1.ErrMessage = StringNameIn & " does not match the exact sequence of characters that are acceptable for this field"
        Err1.ErrNo = "2006"
        Err1.ErrSource = "NameAddressString.Validate"
        ErrList.Add(Err1)
    End If
    Return ErrFound
End Function
End Class
End Namespace
