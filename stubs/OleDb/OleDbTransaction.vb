' Stands in for System.Data.OleDb.OleDbTransaction: the SQLite transaction of the connection's SQLite connection.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As OleDbConnection
        Private ReadOnly _inner As SqliteTransaction

        Friend Sub New(connection As OleDbConnection, inner As SqliteTransaction)
            _connection = connection
            _inner = inner
        End Sub

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return _inner.IsolationLevel
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides Sub Commit()
            _inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            _inner.Rollback()
        End Sub

    End Class

End Namespace
