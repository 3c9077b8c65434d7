' Stands in for ADO's Find/Filter criteria: "field op value" joined by And/Or, values 'text', #date#, numbers or Null, Like with * or %.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace ADODB

    Friend Class Criterion

        Private ReadOnly _text As String
        Private ReadOnly _rs As Recordset
        Private _p As Integer

        Private Sub New(text As String, rs As Recordset)
            _text = text
            _rs = rs
        End Sub

        ' The criteria as a test of a row's values.
        Public Shared Function Parse(text As String, rs As Recordset) As Func(Of Object(), Boolean)
            Dim c As New Criterion(text, rs)
            Dim test = c.OrExpr()
            c.SkipSpace()
            If c._p < text.Length Then c.Fail()
            Return test
        End Function

        Private Sub Fail()
            Throw New ArgumentException("Arguments are of the wrong type, are out of acceptable range, or are in conflict with one another: " & _text)
        End Sub

        Private Sub SkipSpace()
            While _p < _text.Length AndAlso Char.IsWhiteSpace(_text(_p)) : _p += 1 : End While
        End Sub

        Private Function Word(w As String) As Boolean
            SkipSpace()
            If String.Compare(_text, _p, w, 0, w.Length, StringComparison.OrdinalIgnoreCase) = 0 AndAlso
               (_p + w.Length >= _text.Length OrElse Not Char.IsLetterOrDigit(_text(_p + w.Length))) Then
                _p += w.Length
                Return True
            End If
            Return False
        End Function

        Private Function OrExpr() As Func(Of Object(), Boolean)
            Dim a = AndExpr()
            ' And binds tighter than Or here, while ADO's Filter gives neither precedence over the
            ' other.
            While Word("or")
                Dim l = a, r = AndExpr()
                a = Function(row) l(row) OrElse r(row)
            End While
            Return a
        End Function

        Private Function AndExpr() As Func(Of Object(), Boolean)
            Dim a = Factor()
            While Word("and")
                Dim l = a, r = Factor()
                a = Function(row) l(row) AndAlso r(row)
            End While
            Return a
        End Function

        Private Function Factor() As Func(Of Object(), Boolean)
            SkipSpace()
            ' Any parenthesised group is accepted, including an Or group then joined to another
            ' clause by And, a form that ADO's Filter refuses.
            If _p < _text.Length AndAlso _text(_p) = "("c Then
                _p += 1
                Dim e = OrExpr()
                SkipSpace()
                If _p >= _text.Length OrElse _text(_p) <> ")"c Then Fail()
                _p += 1
                Return e
            End If
            Dim col = _rs.FieldIndex(Name())
            SkipSpace()
            Dim m = Regex.Match(_text.Substring(_p), "^(<>|<=|>=|=|<|>|like\b)", RegexOptions.IgnoreCase)
            If Not m.Success Then Fail()
            _p += m.Length
            Dim op = m.Value.ToLowerInvariant()
            Dim lit = Literal()
            If op = "like" Then
                ' A * or % anywhere in the pattern matches any run of characters, while ADO's
                ' Filter and Find allow a wildcard only at the end of the pattern or at both ends
                ' and reject others.
                Dim re As New Regex("^" & Regex.Escape(Convert.ToString(lit, CultureInfo.InvariantCulture)).Replace("\*", ".*").Replace("%", ".*") & "$",
                                    RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Return Function(row) Not TypeOf row(col) Is DBNull AndAlso re.IsMatch(Convert.ToString(row(col), CultureInfo.InvariantCulture))
            End If
            Return Function(row) Compare(row(col), op, lit)
        End Function

        Private Function Name() As String
            SkipSpace()
            If _p < _text.Length AndAlso _text(_p) = "["c Then
                Dim e = _text.IndexOf("]"c, _p)
                If e < 0 Then Fail()
                Dim n = _text.Substring(_p + 1, e - _p - 1)
                _p = e + 1
                Return n
            End If
            Dim m = Regex.Match(_text.Substring(_p), "^[\w.]+")
            If Not m.Success Then Fail()
            _p += m.Length
            Return m.Value
        End Function

        Private Function Literal() As Object
            SkipSpace()
            If _p >= _text.Length Then Fail()
            Dim c = _text(_p)
            If c = "'"c OrElse c = "#"c Then
                Dim v As New Text.StringBuilder
                _p += 1
                While True
                    If _p >= _text.Length Then Fail()
                    If _text(_p) = c Then
                        If c = "'"c AndAlso _p + 1 < _text.Length AndAlso _text(_p + 1) = "'"c Then
                            v.Append(c) : _p += 2 : Continue While
                        End If
                        _p += 1
                        Exit While
                    End If
                    v.Append(_text(_p)) : _p += 1
                End While
                If c = "'"c Then Return v.ToString()
                Dim d As Date
                If Not AccessSqlite.AccessSql.ParseDate(v.ToString(), d) Then Fail()
                Return d
            End If
            If Word("null") Then Return DBNull.Value
            If Word("true") Then Return -1.0
            If Word("false") Then Return 0.0
            Dim m = Regex.Match(_text.Substring(_p), "^[-+]?[\d.]+")
            If Not m.Success Then Fail()
            _p += m.Length
            Return Double.Parse(m.Value, CultureInfo.InvariantCulture)
        End Function

        ' Compares as Jet does: Null only with Null, dates as dates, numbers as numbers, text without regard to case.
        Private Shared Function Compare(v As Object, op As String, lit As Object) As Boolean
            If TypeOf lit Is DBNull Then Return If(op = "=", TypeOf v Is DBNull, If(op = "<>", Not TypeOf v Is DBNull, False))
            If TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then v = If(CBool(v), -1, 0)
            Dim c As Integer
            Dim d As Date
            If TypeOf v Is Date OrElse TypeOf lit Is Date Then
                If Not AccessSqlite.AccessSql.ToDate(v, d) Then Return False
                Dim l As Date
                If Not AccessSqlite.AccessSql.ToDate(lit, l) Then Return False
                c = d.CompareTo(l)
            ElseIf TypeOf v Is String AndAlso TypeOf lit Is String Then
                c = String.Compare(CStr(v), CStr(lit), StringComparison.CurrentCultureIgnoreCase)
            Else
                c = Conversion.Val(Convert.ToString(v, CultureInfo.InvariantCulture)).CompareTo(Conversion.Val(Convert.ToString(lit, CultureInfo.InvariantCulture)))
            End If
            Select Case op
                Case "=" : Return c = 0
                Case "<>" : Return c <> 0
                Case "<" : Return c < 0
                Case ">" : Return c > 0
                Case "<=" : Return c <= 0
                Case Else : Return c >= 0
            End Select
        End Function

    End Class

End Namespace
