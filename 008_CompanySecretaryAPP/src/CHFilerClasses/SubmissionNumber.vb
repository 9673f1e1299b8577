' Validates a submission number. Because the value is passed ByRef, the caller's string is
' replaced with its whitespace-collapsed form whenever the general string check passes.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
    Public Class SubmissionNumber
        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByRef SubmissionNumberIn As String) As Boolean
            Dim bRetVal As Boolean = False
            If otherDataString.Validate(ErrList, SubmissionNumberIn, "Submission Number") Then
                bRetVal = True
            Else
                ' The collapse happens before the length test, so the 6-to-6 bound given to
                ' MinMaxTest is checked against the collapsed text.
                SubmissionNumberIn = Helpers.WhitespaceCollapse(SubmissionNumberIn)
                Dim iAllowedMin As Int32 = 6
                Dim iAllowedMax As Int32 = 6
                If Helpers.MinMaxTest(ErrList, SubmissionNumberIn, "Submission Number", iAllowedMin, iAllowedMax) Then
                    bRetVal = True
                End If
            End If
            Validate = bRetVal
        End Function
    End Class
End Namespace
