' Checks a company number by passing the string to the shared integer helper, and signals a
' failure through a True return plus a new entry in the caller's error list.
Namespace CHFilerClasses
    Public Class CompanyNumber

        ''' <summary>
        ''' True with error 1001 whenever Helpers.IsInteger rejects the value. This check has no
        ''' length rule.
        ''' </summary>
        Public Shared Function Validate(ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
                                    ByVal CompanyNumberIn As String) As Boolean

            Dim bolReturn As Boolean = False
            If CompanySecretary_APP.General.Helpers.IsInteger(CompanyNumberIn) Then
                bolReturn = False
            Else
                bolReturn = True
                ' The entry is appended, so errors already in the list are kept; ErrList must
                ' exist beforehand.
                ErrList.Add(New General.CompSec_Errors() With {.ErrMessage = "Company Number must be a valid Integer (whole number)", .ErrNo = "1001", .ErrSource = "NameAddressString.Validate"})
            End If

            Return bolReturn

        End Function
    End Class
End Namespace
