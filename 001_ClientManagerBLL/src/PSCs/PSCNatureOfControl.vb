' Holds one nature-of-control entry as plain properties; the ordinals default to zero and the
' statement text defaults to "DOES NOT APPLY".
Namespace PSCs
Public Class PSCNatureOfControl
    Public Property Refno As Integer = 0
    Public Property ConditionOrdinal As Integer = 0
    Public Property StatementOrdinal As Integer = 0
    Public Property XMLStatement As String = "DOES NOT APPLY"

    Public Sub New()

    End Sub
    Public Sub New(iCond As Integer, sXML As String)
        ConditionOrdinal = iCond
        XMLStatement = sXML
    End Sub
End Class
End Namespace
