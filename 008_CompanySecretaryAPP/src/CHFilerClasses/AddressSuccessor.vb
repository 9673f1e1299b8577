' Validates registered office successor text through the shared string check, labelled for its
' error messages, and returns that check's result.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
    Public Class AddressSuccessor
        Public Shared Function Validate(ByRef ErrList As List(Of CompSec_Errors), SuccessorIn As String) As Boolean
            Return otherDataString.Validate(ErrList, SuccessorIn, "Registered Office Successor")
        End Function
    End Class
End Namespace
