' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbTransaction, a
' transaction of the SQLite connection underneath.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly m_Connection As OleDbConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(ByVal connection As OleDbConnection, ByVal inner As SqliteTransaction)
            m_Connection = connection
            Me.Inner = inner
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                ' This is always ReadCommitted here; the real OleDbTransaction reports the level
                ' passed to BeginTransaction.
                Return IsolationLevel.ReadCommitted
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

End Namespace
