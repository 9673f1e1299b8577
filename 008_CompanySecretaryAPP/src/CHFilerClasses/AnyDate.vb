' Checks that a string parses as a date, adding one error and returning True if it does not; any
' parseable date is accepted.
Namespace CHFilerClasses
    Public Class AnyDate

        Public Shared Function Validate(ByRef ErrListInOut As List(Of CompanySecretary_APP.General.CompSec_Errors), _
                                    ByVal DateDesc As String, _
                                    ByVal DateIn As String) As Boolean

            '20080306 Def. Val A Date. Any date
            Dim bolReturn As Boolean = False

            ' OrElse stops CDate from running on text that IsDate rejects. Comparing with Nothing
            ' means comparing with the default Date value, so that value is rejected too.
            If Not IsDate(DateIn) OrElse (CDate(DateIn) = Nothing) Then
                If String.IsNullOrEmpty(DateIn) OrElse DateIn = "" Then
                    ' This placeholder replaces a null or empty value so that the error message
                    ' does not start blank.
                    DateIn = "Empty Date!"
                End If
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrMessage = DateIn & " is not a valid date format for: " & DateDesc, .ErrNo = 9999, .ErrSource = "Validate date"})
                bolReturn = True
            End If

            Return bolReturn

        End Function

    End Class

End Namespace
