' Stands in for ADODB.Connection (and its Properties), on a SQLite file through the shared Access-SQL core.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Connection

        Private _db As SqliteConnection

        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As Integer
            Get
                Return If(_db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ' The open SQLite connection.
        Friend ReadOnly Property Database As SqliteConnection
            Get
                If _db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
                Return _db
            End Get
        End Property

        ''' <summary>
        ''' This stub ignores UserID, Password and Options, whereas ADO's Open uses UserID and
        ''' Password to log in.
        ''' </summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = ConnectOptionEnum.adConnectUnspecified)
            If _db IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If Not String.IsNullOrEmpty(ConnectionString) Then Me.ConnectionString = ConnectionString
            _db = AccessSqlite.AccessStore.OpenDatabase(Me.ConnectionString)
        End Sub

        Public Sub Close()
            If _db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            _db.Dispose()
            _db = Nothing
        End Sub

        ' A transaction on the SQLite file: what runs on the connection until Commit/RollbackTrans is kept or undone as one.
        Public Sub BeginTrans()
            Execute("BEGIN TRANSACTION")
        End Sub

        Public Sub CommitTrans()
            Execute("COMMIT TRANSACTION")
        End Sub

        Public Sub RollbackTrans()
            Execute("ROLLBACK TRANSACTION")
        End Sub

        ''' <summary>
        ''' This stub ignores Options, whereas ADO uses it to tell how CommandText is to be
        ''' evaluated.
        ''' </summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Dim rs As New Recordset
            rs.Open(CommandText, Me)
            RecordsAffected = rs.RowsAffected
            Return rs
        End Function

        ' Properties(7) is the Data Source, Properties(53) the database password, as the connection string gives them.
        Public ReadOnly Property Properties As Properties
            Get
                Return New Properties(Me)
            End Get
        End Property

        Friend Function Setting(key As String) As String
            Dim m = Regex.Match(ConnectionString, "(?:^|;)\s*" & key & "\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return If(m.Success, m.Groups(1).Value.Trim(), "")
        End Function

    End Class

    Public Class Properties
        Private ReadOnly _conn As Connection

        Friend Sub New(conn As Connection)
            _conn = conn
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As [Property]
            Get
                Select Case CInt(Index)
                    Case 7 : Return New [Property]("Data Source", _conn.Setting("Data\s+Source"))
                    Case 53 : Return New [Property]("Jet OLEDB:Database Password", _conn.Setting("Jet\s+OLEDB:Database\s+Password"))
                    ' Any other index yields an empty-valued property in this stub, where ADO
                    ' raises an item-not-found error.
                    Case Else : Return New [Property](CStr(Index), "")
                End Select
            End Get
        End Property
    End Class

    Public Class [Property]
        Public ReadOnly Property Name As String
        Public Property Value As Object

        Friend Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

End Namespace
