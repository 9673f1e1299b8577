' Holds one Cosec_SubNo row in memory as an ID, a prefix and a counter, starting as 0, an empty
' string and 0; SubmissionNo_BLL fills it from the table, increments it and writes it back.
Imports ClientManager_DAL
Public Class SubmissionNo_BO
    Private _ID As Long = 0
    Private _PrefixChars As String = ""
    Private _SubmissionNo As Long = 0

    Property ID As Long
        Get
            Return _ID
        End Get
        Set(ByVal value As Long)
            _ID = value
        End Set
    End Property

    Property PrefixChars As String
        Get
            Return _PrefixChars
        End Get
        Set(ByVal value As String)
            _PrefixChars = value
        End Set
    End Property

    Property SubmissionNo As Long
        Get
            Return _SubmissionNo
        End Get
        Set(ByVal value As Long)
            _SubmissionNo = value
        End Set
    End Property

End Class
