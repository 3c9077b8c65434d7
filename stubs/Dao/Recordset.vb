' Stands in for DAO's Recordset, Fields and Field (Microsoft.Office.Interop.Access.Dao) over SQLite.
Option Compare Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports AccessSqlite

Namespace Microsoft.Office.Interop.Access.Dao

    ' All rows are read when opened. A table name, or a plain "select ... from <table> [where ...] [order by ...]",
    ' keeps each row's rowid, so Edit/AddNew/Update/Delete write back to that table; anything else is read-only.
    Public Class Recordset
        Private ReadOnly conn As SqliteConnection
        Private ReadOnly table As String
        Private ReadOnly names As New List(Of String)
        Private ReadOnly rows As New List(Of Object())
        Private ReadOnly rowIds As New List(Of Long)
        Private pos As Integer
        Private buffer As Object()
        Private adding As Boolean
        Private ReadOnly changed As New List(Of Integer)

        Public ReadOnly Property Fields As Fields
        Public Property Index As String = ""
        Public ReadOnly Property NoMatch As Boolean

        Friend Sub New(conn As SqliteConnection, source As String)
            Me.conn = conn
            Dim sql As String = source.Trim
            If Not Regex.IsMatch(sql, "\s") Then sql = "select * from " & sql
            Dim m = Regex.Match(sql, "^select\s+(?<cols>[^(]*?)\s+from\s+(?<t>\[[^\];]+\]|\w+)\s*(?<rest>(where|order\s+by)\b.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success AndAlso Not Regex.IsMatch(m.Groups("cols").Value, "^distinct\b", RegexOptions.IgnoreCase) _
                AndAlso Not Regex.IsMatch(m.Groups("rest").Value, "\b(join|group\s+by|union)\b", RegexOptions.IgnoreCase) Then
                table = m.Groups("t").Value.Trim("["c, "]"c)
                sql = "select " & m.Groups("t").Value & ".rowid, " & sql.Substring(m.Groups("cols").Index)
            End If
            Using cmd As New SqliteCommand(AccessStore.Translate(conn, sql), conn), rd = cmd.ExecuteReader()
                Dim first As Integer = If(table Is Nothing, 0, 1)
                For i As Integer = first To rd.FieldCount - 1
                    names.Add(rd.GetName(i))
                Next
                While rd.Read()
                    Dim row(names.Count - 1) As Object
                    For i As Integer = 0 To names.Count - 1
                        row(i) = rd.GetValue(first + i)
                    Next
                    rows.Add(row)
                    If table IsNot Nothing Then rowIds.Add(rd.GetInt64(0))
                End While
            End Using
            Fields = New Fields(Me, names)
        End Sub

        ' rs!field and rs("field"): the field's value, read and written.
        Default Public Property Item(Index As Object) As Object
            Get
                Return Fields(Index).Value
            End Get
            Set(value As Object)
                Fields(Index).Value = value
            End Set
        End Property

        Friend Property FieldValue(i As Integer) As Object
            Get
                If buffer IsNot Nothing Then Return buffer(i)
                Return rows(pos)(i)
            End Get
            Set(value As Object)
                ' Setting a field without Edit or AddNew starts an edit in this stub, unlike DAO,
                ' which raises an error asking for AddNew or Edit first.
                If buffer Is Nothing Then Edit()
                buffer(i) = value
                If Not changed.Contains(i) Then changed.Add(i)
            End Set
        End Property

        ''' <summary>
        ''' Gives every row at once in this stub, unlike DAO, where a dynaset or snapshot counts
        ''' only the rows reached until MoveLast is called.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return pos < 0 OrElse rows.Count = 0
            End Get
        End Property

        Public Sub MoveFirst()
            Move(0)
        End Sub

        Public Sub MoveLast()
            Move(rows.Count - 1)
        End Sub

        ''' <summary>
        ''' MoveNext at EOF, or MovePrevious at BOF, just steps further in this stub, unlike DAO,
        ''' which raises a no-current-record error.
        ''' </summary>
        Public Sub MoveNext()
            Move(pos + 1)
        End Sub

        Public Sub MovePrevious()
            Move(pos - 1)
        End Sub

        ' Moving drops an edit that was not updated, as DAO does.
        Private Sub Move(i As Integer)
            buffer = Nothing
            pos = i
        End Sub

        Public Sub Edit()
            buffer = CType(rows(pos).Clone(), Object())
            adding = False
            changed.Clear()
        End Sub

        Public Sub AddNew()
            buffer = Enumerable.Repeat(Of Object)(DBNull.Value, names.Count).ToArray()
            adding = True
            changed.Clear()
        End Sub

        ' After an added row is saved the current row is the one before AddNew; the new row is last in the set.
        Public Sub Update(Optional UpdateType As Integer = 1, Optional Force As Boolean = False)
            If buffer Is Nothing Then Throw New InvalidOperationException("Update or CancelUpdate without AddNew or Edit.")
            Using cmd As New SqliteCommand("", conn)
                For Each i In changed
                    cmd.Parameters.AddWithValue("@p" & i, AccessStore.ToStored(buffer(i)))
                Next
                If adding Then
                    If changed.Count = 0 Then
                        cmd.CommandText = "insert into " & Quote(table) & " default values"
                    Else
                        cmd.CommandText = "insert into " & Quote(table) & " (" & String.Join(", ", changed.Select(Function(i) Quote(names(i)))) &
                            ") values (" & String.Join(", ", changed.Select(Function(i) "@p" & i)) & ")"
                    End If
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "select last_insert_rowid()"
                    rowIds.Add(CLng(cmd.ExecuteScalar()))
                    rows.Add(buffer)
                ElseIf changed.Count > 0 Then
                    cmd.CommandText = "update " & Quote(table) & " set " & String.Join(", ", changed.Select(Function(i) Quote(names(i)) & " = @p" & i)) &
                        " where rowid = @rowid"
                    cmd.Parameters.AddWithValue("@rowid", rowIds(pos))
                    cmd.ExecuteNonQuery()
                    rows(pos) = buffer
                End If
            End Using
            buffer = Nothing
        End Sub

        ' The row goes from the table and the set; MoveNext then reaches the row that followed it.
        Public Sub Delete()
            Using cmd As New SqliteCommand("delete from " & Quote(table) & " where rowid = @rowid", conn)
                cmd.Parameters.AddWithValue("@rowid", rowIds(pos))
                cmd.ExecuteNonQuery()
            End Using
            rows.RemoveAt(pos)
            rowIds.RemoveAt(pos)
            buffer = Nothing
            ' The row before the deleted one becomes current in this stub; in DAO the deleted row
            ' stays current and reading it raises an error.
            pos -= 1
        End Sub

        ' Finds the first row of the set whose key equals Keys: the columns of the index named by Index
        ' (PRAGMA index_info), or of the primary key when no Index is set. Only "=" is supported.
        Public Sub Seek(Comparison As String, ParamArray Keys() As Object)
            If Comparison.Trim <> "=" Then Throw New NotSupportedException("Seek " & Comparison)
            Dim cols As New List(Of Integer)
            ' With no Index set the primary key is used in this stub, unlike DAO, where Seek
            ' without a current index raises an error.
            Dim sql As String = If(Index = "", "select name from pragma_table_info(@t) where pk > 0 order by pk",
                                   "select name from pragma_index_info(@i) order by seqno")
            Using cmd As New SqliteCommand(sql, conn)
                cmd.Parameters.AddWithValue("@t", table)
                cmd.Parameters.AddWithValue("@i", Index)
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        cols.Add(Fields.IndexOf(rd.GetString(0)))
                    End While
                End Using
            End Using
            _NoMatch = True
            For r As Integer = 0 To rows.Count - 1
                Dim found As Boolean = True
                For k As Integer = 0 To Math.Min(cols.Count, Keys.Length) - 1
                    Dim v As Object = rows(r)(cols(k))
                    If IsDBNull(v) OrElse IsDBNull(Keys(k)) OrElse v <> Keys(k) Then found = False
                Next
                If found Then
                    _NoMatch = False
                    Move(r)
                    Exit Sub
                End If
            Next
        End Sub

        ' Finds the first row of the set that meets Criteria (a where clause on the set's table).
        Public Sub FindFirst(Criteria As String)
            Dim ids As New List(Of Long)
            Using cmd As New SqliteCommand(AccessStore.Translate(conn, "select rowid from " & table & " where " & Criteria), conn), rd = cmd.ExecuteReader()
                While rd.Read()
                    ids.Add(rd.GetInt64(0))
                End While
            End Using
            Dim r As Integer = rowIds.FindIndex(Function(id) ids.Contains(id))
            _NoMatch = r < 0
            If r >= 0 Then Move(r)
        End Sub

        Public Sub Close()
            buffer = Nothing
        End Sub

        Private Shared Function Quote(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function
    End Class

    Public Class Fields
        Private ReadOnly owner As Recordset
        Private ReadOnly names As List(Of String)

        Friend Sub New(owner As Recordset, names As List(Of String))
            Me.owner = owner
            Me.names = names
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim i As Integer = If(TypeOf Index Is String, IndexOf(CStr(Index)), CInt(Index))
                If i < 0 OrElse i >= names.Count Then Throw New IndexOutOfRangeException("Item not found in this collection: " & CStr(Index))
                Return New Field(owner, i, names(i))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return names.Count
            End Get
        End Property

        Friend Function IndexOf(name As String) As Integer
            Return names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class Field
        Private ReadOnly owner As Recordset
        Private ReadOnly ordinal As Integer

        Public ReadOnly Property Name As String

        Friend Sub New(owner As Recordset, ordinal As Integer, name As String)
            Me.owner = owner
            Me.ordinal = ordinal
            Me.Name = name
        End Sub

        Public Property Value As Object
            Get
                Return owner.FieldValue(ordinal)
            End Get
            Set(value As Object)
                owner.FieldValue(ordinal) = value
            End Set
        End Property
    End Class

End Namespace
