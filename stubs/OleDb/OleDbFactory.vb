' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbFactory, what
' DbProviderFactories.GetFactory("System.Data.OleDb") returns once the program has called Install.
Imports System.Data.Common
Imports System.Reflection

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OleDbFactory

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Makes DbProviderFactories.GetFactory("System.Data.OleDb") give the OleDbFactory of the
        ''' named assembly (this one by default). The factory table always lists System.Data's own
        ''' OleDb provider and drops an app.config entry of the same invariant name, so a program
        ''' calls this once at its start, before its first query.
        ''' </summary>
        Public Shared Sub Install(Optional ByVal assemblyName As String = Nothing)
            Dim sType As String = If(assemblyName Is Nothing, GetType(OleDbFactory).AssemblyQualifiedName, GetType(OleDbFactory).FullName & ", " & assemblyName)
            DbProviderFactories.GetFactoryClasses()
            Dim table As DataTable = DirectCast(GetType(DbProviderFactories).GetField("_providerTable", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), DataTable)
            SyncLock table
                Dim row As DataRow = table.Rows.Find("System.Data.OleDb")
                If row IsNot Nothing Then table.Rows.Remove(row)
                row = table.NewRow()
                row("Name") = "OleDb Data Provider"
                row("Description") = "Access (Jet 4.0) stand-in over SQLite"
                row("InvariantName") = "System.Data.OleDb"
                row("AssemblyQualifiedName") = sType
                table.Rows.Add(row)
                table.AcceptChanges()
            End SyncLock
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
