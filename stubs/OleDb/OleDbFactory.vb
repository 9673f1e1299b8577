' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbFactory, what
' DbProviderFactories.GetFactory("System.Data.OleDb") returns once the program's app.config names
' this type (see OleDb.Link.props).
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OleDbFactory

        Private Sub New()
        End Sub

        Public Overrides Function CreateConnection() As DbConnection
            Return New OleDbConnection
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New OleDbCommand
        End Function

        Public Overrides Function CreateParameter() As DbParameter
            Return New OleDbParameter
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New OleDbDataAdapter
        End Function
    End Class

End Namespace
