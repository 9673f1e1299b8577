' Contract with one read-write DisplayName string property for implementing types.
Namespace DataMine
Public Interface iSection

    Property DisplayName() As String

End Interface
End Namespace
