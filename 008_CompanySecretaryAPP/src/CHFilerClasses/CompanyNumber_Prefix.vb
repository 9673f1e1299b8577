' Checks a company number prefix against a fixed set of seven codes, adding error 989 to the
' caller's list when the prefix fails. Both methods return True for a rejected prefix and False
' for an accepted one, so True means an error was recorded.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
    Public Class CompanyNumber_Prefix
        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), CompanyNumber_PrefixIn As String) As Boolean
            Dim bRetVal As Boolean = False
            ' Matching is exact and case-sensitive, so "sc" or " SC" falls through to Case Else
            ' and is rejected.
            Select Case CompanyNumber_PrefixIn
                Case "EW", "SC", "NI", "R", "OC", "SO", "NC"
                    bRetVal = False
                Case Else
                    bRetVal = True
                    ErrList.Add(New CompSec_Errors With {.ErrNo = 989, .ErrMessage = "Company Number Prefix: " & CompanyNumber_PrefixIn & " is invalid", .ErrSource = "CompanyNumber_Prefix.Validate"})
            End Select
            Validate = bRetVal
        End Function

        Public Shared Function ValidateLLP(ByRef ErrList As List(Of CompSec_Errors), CompanyNumber_PrefixIn As String, bIsLLP As Boolean) As Boolean
            Dim bRetVal As Boolean = False
            Select Case CompanyNumber_PrefixIn
                ' These four codes are accepted only for a non-LLP, so "SC" with bIsLLP True
                ' returns True with an error.
                Case "EW", "SC", "NI", "R"
                    If bIsLLP Then
                        bRetVal = True
                        ErrList.Add(New CompSec_Errors With {.ErrNo = 989, .ErrMessage = "Company Number Prefix: " & CompanyNumber_PrefixIn & " is invalid for an LLP", .ErrSource = "CompanyNumber_Prefix.Validate"})
                    Else
                        bRetVal = False
                    End If
                ' These three codes are accepted only for an LLP, so "OC" with bIsLLP False
                ' returns True with an error.
                Case "OC", "SO", "NC"
                    If Not bIsLLP Then
                        bRetVal = True
                        ErrList.Add(New CompSec_Errors With {.ErrNo = 989, .ErrMessage = "Company Number Prefix: " & CompanyNumber_PrefixIn & " is valid for an LLP only", .ErrSource = "CompanyNumber_Prefix.Validate"})
                    Else
                        bRetVal = False
                    End If
                ' A prefix outside both groups fails whatever bIsLLP says.
                Case Else
                    bRetVal = True
                    ErrList.Add(New CompSec_Errors With {.ErrNo = 989, .ErrMessage = "Company Number Prefix: " & CompanyNumber_PrefixIn & " is invalid", .ErrSource = "CompanyNumber_Prefix.Validate"})
            End Select
            ValidateLLP = bRetVal
        End Function
    End Class
End Namespace
