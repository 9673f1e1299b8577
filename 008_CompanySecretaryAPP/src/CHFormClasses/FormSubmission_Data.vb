' Field validators for the form-submission header. Each Validate checks one value's length or
' format, adds any problem to the shared error list, and returns a flag that the header builder
' treats as failure when True. The validators that take the string ByRef first collapse its
' whitespace, then write the cleaned value back to the caller.
Imports CompanySecretary_APP.General

Namespace CHFormClasses

    Public Class CompanyName

        ''' <summary>
        ''' The non-empty name check runs first, and a failure there ends the call. Otherwise the
        ''' name must be 3 to 160 characters. Because StringIn is ByRef, the caller's copy is
        ''' replaced by the whitespace-collapsed name.
        ''' </summary>
        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByRef StringIn As String, ByVal FieldNameIn As String) As String

            StringIn = General.Helpers.WhitespaceCollapse(StringIn)

            If CompanySecretary_APP.General.nonEmptyNameAddressString.Validate(ErrList, StringIn, FieldNameIn) = True Then
                Return True
            Else

                Dim MinChars As Integer = 3
                Dim MaxChars As Integer = 160
                Return CBool(General.Helpers.MinMaxTest(ErrList, StringIn, FieldNameIn, MinChars, MaxChars))

            End If

        End Function

    End Class

    Public Class CompanyAuthenticationCode

        ''' <summary>
        ''' Min and max are both 6, so only a code of exactly six characters passes. StringIn is
        ''' taken ByVal and its whitespace is not collapsed.
        ''' </summary>
        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal FieldNameIn As String) As String

            Dim MinChars As Integer = 6
            Dim MaxChars As Integer = 6
            Return CBool(General.Helpers.MinMaxTest(ErrList, StringIn, FieldNameIn, MinChars, MaxChars))

        End Function

    End Class

    Public Class SubmissionNumber

        ''' <summary>
        ''' Whitespace is collapsed before the exact six-character check, and the collapsed value
        ''' goes back to the caller through the ByRef argument.
        ''' </summary>
        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByRef StringIn As String, ByVal FieldNameIn As String) As String

            StringIn = General.Helpers.WhitespaceCollapse(StringIn)

            Dim MinChars As Integer = 6
            Dim MaxChars As Integer = 6
            Return CBool(General.Helpers.MinMaxTest(ErrList, StringIn, FieldNameIn, MinChars, MaxChars))

        End Function

    End Class

    Public Class ContactName

        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal FieldNameIn As String) As Boolean
            Return CompanySecretary_APP.General.nameAddressString.Validate(ErrList, StringIn, FieldNameIn)
        End Function

    End Class
    Public Class ContactNumber

        ''' <summary>
        ''' Only an upper bound of 25 characters is applied here. The header builder makes the
        ''' number required separately whenever a contact name or number is set.
        ''' </summary>
        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), ByVal StringIn As String, ByVal FieldNameIn As String) As String
            Dim MaxChars As Integer = 25
            Return General.Helpers.MaxTest(ErrList, StringIn, FieldNameIn, MaxChars)
        End Function

    End Class

End Namespace
