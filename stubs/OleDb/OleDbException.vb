' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbException, raised with
' the messages Jet gives ("Not a valid password.", "Could not find file '...'." ...).
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    <Serializable>
    Public NotInheritable Class OleDbException
        Inherits DbException

        Friend Sub New(ByVal message As String, Optional ByVal inner As Exception = Nothing)
            MyBase.New(message, inner)
            HResult = -2147467259
        End Sub
    End Class

End Namespace
