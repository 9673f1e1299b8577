' Holds five officer registration strings for EEA details, each starting as an empty string rather
' than Nothing.
Namespace CHFilerClasses
    Public Class EEA_Data

        Public Property OfficerIsEEA() As String = ""
        Public Property OfficerRegNo() As String = ""
        Public Property OfficerPlaceOfReg() As String = ""
        Public Property OfficerLegalForm() As String = ""
        Public Property OfficerGovLaw() As String = ""

    End Class

End Namespace
