' Stands in for ADODB.Recordset, Fields and Field: a static snapshot of the rows, edits written back to the table by rowid.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports AccessSqlite

Namespace ADODB

    Public Class Recordset

        Private _conn As Connection
        Private _names As New List(Of String)
        Private _types As New List(Of String)
        Private _rows As New List(Of Object())
        Private _rowIds As New List(Of Long)
        Private _table As String                       ' the table edits go to; Nothing when read-only
        Private _view As New List(Of Integer)          ' indexes of the rows the filter lets through
        Private _deleted As New HashSet(Of Integer)
        Private _pos As Integer                        ' position in _view; -1 = BOF, _view.Count = EOF
        Private _pending As New Dictionary(Of Integer, Object)
        Private _adding As Boolean
        Private _posBeforeAdd As Integer
        Private _filter As Object = ""
        Private _open As Boolean

        Friend RowsAffected As Integer

        Public ReadOnly Property Fields As New Fields(Me)

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public ReadOnly Property State As Integer
            Get
                Return If(_open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ''' <summary>
        ''' CursorType, LockType and Options are ignored. The rows are always a static snapshot, and
        ''' a lone name is taken as a table whatever Options says. Edits are allowed whenever the
        ''' rowid query succeeds, where ADO's default adLockReadOnly would refuse them.
        ''' </summary>
        Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing,
                        Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                        Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
            If _open Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            Dim values As New List(Of Object)
            Dim sql As String
            If TypeOf Source Is Command Then
                Dim cmd = DirectCast(Source, Command)
                sql = cmd.CommandText
                values.AddRange(cmd.Parameters.Items.Select(Function(p) p.Value))
                If ActiveConnection Is Nothing Then ActiveConnection = cmd.ActiveConnection
            Else
                sql = CStr(Source)
            End If
            If TypeOf ActiveConnection Is String Then
                Dim c As New Connection
                c.Open(CStr(ActiveConnection))
                ActiveConnection = c
            End If
            _conn = DirectCast(ActiveConnection, Connection)
            If Regex.IsMatch(sql, "^\s*\[?\w+\]?\s*$") Then sql = "SELECT * FROM [" & sql.Trim().Trim("["c, "]"c) & "]"

            _deleted.Clear() : _pending.Clear()
            _adding = False : _filter = "" : _table = Nothing
            Dim table As String = Nothing
            Dim withId = AccessSql.WithRowId(sql, table)
            Dim hasRows As Boolean
            If withId IsNot Nothing Then
                Try
                    hasRows = Read(withId, values, True)
                    _table = table
                Catch ex As SqliteException
                    withId = Nothing
                End Try
            End If
            If withId Is Nothing Then hasRows = Read(sql, values, False)
            If Not hasRows Then Return
            _open = True
            SetView()
        End Sub

        ' Runs the statement; keeps its rows when it gives any (the last column being the rowid when withId).
        Private Function Read(sql As String, values As List(Of Object), withId As Boolean) As Boolean
            _names.Clear() : _types.Clear() : _rows.Clear() : _rowIds.Clear()
            Using cmd = NewCommand(sql, values)
                Using r = cmd.ExecuteReader()
                    RowsAffected = r.RecordsAffected
                    If r.FieldCount = 0 Then Return False
                    Dim n = r.FieldCount - If(withId, 1, 0)
                    For i = 0 To n - 1
                        _names.Add(r.GetName(i))
                        _types.Add(r.GetDataTypeName(i))
                    Next
                    While r.Read()
                        Dim row(n - 1) As Object
                        For i = 0 To n - 1 : row(i) = ValueOf(r, i) : Next
                        _rows.Add(row)
                        _rowIds.Add(If(withId, r.GetInt64(n), -1))
                    End While
                    Return True
                End Using
            End Using
        End Function

        Private Function NewCommand(accessSql As String, values As IEnumerable(Of Object)) As SqliteCommand
            Dim db = _conn.Database
            Dim cmd As New SqliteCommand(AccessStore.Translate(db, accessSql), db)
            For Each v In values
                cmd.Parameters.Add(New SqliteParameter With {.Value = AccessStore.ToStored(v)})
            Next
            Return cmd
        End Function

        ' A stored value as the recordset gives it: a computed column (Max of a date ...) in the date storage form is a date;
        ' text in a date column not in the storage form is read as typed, day first.
        Private Shared Function ValueOf(r As SqliteDataReader, i As Integer) As Object
            Try
                Dim v = r.GetValue(i)
                If TypeOf v Is String AndAlso r.GetDataTypeName(i) = "" AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then
                    Return Date.ParseExact(CStr(v), AccessStore.DateStorageFormat, CultureInfo.InvariantCulture)
                End If
                Return v
            Catch ex As FormatException
                Dim text = r.GetString(i)
                Dim d As Date
                If AccessSql.ParseDate(text, d, True) Then Return d
                Return text
            End Try
        End Function

        Public Sub Close()
            If Not _open Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            _open = False
            ' A new row or pending edits are dropped without being written, while ADO raises an
            ' error when Close is called during an edit in immediate update mode.
            _rows.Clear() : _view.Clear() : _pending.Clear() : _adding = False
        End Sub

        ' ---- position ----

        Public ReadOnly Property EOF As Boolean
            Get
                Return _pos >= _view.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return _pos < 0 OrElse _view.Count = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                ' This is always the real count of rows in view less deleted ones, even where ADO
                ' would give -1 for a forward-only cursor, since Open ignores CursorType.
                Return _view.Count - _view.Where(Function(i) _deleted.Contains(i)).Count()
            End Get
        End Property

        Public Sub MoveFirst()
            Commit()
            _pos = NextLive(0, 1)
            If _pos >= _view.Count Then NoCurrentRecord()
        End Sub

        Public Sub MoveLast()
            Commit()
            _pos = NextLive(_view.Count - 1, -1)
            If _pos < 0 Then NoCurrentRecord()
        End Sub

        Public Sub MoveNext()
            If EOF Then NoCurrentRecord()
            Commit()
            _pos = NextLive(_pos + 1, 1)
        End Sub

        Public Sub MovePrevious()
            If _pos < 0 Then NoCurrentRecord()
            Commit()
            _pos = NextLive(_pos - 1, -1)
        End Sub

        ' The first position from p in direction dir whose row is not deleted (-1 or _view.Count when none).
        Private Function NextLive(p As Integer, dir As Integer) As Integer
            While p >= 0 AndAlso p < _view.Count AndAlso _deleted.Contains(_view(p))
                p += dir
            End While
            Return Math.Max(-1, Math.Min(p, _view.Count))
        End Function

        Private Shared Sub NoCurrentRecord()
            Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Sub

        Private Function CurrentRow() As Integer
            If _pos < 0 OrElse _pos >= _view.Count OrElse _deleted.Contains(_view(_pos)) Then NoCurrentRecord()
            Return _view(_pos)
        End Function

        ' ---- fields ----

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return _names.Count
            End Get
        End Property

        Friend Function FieldName(i As Integer) As String
            Return _names(i)
        End Function

        Friend Function FieldType(i As Integer) As String
            Return _types(i)
        End Function

        Friend Function FieldIndex(name As String) As Integer
            Dim i = _names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & name)
            Return i
        End Function

        Friend Function GetValue(i As Integer) As Object
            Dim row = CurrentRow()
            If _pending.ContainsKey(i) Then Return _pending(i)
            Return _rows(row)(i)
        End Function

        Friend Sub SetValue(i As Integer, value As Object)
            CurrentRow()
            _pending(i) = If(value, DBNull.Value)
        End Sub

        ' ---- editing ----

        Public Sub AddNew(Optional FieldList As Object = Nothing, Optional Values As Object = Nothing)
            ' FieldList and Values are ignored, so the new row starts all Null, while ADO would
            ' set those fields and save the row at once.
            Commit()
            Dim row(_names.Count - 1) As Object
            For i = 0 To row.Length - 1 : row(i) = DBNull.Value : Next
            _rows.Add(row)
            _rowIds.Add(-1)
            _view.Add(_rows.Count - 1)
            _posBeforeAdd = _pos
            _pos = _view.Count - 1
            _adding = True
        End Sub

        Public Sub Update(Optional Fields As Object = Nothing, Optional Values As Object = Nothing)
            ' Fields and Values are ignored, while ADO would assign them to the current row before
            ' saving it.
            Commit()
        End Sub

        Public Sub UpdateBatch(Optional AffectRecords As AffectEnum = AffectEnum.adAffectAll)
            ' AffectRecords is ignored and only the current row's pending edits are written,
            ' because edits are written on every move here rather than held for a batch as ADO
            ' does under adLockBatchOptimistic.
            Commit()
        End Sub

        ' A new row or edits not yet written.
        Public ReadOnly Property EditMode As EditModeEnum
            Get
                Return If(_adding, EditModeEnum.adEditAdd, If(_pending.Count > 0, EditModeEnum.adEditInProgress, EditModeEnum.adEditNone))
            End Get
        End Property

        Public Sub CancelUpdate()
            If _adding Then
                _view.RemoveAt(_view.Count - 1)
                _rows.RemoveAt(_rows.Count - 1)
                _rowIds.RemoveAt(_rowIds.Count - 1)
                _pos = _posBeforeAdd
            End If
            _adding = False
            _pending.Clear()
        End Sub

        Public Sub Delete(Optional AffectRecords As AffectEnum = AffectEnum.adAffectCurrent)
            ' AffectRecords is ignored and only the current row is deleted, where ADO with
            ' adAffectGroup deletes every row the Filter lets through.
            Dim row = CurrentRow()
            If _adding Then CancelUpdate() : Return
            _pending.Clear()
            NeedTable()
            Using cmd = NewCommand("DELETE FROM " & _table & " WHERE rowid = ?", {_rowIds(row)})
                cmd.ExecuteNonQuery()
            End Using
            _deleted.Add(row)
        End Sub

        ' Writes the pending new row or edits of the current row to the table.
        Private Sub Commit()
            If Not _adding AndAlso _pending.Count = 0 Then Return
            Dim row = _view(_pos)
            NeedTable()
            Dim cols = _pending.Keys.ToList()
            Dim values = cols.Select(Function(i) ToColumn(i, _pending(i))).ToList()
            Dim names = cols.Select(Function(i) "[" & _names(i) & "]")
            If _adding Then
                Dim sql = "INSERT INTO " & _table & If(cols.Count = 0, " DEFAULT VALUES",
                          " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", cols.Select(Function(i) "?")) & ")")
                Using cmd = NewCommand(sql, values)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = NewCommand("SELECT last_insert_rowid()", {})
                    _rowIds(row) = CLng(cmd.ExecuteScalar())
                End Using
            Else
                values.Add(_rowIds(row))
                Using cmd = NewCommand("UPDATE " & _table & " SET " & String.Join(", ", names.Select(Function(n) n & " = ?")) & " WHERE rowid = ?", values)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            _adding = False
            _pending.Clear()
            Reload(row)
        End Sub

        ' Reads a written row back (defaults, numbering and stored forms as the table has them).
        Private Sub Reload(row As Integer)
            Using cmd = NewCommand("SELECT * FROM " & _table & " WHERE rowid = ?", {_rowIds(row)})
                Using r = cmd.ExecuteReader()
                    If Not r.Read() Then Return
                    For i = 0 To r.FieldCount - 1
                        Dim name = r.GetName(i)
                        Dim k = _names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                        If k >= 0 Then _rows(row)(k) = ValueOf(r, i)
                    Next
                End Using
            End Using
        End Sub

        Private Sub NeedTable()
            If _table Is Nothing Then Throw New InvalidOperationException("Current Recordset does not support updating. This may be a limitation of the provider, or of the selected locktype.")
        End Sub

        ' A value as the column stores it: text written to a date column is read as a date (day first, as typed).
        Private Function ToColumn(i As Integer, value As Object) As Object
            Dim d As Date
            If TypeOf value Is String AndAlso _types(i).ToUpperInvariant().Contains("DATE") AndAlso AccessSql.ParseDate(CStr(value), d, True) Then value = d
            Return AccessStore.ToStored(value)
        End Function

        ' ---- find, filter, text ----

        Public Sub Find(Criteria As String, Optional SkipRecords As Integer = 0,
                        Optional SearchDirection As SearchDirectionEnum = SearchDirectionEnum.adSearchForward, Optional Start As Object = Nothing)
            ' Criteria may join several columns with And/Or and parentheses, which ADO's Find
            ' rejects because it takes one column only. Start is ignored, so the search begins at
            ' the current position rather than at a bookmark.
            Dim test = Criterion.Parse(Criteria, Me)
            Commit()
            Dim dir = If(SearchDirection = SearchDirectionEnum.adSearchBackward, -1, 1)
            Dim p = Math.Max(_pos, 0) + SkipRecords * dir
            While p >= 0 AndAlso p < _view.Count
                If Not _deleted.Contains(_view(p)) AndAlso test(_rows(_view(p))) Then _pos = p : Return
                p += dir
            End While
            _pos = If(dir > 0, _view.Count, -1)
        End Sub

        Public Property Filter As Object
            Get
                Return _filter
            End Get
            Set(value As Object)
                Commit()
                _filter = value
                SetView()
            End Set
        End Property

        Private Sub SetView()
            ' Only string criteria filter here. A FilterGroupEnum value or an array of bookmarks,
            ' which ADO accepts, is treated as no filter and lets every live row through.
            Dim text = If(TypeOf _filter Is String, CStr(_filter), "")
            Dim test = If(text.Trim() = "", Nothing, Criterion.Parse(text, Me))
            _view.Clear()
            For i = 0 To _rows.Count - 1
                If Not _deleted.Contains(i) AndAlso (test Is Nothing OrElse test(_rows(i))) Then _view.Add(i)
            Next
            _pos = 0
        End Sub

        ' The rows from the current one on, as text (columns and rows each ended by their delimiters, as ADO writes them).
        Public Function GetString(Optional StringFormat As StringFormatEnum = StringFormatEnum.adClipString, Optional NumRows As Integer = -1,
                                  Optional ColumnDelimeter As String = vbTab, Optional RowDelimeter As String = vbCr, Optional NullExpr As String = "") As String
            If EOF OrElse BOF Then NoCurrentRecord()
            Commit()
            Dim sb As New StringBuilder
            Dim n = 0
            While _pos < _view.Count AndAlso (NumRows < 0 OrElse n < NumRows)
                If Not _deleted.Contains(_view(_pos)) Then
                    Dim row = _rows(_view(_pos))
                    For i = 0 To row.Length - 1
                        If i > 0 Then sb.Append(ColumnDelimeter)
                        sb.Append(If(TypeOf row(i) Is DBNull, NullExpr, CStr(row(i))))
                    Next
                    sb.Append(RowDelimeter)
                    n += 1
                End If
                _pos += 1
            End While
            Return sb.ToString()
        End Function

    End Class

    Public Class Fields

        Private ReadOnly _rs As Recordset

        Friend Sub New(rs As Recordset)
            _rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _rs.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                If TypeOf Index Is String Then Return New Field(_rs, _rs.FieldIndex(CStr(Index)))
                Dim i = CInt(Index)
                If i < 0 OrElse i >= _rs.FieldCount Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(_rs, i)
            End Get
        End Property

    End Class

    ' A column of the current row. Also stands as its value where the code uses it as one (s = rs("x"), CDate(field)).
    Public Class Field
        Implements IConvertible

        Private ReadOnly _rs As Recordset
        Private ReadOnly _index As Integer

        Friend Sub New(rs As Recordset, index As Integer)
            _rs = rs
            _index = index
        End Sub

        Public Property Value As Object
            Get
                Return _rs.GetValue(_index)
            End Get
            Set(v As Object)
                _rs.SetValue(_index, v)
            End Set
        End Property

        Public ReadOnly Property Name As String
            Get
                Return _rs.FieldName(_index)
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Dim t = _rs.FieldType(_index).ToUpperInvariant()
                If t.Contains("DATE") OrElse t.Contains("TIME") Then Return DataTypeEnum.adDate
                If t.Contains("BIT") OrElse t.Contains("BOOL") Then Return DataTypeEnum.adBoolean
                If t.Contains("INT") Then Return DataTypeEnum.adInteger
                If t.Contains("DOUB") OrElse t.Contains("REAL") OrElse t.Contains("FLOA") Then Return DataTypeEnum.adDouble
                If t.Contains("NUM") OrElse t.Contains("DEC") Then Return DataTypeEnum.adNumeric
                If t.Contains("BLOB") Then Return DataTypeEnum.adLongVarBinary
                If t.Contains("MEMO") Then Return DataTypeEnum.adLongVarWChar
                Return DataTypeEnum.adVarWChar
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function

        Public Shared Narrowing Operator CType(f As Field) As String
            Return CStr(f.Value)
        End Operator

        Private Function Conv() As IConvertible
            Return DirectCast(If(TypeOf Value Is IConvertible, Value, Convert.ToString(Value)), IConvertible)
        End Function

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Conv().GetTypeCode()
        End Function
        Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Conv().ToBoolean(p)
        End Function
        Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Conv().ToChar(p)
        End Function
        Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Conv().ToSByte(p)
        End Function
        Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Conv().ToByte(p)
        End Function
        Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Conv().ToInt16(p)
        End Function
        Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Conv().ToUInt16(p)
        End Function
        Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Conv().ToInt32(p)
        End Function
        Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Conv().ToUInt32(p)
        End Function
        Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Conv().ToInt64(p)
        End Function
        Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Conv().ToUInt64(p)
        End Function
        Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Conv().ToSingle(p)
        End Function
        Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Conv().ToDouble(p)
        End Function
        Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Conv().ToDecimal(p)
        End Function
        Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Conv().ToDateTime(p)
        End Function
        Public Function ToString1(p As IFormatProvider) As String Implements IConvertible.ToString
            Return Conv().ToString(p)
        End Function
        Public Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Conv().ToType(t, p)
        End Function
    End Class

End Namespace
