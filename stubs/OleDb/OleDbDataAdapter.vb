' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbDataAdapter. Fill and
' Update come from DbDataAdapter, which binds each command's parameters from the row through their
' SourceColumn and SourceVersion, as TableAdapters need.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' This stub has no RowUpdating or RowUpdated events and no Fill overloads that take an ADO
    ''' Recordset, all of which the real adapter offers.
    ''' </summary>
    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Me.SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

End Namespace
