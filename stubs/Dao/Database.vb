' Stands in for DAO's DBEngine, Workspace, Database and TableDefs (Microsoft.Office.Interop.Access.Dao) over SQLite.
Imports Mono.Data.Sqlite
Imports AccessSqlite

Namespace Microsoft.Office.Interop.Access.Dao

    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynamic = 16
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
        dbOpenForwardOnly = 8
    End Enum

    Public Class DBEngine
        Public ReadOnly Property Workspaces As New Workspaces
    End Class

    Public Class Workspaces
        Private ReadOnly items As New List(Of Workspace) From {New Workspace}

        Default Public ReadOnly Property Item(Index As Object) As Workspace
            Get
                Return items(CInt(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
    End Class

    Public Class Workspace
        ' Options, ReadOnly and Connect (";pwd=..") are taken and not used: the file has no password here.
        Public Function OpenDatabase(Name As String, Optional Options As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Connect As Object = Nothing) As Database
            Return New Database(Name, AccessStore.OpenDatabase("Data Source=" & Name))
        End Function
    End Class

    Public Class Database
        Friend ReadOnly Connection As SqliteConnection

        Public ReadOnly Property Name As String

        Friend Sub New(name As String, connection As SqliteConnection)
            Me.Name = name
            Me.Connection = connection
        End Sub

        ' Every type reads all rows at once; a dynaset or table-type recordset writes back to its one table.
        Public Function OpenRecordset(Name As String, Optional Type As Object = Nothing, Optional Options As Object = Nothing, Optional LockEdit As Object = Nothing) As Recordset
            ' Type is ignored, so a snapshot or forward-only recordset can still be edited in this
            ' stub, unlike DAO, where such a recordset is read-only.
            Return New Recordset(Connection, Name)
        End Function

        Public Sub Execute(Query As String, Optional Options As Object = Nothing)
            Using cmd As New SqliteCommand(AccessStore.Translate(Connection, Query), Connection)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private defs As TableDefs

        ' The local tables of the file, then the names linked into it (MSysLinks); read on first use.
        Public ReadOnly Property TableDefs As TableDefs
            Get
                If defs IsNot Nothing Then Return defs
                defs = New TableDefs
                Dim sql As String = "select name from main.sqlite_master where type = 'table' and name not like 'sqlite%'"
                If Exists("MSysLinks") Then sql &= " union all select Name from main.MSysLinks"
                Using cmd As New SqliteCommand(sql, Connection), rd = cmd.ExecuteReader()
                    While rd.Read()
                        defs.Add(New TableDef(Connection, rd.GetString(0)))
                    End While
                End Using
                Return defs
            End Get
        End Property

        Private Function Exists(table As String) As Boolean
            Using cmd As New SqliteCommand("select count(*) from main.sqlite_master where type = 'table' and name = @n", Connection)
                cmd.Parameters.AddWithValue("@n", table)
                Return CInt(cmd.ExecuteScalar()) > 0
            End Using
        End Function

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class TableDefs
        Private ReadOnly items As New List(Of TableDef)

        Friend Sub Add(def As TableDef)
            items.Add(def)
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As TableDef
            Get
                ' A name not in the list throws from First in this stub, unlike DAO, which raises
                ' an item-not-found error.
                If TypeOf Index Is String Then Return items.First(Function(d) String.Equals(d.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Return items(CInt(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
    End Class

    Public Class TableDef
        Private ReadOnly conn As SqliteConnection

        Public ReadOnly Property Name As String

        Friend Sub New(conn As SqliteConnection, name As String)
            Me.conn = conn
            Me.Name = name
        End Sub

        Private columns As Fields

        ' The table's columns, read on first use (a linked name resolves through the attached file).
        Public ReadOnly Property Fields As Fields
            Get
                If columns IsNot Nothing Then Return columns
                Dim names As New List(Of String)
                Using cmd As New SqliteCommand("pragma table_info(""" & Name.Replace("""", """""") & """)", conn), rd = cmd.ExecuteReader()
                    While rd.Read()
                        names.Add(rd.GetString(1))
                    End While
                End Using
                columns = New Fields(Nothing, names)
                Return columns
            End Get
        End Property
    End Class

End Namespace
