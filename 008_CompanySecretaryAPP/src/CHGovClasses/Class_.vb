' Checks a form class name for the message header. The value is first whitespace-collapsed and
' written back to the caller, then checked for allowed Unicode characters, then checked for a
' length of 4 to 32.
Namespace CHGovClasses
    Public Class Class_
        ' validates message class 
        Public Shared Function Validate(ByRef ErrListIn As List(Of CompanySecretary_APP.General.CompSec_Errors), ByRef ClassIn As String) As String

            Dim Err As Boolean = False

            ClassIn = CompanySecretary_APP.General.Helpers.WhitespaceCollapse(ClassIn)

            'characters can we have unicode - utf-8
            If General.UnicodeNameString.Validate(ErrListIn, ClassIn, "Form Option (Class)") Then
                Err = True
                Return Err
            End If

            '4 <-> 32
            Dim MinLength As Integer = 4
            Dim MaxLength As Integer = 32
            ' This runs only when the character check passed, so a bad character produces one
            ' error, not two.
            If CompanySecretary_APP.General.Helpers.MinMaxTest(ErrListIn, ClassIn, "Form Option (Class)", MinLength, MaxLength) Then
                Err = True
            End If

            Return Err

        End Function
    End Class
End Namespace
