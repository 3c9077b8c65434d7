' Stands in for System.Data.OleDb.OleDbConnection (Mono's throws): the Access file the connection string names, opened as SQLite.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _inner As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = If(value, "")
            End Set
        End Property

        ' The Data Source as the connection string writes it.
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim m = Regex.Match(_connectionString, "(?:^|;)\s*Data\s+Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
                Return If(m.Success, m.Groups(1).Value.Trim().Trim(""""c), "")
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' This gives the SQLite library's version whether the connection is open or closed; the
        ''' real property reports the provider's version and throws InvalidOperationException on a
        ''' closed connection.
        ''' </summary>
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_inner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            If _inner IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            _inner = AccessSqlite.AccessStore.OpenDatabase(_connectionString)
        End Sub

        Public Overrides Sub Close()
            If _inner Is Nothing Then Return
            _inner.Dispose()
            _inner = Nothing
        End Sub

        Public Shared Sub ReleaseObjectPool()
            SqliteConnection.ClearAllPools()
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return New OleDbTransaction(Me, Inner.BeginTransaction(isolationLevel))
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ' The open SQLite connection under this one.
        Friend ReadOnly Property Inner As SqliteConnection
            Get
                If _inner Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return _inner
            End Get
        End Property

    End Class

End Namespace
