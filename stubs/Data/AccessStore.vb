' Stands in for the Access database engine: Access files are SQLite files, opened and read through Mono.Data.Sqlite.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace AccessSqlite

    Public Module AccessStore

        ' The one form a date is stored in.
        Public Const DateStorageFormat As String = "yyyy-MM-dd HH:mm:ss"

        Private ReadOnly FunctionsRegistered As Boolean = RegisterFunctions()

        ' Opens (and returns, open) the SQLite file the connection string's Data Source names; attaches the files its links name.
        Public Function OpenDatabase(connectionString As String) As SqliteConnection
            Dim unused = FunctionsRegistered
            Dim conn As New SqliteConnection("Data Source=" & DataSourceOf(connectionString) & ";FailIfMissing=True")
            conn.Open()
            AttachLinkedFiles(conn)
            Return conn
        End Function

        ' The file path a connection string names (the Data Source, separators made local).
        Public Function DataSourceOf(connectionString As String) As String
            Dim m = Regex.Match(If(connectionString, ""), "(?:^|;)\s*Data\s+Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return ""
            Return LocalPath(m.Groups(1).Value.Trim().Trim(""""c))
        End Function

        ' Access/Jet SQL as the code writes it -> SQL that SQLite runs on this connection.
        Public Function Translate(conn As SqliteConnection, accessSql As String) As String
            Return AccessSqlite.AccessSql.Translate(conn, accessSql)
        End Function

        ' A .NET value as it is stored: Date -> the date storage form; Boolean -> -1 / 0; Nothing/DBNull -> DBNull.
        Public Function ToStored(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If TypeOf value Is Date Then Return CDate(value).ToString(DateStorageFormat, CultureInfo.InvariantCulture)
            If TypeOf value Is Boolean Then Return If(CBool(value), -1, 0)
            ' A date typed in a masked box (day first, as the screens write it) is stored as a date.
            Dim d As Date
            If TypeOf value Is String AndAlso Date.TryParseExact(CStr(value), {"d/M/yyyy", "d/M/yyyy H:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d.ToString(DateStorageFormat, CultureInfo.InvariantCulture)
            Return value
        End Function

        Friend Function LocalPath(path As String) As String
            Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        ' Attaches the file on conn (once) and returns the schema name that reaches its tables ("main" for the file itself).
        Friend Function AttachFile(conn As SqliteConnection, file As String) As String
            Dim full = IO.Path.GetFullPath(LocalPath(file))
            Dim n = 0
            Using cmd As New SqliteCommand("PRAGMA database_list", conn)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        n += 1
                        Dim f = If(TypeOf r(2) Is DBNull, "", CStr(r(2)))
                        If f <> "" AndAlso String.Equals(IO.Path.GetFullPath(f), full, StringComparison.OrdinalIgnoreCase) Then Return CStr(r(1))
                    End While
                End Using
            End Using
            Dim name = "db" & n
            Using cmd As New SqliteCommand("ATTACH DATABASE @f AS " & name, conn)
                cmd.Parameters.AddWithValue("@f", full)
                cmd.ExecuteNonQuery()
            End Using
            Return name
        End Function

        Private Sub AttachLinkedFiles(conn As SqliteConnection)
            Dim files As New List(Of String)
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name = 'MSysLinks' COLLATE NOCASE", conn)
                If cmd.ExecuteScalar() Is Nothing Then Return
            End Using
            Using cmd As New SqliteCommand("SELECT DISTINCT DataSource FROM MSysLinks WHERE DataSource IS NOT NULL", conn)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        files.Add(CStr(r(0)))
                    End While
                End Using
            End Using
            For Each f In files
                If File.Exists(LocalPath(f)) Then AttachFile(conn, f)
            Next
        End Sub

        Private Function RegisterFunctions() As Boolean
            For Each t In GetType(AccessStore).Assembly.GetTypes()
                If t.IsSubclassOf(GetType(SqliteFunction)) AndAlso t.GetCustomAttributes(GetType(SqliteFunctionAttribute), False).Length > 0 Then
                    SqliteFunction.RegisterFunction(t)
                End If
            Next
            Return True
        End Function

    End Module

End Namespace
