' Checks an optional care-of name and returns True when it is invalid. An empty value passes;
' otherwise it must pass the general name/address string check and be at most 100 characters.
Namespace CHFilerClasses
    Public Class CareofName

        Public Shared Function Validate( _
    ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
    ByVal DescIn As String, _
    ByVal CareofNameIn As String) As Boolean

            Dim bolReturn As Boolean = False

            ' Returning False here adds nothing to the list, so a missing care-of name counts as
            ' valid.
            If String.IsNullOrEmpty(CareofNameIn) Then
                'If the string is empty then we have a problem

                Return False
            End If

            ' This check returns on failure, so the length is only tested on text that passed it.
            If General.nameAddressString.Validate(ErrList, CareofNameIn, DescIn) Then
                bolReturn = True
                Return bolReturn
            End If

            'Max length of 'CareofNameIn' is 100 chars.
            Dim maxLen As Integer = 100
            If General.Helpers.MaxTest(ErrList, CareofNameIn, DescIn, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
