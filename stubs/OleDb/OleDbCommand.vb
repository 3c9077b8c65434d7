' Stands in for System.Data.OleDb.OleDbCommand: Access SQL translated for SQLite, ? parameters bound in the order added.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        ''' <summary>
        ''' This property is stored but never passed on or checked, so a command runs on its
        ''' connection whether or not it was given the pending transaction; the real OleDbCommand
        ''' throws InvalidOperationException when its connection has a pending local transaction and
        ''' this property is not set to it.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c = ForSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using c = ForSqlite()
                Return c.ExecuteScalar()
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim c = ForSqlite()
            Return New OleDbDataReader(c, c.ExecuteReader(behavior))
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ' Statements run as they are executed: nothing to prepare or cancel beforehand.
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
        End Sub

        ' The SQLite command for this one: the SQL translated, each parameter an unnamed one, bound to the ?s in order.
        Private Function ForSqlite() As SqliteCommand
            ' A command with no connection set fails here with a NullReferenceException, where the
            ' real class throws InvalidOperationException.
            Dim conn = _connection.Inner
            Dim c = conn.CreateCommand()
            c.CommandText = AccessSqlite.AccessStore.Translate(conn, CommandText)
            c.CommandTimeout = CommandTimeout
            For Each p As OleDbParameter In _parameters
                c.Parameters.Add(New SqliteParameter With {.Value = AccessSqlite.AccessStore.ToStored(p.Value)})
            Next
            Return c
        End Function

    End Class

End Namespace
