' Contract with one read-write RowIndex integer property for implementing types.
Namespace PSCs
Public Interface IGridPSCOrStatement

    Property RowIndex() As Integer

End Interface
End Namespace
