' Accepts a company type only if it is exactly the name of a CompanyCategory enum member.
' Otherwise it adds one error and returns True.
Namespace CHFilerClasses
    Public Class CompanyType

        Public Shared Function Validate(ByRef ErrListInOut As List(Of CompanySecretary_APP.General.CompSec_Errors), _
                                    ByVal CompanyTypeIn As String) As Boolean

            Dim bolReturn As Boolean = False
            ' The null test runs first, so Enum.IsDefined is never given Nothing. With a string,
            ' IsDefined compares against member names, and the match is case-sensitive.
            If String.IsNullOrEmpty(CompanyTypeIn) OrElse Not [Enum].IsDefined(GetType(CompanyCategory), CompanyTypeIn) Then
                ' This placeholder replaces an empty value so that the message still names
                ' something.
                If String.IsNullOrEmpty(CompanyTypeIn) Then CompanyTypeIn = "Empty! "
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrMessage = CompanyTypeIn & " Is not a recognised Companies House company category.", .ErrNo = 9999, .ErrSource = "Validate Company Category"})
                bolReturn = True
            End If

            Return bolReturn

        End Function

    End Class
End Namespace
