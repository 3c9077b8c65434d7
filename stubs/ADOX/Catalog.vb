' Stands in for ADOX (Catalog, Tables, Table, Properties) over SQLite: linked tables are rows of MSysLinks in the file.
Imports Mono.Data.Sqlite
Imports AccessSqlite

Namespace ADOX

    Public Class Catalog
        ' An open ADODB.Connection; its ConnectionString names the file.
        Public Property ActiveConnection As Object

        Public ReadOnly Property Tables As New Tables(Me)

        ' A fresh connection on the same file for each change (AccessStore attaches the linked files on it).
        Friend Function Open() As SqliteConnection
            Return AccessStore.OpenDatabase(CStr(ActiveConnection.ConnectionString))
        End Function
    End Class

    Public Class Tables
        Private ReadOnly catalog As Catalog

        Friend Sub New(catalog As Catalog)
            Me.catalog = catalog
        End Sub

        ' A linked name gives its stored link properties; a local table gives empty ones; any other name throws.
        Default Public ReadOnly Property Item(Index As Object) As Table
            Get
                Dim name As String = CStr(Index)
                Dim tbl As New Table With {.Name = name, .ParentCatalog = catalog}
                Using conn = catalog.Open()
                    If HasLinks(conn) Then
                        Using cmd As New SqliteCommand("select DataSource, RemoteName, Connect from main.MSysLinks where Name = @n collate nocase", conn)
                            cmd.Parameters.AddWithValue("@n", name)
                            Using rd = cmd.ExecuteReader()
                                If rd.Read() Then
                                    tbl.Properties("Jet OLEDB:Create Link").Value = True
                                    tbl.Properties("Jet OLEDB:Link Datasource").Value = rd.GetValue(0)
                                    tbl.Properties("Jet OLEDB:Remote Table Name").Value = rd.GetValue(1)
                                    tbl.Properties("Jet OLEDB:Link Provider String").Value = rd.GetValue(2)
                                    Return tbl
                                End If
                            End Using
                        End Using
                    End If
                    If Not IsLocal(conn, name) Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & name)
                End Using
                Return tbl
            End Get
        End Property

        ' Nothing is cached: each read goes to the file.
        Public Sub Refresh()
        End Sub

        ' A link loses its MSysLinks row; a local table is dropped.
        Public Sub Delete(Item As Object)
            Dim name As String = CStr(Item)
            Using conn = catalog.Open()
                If HasLinks(conn) Then
                    Using cmd As New SqliteCommand("delete from main.MSysLinks where Name = @n collate nocase", conn)
                        cmd.Parameters.AddWithValue("@n", name)
                        If cmd.ExecuteNonQuery() > 0 Then Return
                    End Using
                End If
                If Not IsLocal(conn, name) Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & name)
                Using cmd As New SqliteCommand("drop table main." & Quote(name), conn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ' Appends a link table (the only kind the code creates): its row in MSysLinks. The next open of the
        ' file attaches the linked file, so the name reads that file's table of the same name.
        Public Sub Append(Item As Object)
            Dim tbl As Table = CType(Item, Table)
            Using conn = catalog.Open()
                If IsLocal(conn, tbl.Name) Then Throw New ArgumentException("Table '" & tbl.Name & "' already exists.")
                Using cmd As New SqliteCommand("create table if not exists main.MSysLinks(Name TEXT COLLATE NOCASE PRIMARY KEY, DataSource TEXT, RemoteName TEXT, Connect TEXT)", conn)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As New SqliteCommand("insert into main.MSysLinks (Name, DataSource, RemoteName, Connect) values (@n, @d, @r, @c)", conn)
                    cmd.Parameters.AddWithValue("@n", tbl.Name)
                    cmd.Parameters.AddWithValue("@d", tbl.Properties("Jet OLEDB:Link Datasource").Value)
                    cmd.Parameters.AddWithValue("@r", tbl.Properties("Jet OLEDB:Remote Table Name").Value)
                    cmd.Parameters.AddWithValue("@c", tbl.Properties("Jet OLEDB:Link Provider String").Value)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        Private Shared Function HasLinks(conn As SqliteConnection) As Boolean
            Return IsLocal(conn, "MSysLinks")
        End Function

        Private Shared Function IsLocal(conn As SqliteConnection, name As String) As Boolean
            Using cmd As New SqliteCommand("select count(*) from main.sqlite_master where type = 'table' and name = @n collate nocase", conn)
                cmd.Parameters.AddWithValue("@n", name)
                Return CInt(cmd.ExecuteScalar()) > 0
            End Using
        End Function

        Private Shared Function Quote(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function
    End Class

    Public Class Table
        Public Property Name As String
        Public Property ParentCatalog As Catalog

        ' The Jet link properties, looked up without regard to case.
        Public ReadOnly Property Properties As New Properties
    End Class

    Public Class Properties
        Private ReadOnly items As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase) From {
            {"Jet OLEDB:Create Link", New [Property]("Jet OLEDB:Create Link", False)},
            {"Jet OLEDB:Link Provider String", New [Property]("Jet OLEDB:Link Provider String", "")},
            {"Jet OLEDB:Link Datasource", New [Property]("Jet OLEDB:Link Datasource", "")},
            {"Jet OLEDB:Remote Table Name", New [Property]("Jet OLEDB:Remote Table Name", "")}}

        Default Public ReadOnly Property Item(Index As Object) As [Property]
            Get
                Return items(CStr(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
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
