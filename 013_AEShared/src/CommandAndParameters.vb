Imports System.Data.Common

''' <summary>
''' An SQL command with its parameters in the order the command names them.
''' </summary>
Public Class CommandAndParameters

    Public ReadOnly Property SqlCommand As String
    Public ReadOnly Property SQLParams As DbParameter()

    Sub New(pSqlCommand As String, pSQLParams As DbParameter())
        SqlCommand = pSqlCommand
        SQLParams = pSQLParams
    End Sub

End Class
