' Checks a required premise (the first address line) and returns True when it is invalid. An empty
' value is rejected with its own error. Otherwise it must pass the non-empty name/address string
' check and be 1 to 50 characters long.
Namespace CHFilerClasses
    Public Class Premise

        Public Shared Function Validate( _
       ByRef ErrList As List(Of CompanySecretary_APP.General.CompSec_Errors), _
       ByVal DescIn As String, _
       ByVal PremiseIn As String) As Boolean

            Dim bolReturn As Boolean = False
            If String.IsNullOrEmpty(PremiseIn) Then
                'If the string is empty then we have a problem
                ErrList.Add(New General.CompSec_Errors() _
                          With {.ErrMessage = DescIn & vbCrLf & "Premise (Address line 1) cannot be empty ", .ErrNo = 9999, .ErrSource = "Validate Premise"})
                bolReturn = True
                Return bolReturn
            End If

            ' Unlike the neighbouring validators, a failure here does not return early. MinMaxTest
            ' still runs, so one value can produce two errors.
            If General.nonEmptyNameAddressString.Validate(ErrList, PremiseIn, DescIn) Then
                bolReturn = True
            End If

            'Min length of 'PremiseIn' is 1 char.
            Dim MinLen As Integer = 1
            'Max length of 'PremiseIn' is 50 chars.
            Dim maxLen As Integer = 50
            ' bolReturn may already be True from the check above. The nested If only ever moves it
            ' from False to True.
            If General.Helpers.MinMaxTest(ErrList, PremiseIn, DescIn, MinLen, maxLen) Then If Not bolReturn = True Then bolReturn = True
            Return bolReturn

        End Function

    End Class
End Namespace
