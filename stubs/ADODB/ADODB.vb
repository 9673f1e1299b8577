' Stand-in for the ADODB COM library (ActiveX Data Objects). The business layer (clsProgramTAX,
' clsProgramVAT) creates a Command and a Recordset and does all its database work through
' clsClientM (the Access engine stand-in), so these two objects carry no members of their own.
Namespace ADODB

    ''' <summary>An ADO command object, as the callers create it.</summary>
    Public Class Command
    End Class

    ''' <summary>An ADO recordset object, as the callers create it.</summary>
    Public Class Recordset
    End Class

End Namespace
