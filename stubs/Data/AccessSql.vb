' Stands in for the Jet SQL dialect: turns Access SQL into SQLite SQL and supplies the Access functions SQLite lacks.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace AccessSqlite

    Friend Module AccessSql

        Private Const Lit As Char = ChrW(1)    ' marks a string literal taken out of the text: Lit & index & Lit
        Private Const Nam As Char = ChrW(2)    ' marks a [bracketed] name taken out of the text: Nam & index & Nam
        Private Const Opts As RegexOptions = RegexOptions.IgnoreCase

        ' Functions whose result is text: a + beside one of them joins text.
        Private ReadOnly TextFunctions As String() = {"str", "ltrim", "rtrim", "trim", "mid", "ucase", "chr", "format"}

        ''' <summary>
        ''' LIKE patterns pass through unchanged, so Jet's * and ? wildcards reach SQLite, whose
        ''' LIKE matches only % and _.
        ''' </summary>
        Public Function Translate(conn As SqliteConnection, accessSql As String) As String
            Dim strings As New List(Of String)
            Dim names As New List(Of String)
            Dim s = Mask(accessSql, strings, names)

            ' [; PWD=..;DATABASE=<file>].[Table] -> schema.[Table], the file attached on conn
            s = Regex.Replace(s, Nam & "(\d+)" & Nam & "\s*\.",
                Function(m)
                    Dim n = names(CInt(m.Groups(1).Value))
                    Dim db = Regex.Match(n, "DATABASE\s*=\s*([^;]*)", Opts)
                    If Not n.TrimStart().StartsWith(";") OrElse Not db.Success Then Return m.Value
                    Return AccessStore.AttachFile(conn, db.Groups(1).Value.Trim()) & "."
                End Function)
            s = Regex.Replace(s, "\bdelete\s+(?:[\w" & Nam & "]+\.)?\*\s*from\b", "DELETE FROM", Opts)
            s = Regex.Replace(s, "\b(from|join|into|update)(\s+)group\b(?!\s+by\b)", "$1$2[group]", Opts)
            s = Regex.Replace(s, "\bgroup\.", "[group].", Opts)
            s = Regex.Replace(s, "\bisnull(\s*\()", "JETISNULL$1", Opts)     ' ISNULL is an SQLite operator
            s = Regex.Replace(s, "\btrue\b", "-1", Opts)
            s = Regex.Replace(s, "\bfalse\b", "0", Opts)
            UpdatedDates(conn, s, strings, names)
            ' Jet's & takes Null as empty text ('a' & Null gives 'a'), but SQLite's || gives NULL
            ' when either side is NULL, so one Null field here empties the whole joined result.
            s = s.Replace("&", "||")
            s = TextPlus(s)
            s = TopToLimit(s)
            s = ValComparisons(s, strings)
            InsertedDates(conn, s, strings, names)

            Return Unmask(s, strings, names)
        End Function

        ' INSERT INTO t (cols) VALUES ('text', ..): text going into a date column is read as a date (day first, as the
        ' screens write it) and stored in the one date form, as Jet turns text into a Date/Time value.
        Private Sub InsertedDates(conn As SqliteConnection, s As String, strings As List(Of String), names As List(Of String))
            Dim m = Regex.Match(s, "^\s*insert\s+into\s+(\w+|" & Nam & "\d+" & Nam & ")\s*\(([^()]*)\)\s*values\s*\(([^()]*)\)\s*;?\s*$", Opts)
            If Not m.Success Then Return
            Dim cols = Unmask(m.Groups(2).Value, strings, names).Split(","c).Select(Function(c) c.Trim().Trim("["c, "]"c)).ToList()
            Dim vals = m.Groups(3).Value.Split(","c).Select(Function(v) v.Trim()).ToList()
            If cols.Count <> vals.Count Then Return
            Dim dateCols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using cmd As New SqliteCommand("PRAGMA table_info(" & Unmask(m.Groups(1).Value, strings, names) & ")", conn)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        If CStr(r("type")).ToUpperInvariant().Contains("DATE") Then dateCols.Add(CStr(r("name")))
                    End While
                End Using
            End Using
            Dim d As Date
            For i = 0 To cols.Count - 1
                Dim lm = Regex.Match(vals(i), "^" & Lit & "(\d+)" & Lit & "$")
                If lm.Success AndAlso dateCols.Contains(cols(i)) AndAlso ParseDate(strings(CInt(lm.Groups(1).Value)), d, True) Then
                    strings(CInt(lm.Groups(1).Value)) = d.ToString(AccessStore.DateStorageFormat, CultureInfo.InvariantCulture)
                End If
            Next
        End Sub

        ' A SELECT of one table (no join, grouping, distinct or union) with ", <table or alias>.rowid AS [__rowid]" added to
        ' its columns, and the table as written; Nothing when the statement is not such a SELECT.
        Public Function WithRowId(accessSql As String, ByRef table As String) As String
            Dim strings As New List(Of String)
            Dim names As New List(Of String)
            Dim s = Mask(accessSql, strings, names)
            If Regex.IsMatch(s, "\bjoin\b|\bgroup\s+by\b|\bunion\b|\bdistinct\b|\bhaving\b", Opts) Then Return Nothing
            Dim nm = "(?:" & Nam & "\d+" & Nam & "|\w+)"
            Dim m = Regex.Match(s, "^\s*select(?:\s+|(?=\*))(?<cols>.*?)\s+from\s+(?<tbl>(?:" & nm & "\.)?" & nm & ")" &
                                   "(?:\s+(?:as\s+)?(?!where\b|order\b)(?<alias>\w+))?\s*(?:(?:where|order\s+by)\b.*)?;?\s*$", Opts Or RegexOptions.Singleline)
            If Not m.Success OrElse Regex.IsMatch(m.Groups("cols").Value, "\b(count|sum|max|min|avg|first|last)\s*\(", Opts) Then Return Nothing
            table = Unmask(m.Groups("tbl").Value, strings, names)
            Dim ref = If(m.Groups("alias").Success, m.Groups("alias").Value, m.Groups("tbl").Value)
            Dim at = m.Groups("cols").Index + m.Groups("cols").Length
            Return Unmask(s.Substring(0, at) & ", " & ref & ".rowid AS [__rowid]" & s.Substring(at), strings, names)
        End Function

        ' Takes out 'strings' and [names] (and turns #date# literals into date strings), leaving markers.
        Private Function Mask(sql As String, strings As List(Of String), names As List(Of String)) As String
            Dim sb As New StringBuilder
            Dim i = 0
            While i < sql.Length
                Dim c = sql(i)
                ' Only single-quoted literals are taken out. Jet also reads "text" in double
                ' quotes as a string, but such text passes straight through to SQLite, which reads
                ' it as a column name when a column has that name.
                If c = "'"c Then
                    Dim v As New StringBuilder
                    i += 1
                    While i < sql.Length
                        If sql(i) = "'"c Then
                            If i + 1 < sql.Length AndAlso sql(i + 1) = "'"c Then
                                v.Append("'"c) : i += 2 : Continue While
                            End If
                            Exit While
                        End If
                        v.Append(sql(i)) : i += 1
                    End While
                    sb.Append(Lit).Append(strings.Count).Append(Lit)
                    strings.Add(v.ToString())
                    i += 1
                ElseIf c = "["c Then
                    Dim e = sql.IndexOf("]"c, i)
                    If e < 0 Then e = sql.Length - 1
                    sb.Append(Nam).Append(names.Count).Append(Nam)
                    names.Add(sql.Substring(i + 1, e - i - 1))
                    i = e + 1
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, i + 1) > i Then
                    Dim e = sql.IndexOf("#"c, i + 1)
                    Dim d As Date
                    If ParseDate(sql.Substring(i + 1, e - i - 1), d) Then
                        sb.Append(Lit).Append(strings.Count).Append(Lit)
                        strings.Add(d.ToString(AccessStore.DateStorageFormat, CultureInfo.InvariantCulture))
                        i = e + 1
                    Else
                        sb.Append(c) : i += 1
                    End If
                Else
                    sb.Append(c) : i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        Private Function Unmask(s As String, strings As List(Of String), names As List(Of String)) As String
            s = Regex.Replace(s, Nam & "(\d+)" & Nam, Function(m) "[" & names(CInt(m.Groups(1).Value)) & "]")
            Return Regex.Replace(s, Lit & "(\d+)" & Lit, Function(m) "'" & strings(CInt(m.Groups(1).Value)).Replace("'", "''") & "'")
        End Function

        ' a + b joins text when a string literal or a text function stands on either side: -> ||
        Private Function TextPlus(s As String) As String
            Dim sb As New StringBuilder(s)
            For i = s.Length - 1 To 0 Step -1
                If s(i) <> "+"c Then Continue For
                If IsTextLeft(s, i) OrElse IsTextRight(s, i) Then
                    sb.Remove(i, 1) : sb.Insert(i, "||")
                End If
            Next
            Return sb.ToString()
        End Function

        Private Function IsTextLeft(s As String, i As Integer) As Boolean
            Dim j = i - 1
            While j >= 0 AndAlso Char.IsWhiteSpace(s(j)) : j -= 1 : End While
            If j < 0 Then Return False
            If s(j) = Lit Then Return True
            If s(j) <> ")"c Then Return False
            Dim depth = 0
            While j >= 0
                If s(j) = ")"c Then depth += 1
                If s(j) = "("c Then
                    depth -= 1
                    If depth = 0 Then Exit While
                End If
                j -= 1
            End While
            Dim m = Regex.Match(s.Substring(0, Math.Max(j, 0)), "(\w+)\s*$")
            Return m.Success AndAlso TextFunctions.Contains(m.Groups(1).Value.ToLowerInvariant())
        End Function

        Private Function IsTextRight(s As String, i As Integer) As Boolean
            Dim m = Regex.Match(s.Substring(i + 1), "^\s*(?:(" & Lit & ")|(\w+)\s*\()")
            If Not m.Success Then Return False
            Return m.Groups(1).Success OrElse TextFunctions.Contains(m.Groups(2).Value.ToLowerInvariant())
        End Function

        ' select [distinct] top n ... -> select [distinct] ... limit n (at the end of its own level of parentheses)
        Private Function TopToLimit(s As String) As String
            ' Jet's TOP n also returns every row tied with the nth row on the ORDER BY columns,
            ' while LIMIT n stops at exactly n rows.
            Dim re As New Regex("\bselect(\s+distinct)?\s+top\s+(\d+)\s+", Opts)
            Dim m = re.Match(s)
            While m.Success
                Dim n = m.Groups(2).Value
                s = s.Substring(0, m.Index) & "select" & m.Groups(1).Value & " " & s.Substring(m.Index + m.Length)
                Dim depth = 0
                Dim e = m.Index
                While e < s.Length
                    If s(e) = "("c Then depth += 1
                    If s(e) = ")"c Then
                        If depth = 0 Then Exit While
                        depth -= 1
                    End If
                    e += 1
                End While
                Dim head = s.Substring(0, e).TrimEnd()
                Dim semi = head.EndsWith(";")
                If semi Then head = head.Substring(0, head.Length - 1)
                s = head & " LIMIT " & n & If(semi, ";", "") & s.Substring(e)
                m = re.Match(s)
            End While
            Return s
        End Function

        ' Val(x) compared with a quoted value or a ? parameter: Jet compares them as numbers, so the other side becomes a number.
        Private Function ValComparisons(s As String, strings As List(Of String)) As String
            Dim re As New Regex("\bval\s*\(", Opts)
            Dim m = re.Match(s)
            While m.Success
                Dim depth = 0
                Dim e = m.Index + m.Length - 1
                While e < s.Length
                    If s(e) = "("c Then depth += 1
                    If s(e) = ")"c Then
                        depth -= 1
                        If depth = 0 Then Exit While
                    End If
                    e += 1
                End While
                If e >= s.Length Then Exit While
                Dim after = s.Substring(e + 1)
                Dim cmp = Regex.Match(after, "^\s*(?:=|<>|<=|>=|<|>)\s*(?:" & Lit & "(\d+)" & Lit & "|(\?))")
                Dim inList = Regex.Match(after, "^\s*(?:not\s+)?in\s*\(([^()]*)\)", Opts)
                If cmp.Success Then
                    Dim repl = If(cmp.Groups(2).Success, "VAL(?)", NumberText(strings(CInt(cmp.Groups(1).Value))))
                    Dim g = If(cmp.Groups(2).Success, cmp.Groups(2), cmp.Groups(1))
                    Dim start = e + 1 + g.Index - If(cmp.Groups(2).Success, 0, 1)
                    Dim len = g.Length + If(cmp.Groups(2).Success, 0, 2)
                    s = s.Substring(0, start) & repl & s.Substring(start + len)
                ElseIf inList.Success Then
                    Dim list = Regex.Replace(inList.Groups(1).Value, Lit & "(\d+)" & Lit, Function(x) NumberText(strings(CInt(x.Groups(1).Value))))
                    Dim g = inList.Groups(1)
                    s = s.Substring(0, e + 1 + g.Index) & list & s.Substring(e + 1 + g.Index + g.Length)
                End If
                ' the other way round: '5' = Val(x)
                Dim before = Regex.Match(s.Substring(0, m.Index), "(?:" & Lit & "(\d+)" & Lit & "|(\?))\s*(?:=|<>|<=|>=|<|>)\s*$")
                If before.Success Then
                    Dim g = If(before.Groups(2).Success, before.Groups(2), before.Groups(1))
                    Dim repl = If(before.Groups(2).Success, "VAL(?)", NumberText(strings(CInt(before.Groups(1).Value))))
                    Dim start = g.Index - If(before.Groups(2).Success, 0, 1)
                    Dim len = g.Length + If(before.Groups(2).Success, 0, 2)
                    s = s.Substring(0, start) & repl & s.Substring(start + len)
                    m = re.Match(s, start + repl.Length)
                Else
                    m = re.Match(s, m.Index + m.Length)
                End If
            End While
            Return s
        End Function

        Private Function NumberText(text As String) As String
            Return Convert.ToString(ValOf(text), CultureInfo.InvariantCulture)
        End Function

        ' VB's Val of a text, as a whole number where it is one.
        Friend Function ValOf(text As String) As Object
            ' VB's Val always returns a Double. Here a whole result comes back as a Long instead
            ' (Val("12abc") gives 12L), and only fractional or very large results stay Double.
            Dim d = Conversion.Val(text)
            If d = Math.Floor(d) AndAlso Math.Abs(d) < 9.0E+18 Then Return CLng(d)
            Return d
        End Function

        ' UPDATE t SET col = 'text', ..: the same for text set into a date column.
        Private Sub UpdatedDates(conn As SqliteConnection, s As String, strings As List(Of String), names As List(Of String))
            Dim m = Regex.Match(s, "^\s*update\s+(\w+|" & Nam & "\d+" & Nam & ")\s+set\s+(.*?)(\s+where\s|$)", Opts Or RegexOptions.Singleline)
            If Not m.Success Then Return
            Dim dateCols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using cmd As New SqliteCommand("PRAGMA table_info(" & Unmask(m.Groups(1).Value, strings, names) & ")", conn)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        If CStr(r("type")).ToUpperInvariant().Contains("DATE") Then dateCols.Add(CStr(r("name")))
                    End While
                End Using
            End Using
            Dim d As Date
            For Each a As Match In Regex.Matches(m.Groups(2).Value, "(\w+|" & Nam & "\d+" & Nam & ")\s*=\s*" & Lit & "(\d+)" & Lit)
                Dim i = CInt(a.Groups(2).Value)
                If dateCols.Contains(Unmask(a.Groups(1).Value, strings, names).Trim("["c, "]"c)) AndAlso ParseDate(strings(i), d, True) Then
                    strings(i) = d.ToString(AccessStore.DateStorageFormat, CultureInfo.InvariantCulture)
                End If
            Next
        End Sub

        ' A date written as Jet reads it: M/d/yyyy (#..# literals), the storage form, d/M/yyyy, a time alone (on 1899-12-30).
        ' dayFirst: text typed into a date field (d/M/yyyy before M/d/yyyy).
        Friend Function ParseDate(text As String, ByRef d As Date, Optional dayFirst As Boolean = False) As Boolean
            Dim t = text.Trim()
            Dim iso = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF"}
            Dim monthFirst = {"M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm", "M-d-yyyy", "M/yyyy", "M-yyyy"}
            Dim dayFirstForms = {"d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy h:mm:ss tt", "d/M/yy", "d-M-yyyy"}
            Dim times = {"h:mm:ss tt", "H:mm:ss", "h:mm tt", "H:mm"}
            If Not Regex.IsMatch(t, "^[\d/:\-\sAaPpMmT.]+$") OrElse Not Regex.IsMatch(t, "\d") Then Return False
            Dim formats = iso.Concat(If(dayFirst, dayFirstForms.Concat(monthFirst), monthFirst.Concat(dayFirstForms))).Concat(times).ToArray()
            If Not Date.TryParseExact(t, formats, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, d) AndAlso
               Not Date.TryParse(t, CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault, d) Then Return False
            If d.Year = 1 Then d = New Date(1899, 12, 30) + d.TimeOfDay
            Return True
        End Function

        ' A stored value (date text, Date, or number of days) as a date.
        Friend Function ToDate(value As Object, ByRef d As Date) As Boolean
            If TypeOf value Is Date Then d = CDate(value) : Return True
            If TypeOf value Is String Then Return ParseDate(CStr(value), d)
            If TypeOf value Is Double OrElse TypeOf value Is Long Then d = Date.FromOADate(CDbl(value)) : Return True
            Return False
        End Function

        ' Jet's Format(value, mask): number masks (#, 0, sections) and date masks (d, m = month, y, h, n/m after h = minutes, s).
        Friend Function JetFormat(value As Object, mask As String) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If String.IsNullOrEmpty(mask) Then Return Convert.ToString(value, CultureInfo.InvariantCulture)
            If Regex.IsMatch(mask, "[#0]") Then
                Dim n As Double
                If TypeOf value Is String Then n = Conversion.Val(CStr(value)) Else n = Convert.ToDouble(value, CultureInfo.InvariantCulture)
                Return n.ToString(mask, CultureInfo.InvariantCulture)
            End If
            Dim d As Date
            If Not ToDate(value, d) Then Return Convert.ToString(value, CultureInfo.InvariantCulture)
            Return d.ToString(DateMask(mask), CultureInfo.InvariantCulture)
        End Function

        ' A VB/Jet date mask as a .NET custom date format.
        Private Function DateMask(mask As String) As String
            Dim sb As New StringBuilder
            Dim ampm = Regex.IsMatch(mask, "am/pm|a/p", Opts)
            Dim afterHour = False
            Dim i = 0
            While i < mask.Length
                Dim c = Char.ToLowerInvariant(mask(i))
                Dim n = 1
                While i + n < mask.Length AndAlso Char.ToLowerInvariant(mask(i + n)) = c : n += 1 : End While
                Select Case c
                    Case "d"c : sb.Append("d"c, n) : afterHour = False
                    Case "y"c : sb.Append("y"c, n) : afterHour = False
                    Case "m"c
                        If afterHour AndAlso n <= 2 Then sb.Append("m"c, n) Else sb.Append("M"c, n)
                        afterHour = False
                    Case "n"c : sb.Append("m"c, n)
                    Case "h"c : sb.Append(If(ampm, "h"c, "H"c), n) : afterHour = True
                    Case "s"c : sb.Append("s"c, n)
                    Case "a"c
                        If mask.Substring(i).ToLowerInvariant().StartsWith("am/pm") Then
                            ' VB's Format keeps the case written in the mask, so am/pm gives pm.
                            ' Here tt with the invariant culture always gives AM or PM. A mask's
                            ' A/P is not turned into a marker here, so its letters come out as
                            ' written, where VB gives A or P.
                            sb.Append("tt") : n = 5
                        Else
                            sb.Append("\a")
                        End If
                    Case "/"c, ":"c, " "c, "-"c, "."c, ","c : sb.Append(mask(i), n)
                    Case Else : For k = 1 To n : sb.Append("\"c).Append(mask(i)) : Next
                End Select
                i += n
            End While
            Return sb.ToString()
        End Function

        Private Function Arg(args As Object(), i As Integer) As Object
            If args Is Nothing OrElse i >= args.Length Then Return Nothing
            Return args(i)
        End Function

        Private Function IsNullValue(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Private Function Text(v As Object) As String
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        <SqliteFunction(Name:="VAL", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class ValFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Dim v = Arg(args, 0)
                If IsNullValue(v) Then Return DBNull.Value
                If TypeOf v Is Long OrElse TypeOf v Is Double Then Return v
                Return ValOf(Text(v))
            End Function
        End Class

        <SqliteFunction(Name:="FORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Private Class FormatFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Return JetFormat(Arg(args, 0), Text(Arg(args, 1)))
            End Function
        End Class

        <SqliteFunction(Name:="STR", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class StrFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Dim v = Arg(args, 0)
                If IsNullValue(v) Then Return DBNull.Value
                Dim n As Double = If(TypeOf v Is String, Conversion.Val(CStr(v)), Convert.ToDouble(v, CultureInfo.InvariantCulture))
                Return If(n >= 0, " ", "") & n.ToString(CultureInfo.InvariantCulture)
            End Function
        End Class

        <SqliteFunction(Name:="MID", Arguments:=-1, FuncType:=FunctionType.Scalar)>
        Private Class MidFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Dim v = Arg(args, 0)
                If IsNullValue(v) Then Return DBNull.Value
                Dim t = Text(v)
                Dim start = CInt(Arg(args, 1))
                If start > t.Length Then Return ""
                Dim rest = t.Substring(start - 1)
                If args.Length > 2 AndAlso Not IsNullValue(args(2)) Then Return Strings.Left(rest, CInt(args(2)))
                Return rest
            End Function
        End Class

        <SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class LenFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Dim v = Arg(args, 0)
                If IsNullValue(v) Then Return DBNull.Value
                Return CLng(Text(v).Length)
            End Function
        End Class

        <SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class UCaseFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Dim v = Arg(args, 0)
                If IsNullValue(v) Then Return DBNull.Value
                Return Text(v).ToUpperInvariant()
            End Function
        End Class

        <SqliteFunction(Name:="JETISNULL", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class IsNullFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Return If(IsNullValue(Arg(args, 0)), -1L, 0L)
            End Function
        End Class

        <SqliteFunction(Name:="CDATE", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class CDateFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Dim d As Date
                If Not ToDate(Arg(args, 0), d) Then Return DBNull.Value
                ' Jet's CDate gives a Date/Time value, but here the result is text in the storage
                ' form. A value that cannot be read as a date gives NULL here, where Jet raises an
                ' error.
                Return d.ToString(AccessStore.DateStorageFormat, CultureInfo.InvariantCulture)
            End Function
        End Class

        <SqliteFunction(Name:="CHR", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class ChrFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                ' ChrW reads the code as Unicode. Jet's Chr maps codes 128 to 255 through the ANSI
                ' code page, so those codes can give other characters here.
                Return ChrW(CInt(Arg(args, 0))).ToString()
            End Function
        End Class

        <SqliteFunction(Name:="LAST", Arguments:=1, FuncType:=FunctionType.Aggregate)>
        Private Class LastFunction
            Inherits SqliteFunction
            Public Overrides Sub [Step](args As Object(), stepNumber As Integer, ByRef contextData As Object)
                contextData = Arg(args, 0)
            End Sub
            Public Overrides Function Final(contextData As Object) As Object
                Return If(contextData, DBNull.Value)
            End Function
        End Class

    End Module

End Namespace
