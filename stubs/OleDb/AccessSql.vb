' Stand-in for the Access database engine's SQL dialect (Jet/ACE behind System.Data.OleDb).
' Turns the Access SQL the program writes into SQLite's before OleDbCommand runs it, and gives
' SQLite the Access functions that SQL calls. Only what the program's SQL uses:
'   #date#, #date time#, #time# literals  -> 'yyyy-MM-dd HH:mm:ss' text (a time alone on 1899-12-30)
'   a & b (Null & x = x)                  -> acc_cat(a, b)
'   a + b (joins text, adds numbers)      -> acc_add(a, b)
'   DELETE * FROM, DELETE t.* FROM        -> DELETE FROM
'   q3.q2.Students.STUDCODE (Access names for duplicated columns) -> q3.STUDCODE
'   TRANSFORM agg SELECT ... GROUP BY ... PIVOT col -> two grouped queries pivoted here
'   LIKE with % _ and [0-9] classes, case-insensitive; val, mid, left, right, ucase, len, chr,
'   format, dateadd, first.
' TRUE/FALSE and iif are SQLite's own (3.23 and 3.32 on).
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class AccessSql

        Friend Class Tok
            Public Kind As Char ' s string, d #date#, n number, i name, p ?, o operator, g (..), c CASE..END
            Public Text As String
            Public Pre As String = ""
            Public Kids As List(Of Tok)
            Public Close As Tok
        End Class

        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER",
            "CROSS", "GROUP", "BY", "ORDER", "HAVING", "IN", "IS", "LIKE", "BETWEEN", "DISTINCT", "UNION", "ALL",
            "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE", "WHEN", "THEN", "ELSE", "END", "ASC", "DESC",
            "EXISTS", "TRANSFORM", "PIVOT"}

        Private Shared ReadOnly StoredDate As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$")

        Friend Shared Function Tokenize(sql As String) As List(Of Tok)
            Dim l As New List(Of Tok), i = 0, pre = ""
            While i < sql.Length
                Dim c = sql(i), j = i + 1
                If Char.IsWhiteSpace(c) Then
                    pre &= c : i += 1 : Continue While
                End If
                Dim kind = "o"c
                Select Case c
                    Case "'"c
                        kind = "s"c
                        While j < sql.Length AndAlso (sql(j) <> "'"c OrElse (j + 1 < sql.Length AndAlso sql(j + 1) = "'"c))
                            j += If(sql(j) = "'"c, 2, 1)
                        End While
                        j = Math.Min(j + 1, sql.Length)
                    Case "#"c, "["c, """"c
                        ' A double-quoted word is kept as a name, though Access reads it as a
                        ' string; SQLite then takes it as a column when one has that name and as
                        ' text only otherwise.
                        kind = If(c = "#"c, "d"c, "i"c)
                        j = sql.IndexOf(If(c = "["c, "]"c, c), i + 1) + 1
                        If j = 0 Then j = sql.Length
                    Case "?"c
                        kind = "p"c
                    Case "<"c, ">"c, "!"c, "|"c
                        If j < sql.Length AndAlso "=>|".IndexOf(sql(j)) >= 0 Then j += 1
                    Case Else
                        If Char.IsDigit(c) Then
                            kind = "n"c
                            While j < sql.Length AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c) : j += 1 : End While
                        ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                            kind = "i"c
                            While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c) : j += 1 : End While
                        End If
                End Select
                l.Add(New Tok With {.Kind = kind, .Text = sql.Substring(i, j - i), .Pre = pre})
                pre = "" : i = j
            End While
            ' DELETE * FROM and DELETE t.* FROM lose the star; left( and right( are keywords to SQLite.
            For k = l.Count - 2 To 0 Step -1
                If l(k).Text.Equals("DELETE", StringComparison.OrdinalIgnoreCase) AndAlso l(k + 1).Text = "*" Then
                    l.RemoveAt(k + 1)
                ElseIf l(k).Text.Equals("DELETE", StringComparison.OrdinalIgnoreCase) AndAlso k + 3 < l.Count AndAlso l(k + 2).Text = "." AndAlso l(k + 3).Text = "*" Then
                    l.RemoveRange(k + 1, 3)
                ElseIf l(k + 1).Text = "(" AndAlso (l(k).Text.Equals("LEFT", StringComparison.OrdinalIgnoreCase) OrElse l(k).Text.Equals("RIGHT", StringComparison.OrdinalIgnoreCase)) Then
                    l(k).Text = "acc_" & l(k).Text
                End If
            Next
            ' a.b.c.d, the name Access gives a column that a derived table repeats, becomes a.d.
            Dim m = 0
            While m + 4 < l.Count
                If l(m).Kind = "i"c AndAlso l(m + 1).Text = "." AndAlso l(m + 2).Kind = "i"c AndAlso l(m + 3).Text = "." AndAlso l(m + 4).Kind = "i"c Then
                    l.RemoveRange(m + 1, 2)
                Else
                    m += 1
                End If
            End While
            Return l
        End Function

        ' Nests (..) groups and CASE..END blocks so that each level can be rewritten on its own.
        Private Shared Function Nest(l As List(Of Tok), ByRef i As Integer, closer As String, ByRef close As Tok) As List(Of Tok)
            Dim level As New List(Of Tok)
            While i < l.Count
                Dim t = l(i) : i += 1
                If t.Text.Equals(closer, StringComparison.OrdinalIgnoreCase) Then
                    close = t : Return level
                End If
                If t.Text = "(" Then
                    t.Kind = "g"c : t.Kids = Nest(l, i, ")", t.Close)
                ElseIf t.Kind = "i"c AndAlso t.Text.Equals("CASE", StringComparison.OrdinalIgnoreCase) Then
                    t.Kind = "c"c : t.Kids = Nest(l, i, "END", t.Close)
                End If
                level.Add(t)
            End While
            Return level
        End Function

        Friend Shared Function Translate(sql As String) As String
            Dim i = 0, close As Tok = Nothing
            Return Emit(Nest(Tokenize(sql), i, "", close))
        End Function

        Private Shared Function Emit(level As List(Of Tok)) As String
            Dim sb As New StringBuilder, k = 0
            Dim isWord = Function(j As Integer, w As String) j >= 0 AndAlso j < level.Count AndAlso level(j).Text.Equals(w, StringComparison.OrdinalIgnoreCase)
            While k < level.Count
                ' (SELECT ..) UNION (SELECT ..) loses the brackets SQLite does not take there.
                Dim afterUnion = isWord(k - 1, "UNION") OrElse isWord(k - 1, "ALL")
                If level(k).Kind = "g"c AndAlso (afterUnion OrElse (k = 0 AndAlso isWord(k + 1, "UNION"))) AndAlso
                        level(k).Kids.Count > 0 AndAlso level(k).Kids(0).Text.Equals("SELECT", StringComparison.OrdinalIgnoreCase) Then
                    sb.Append(level(k).Pre).Append(Emit(level(k).Kids)) : k += 1 : Continue While
                End If
                Dim e = OperandEnd(level, k)
                If e < 0 Then
                    sb.Append(EmitItem(level(k))) : k += 1 : Continue While
                End If
                Dim vals As New List(Of String) From {EmitRange(level, k, e).Trim()}, ops As New List(Of String)
                While e < level.Count AndAlso level(e).Kind = "o"c AndAlso "&+-*/".Contains(level(e).Text) AndAlso level(e).Text.Length = 1
                    Dim e2 = OperandEnd(level, e + 1)
                    If e2 < 0 Then Exit While
                    ops.Add(level(e).Text) : vals.Add(EmitRange(level, e + 1, e2).Trim()) : e = e2
                End While
                If ops.Contains("&") OrElse ops.Contains("+") Then
                    sb.Append(If(level(k).Pre = "", " ", level(k).Pre)).Append(Combine(vals, ops))
                Else
                    sb.Append(EmitRange(level, k, e))
                End If
                k = e
            End While
            Return sb.ToString()
        End Function

        ' The index after the operand that starts at k (signs, a literal, a name chain, a call, a
        ' group or a CASE block), or -1 when none starts there.
        Private Shared Function OperandEnd(l As List(Of Tok), k As Integer) As Integer
            Dim i = k
            While i < l.Count AndAlso l(i).Kind = "o"c AndAlso (l(i).Text = "-" OrElse l(i).Text = "+") : i += 1 : End While
            If i >= l.Count Then Return -1
            Select Case l(i).Kind
                Case "s"c, "d"c, "n"c, "p"c, "g"c, "c"c
                    Return i + 1
                Case "i"c
                    Dim isCall = i + 1 < l.Count AndAlso l(i + 1).Kind = "g"c
                    If Keywords.Contains(l(i).Text) Then Return -1
                    If isCall Then Return i + 2
                    i += 1
                    While i + 1 < l.Count AndAlso l(i).Text = "." AndAlso (l(i + 1).Kind = "i"c OrElse l(i + 1).Text = "*") : i += 2 : End While
                    Return i
            End Select
            Return -1
        End Function

        Private Shared Function EmitRange(l As List(Of Tok), a As Integer, b As Integer) As String
            Dim sb As New StringBuilder
            For i = a To b - 1 : sb.Append(EmitItem(l(i))) : Next
            Return sb.ToString()
        End Function

        Private Shared Function EmitItem(t As Tok) As String
            Select Case t.Kind
                Case "d"c
                    ' Dates become text rather than the number Access stores, so they order and
                    ' compare as dates only against other text in this same layout.
                    Return t.Pre & "'" & ToStored(ParseLiteral(t.Text.Trim("#"c))) & "'"
                Case "g"c, "c"c
                    Return t.Pre & t.Text & Emit(t.Kids) & If(t.Close Is Nothing, "", t.Close.Pre & t.Close.Text)
            End Select
            Return t.Pre & t.Text
        End Function

        ' Builds the expression with Access precedence: * / before + - before &.
        Private Shared Function Combine(vals As List(Of String), ops As List(Of String)) As String
            Dim vs As New Stack(Of String), os As New Stack(Of String)
            Dim prec = Function(o As String) If(o = "&", 1, If(o = "+" OrElse o = "-", 2, 3))
            Dim reduce = Sub()
                             Dim b = vs.Pop(), a = vs.Pop(), o = os.Pop()
                             vs.Push(If(o = "&", "acc_cat(" & a & ", " & b & ")", If(o = "+", "acc_add(" & a & ", " & b & ")", "(" & a & " " & o & " " & b & ")")))
                         End Sub
            vs.Push(vals(0))
            For j = 0 To ops.Count - 1
                While os.Count > 0 AndAlso prec(os.Peek()) >= prec(ops(j)) : reduce() : End While
                os.Push(ops(j)) : vs.Push(vals(j + 1))
            Next
            While os.Count > 0 : reduce() : End While
            Return vs.Pop()
        End Function

        ' TRANSFORM agg [AS x] SELECT list FROM ... GROUP BY g1, g2 [ORDER BY ...] PIVOT p gives a row
        ' query (list plus the group keys, in order) and a cell query (keys, pivot value, agg).
        Friend Shared Function SplitCrosstab(sql As String, ByRef rowSql As String, ByRef cellSql As String, ByRef keys As Integer) As Boolean
            Dim l = Tokenize(sql)
            If l.Count = 0 OrElse Not l(0).Text.Equals("TRANSFORM", StringComparison.OrdinalIgnoreCase) Then Return False
            Dim depth = 0, sel = -1, from = -1, grp = -1, ord = -1, piv = -1
            Dim commas As New List(Of Integer)
            For i = 0 To l.Count - 1
                Dim w = l(i).Text.ToUpperInvariant()
                If w = "(" Then depth += 1
                If w = ")" Then depth -= 1
                If depth <> 0 Then Continue For
                If w = "SELECT" AndAlso sel < 0 Then sel = i
                If w = "FROM" AndAlso from < 0 AndAlso sel >= 0 Then from = i
                If w = "GROUP" AndAlso from >= 0 AndAlso grp < 0 Then grp = i
                If w = "ORDER" AndAlso grp >= 0 Then ord = i
                If w = "PIVOT" Then piv = i
                If w = "," AndAlso grp >= 0 AndAlso ord < 0 AndAlso piv < 0 Then commas.Add(i)
            Next
            If sel < 0 OrElse from < 0 OrElse grp < 0 OrElse piv < 0 Then Return False
            Dim text = Function(a As Integer, b As Integer) String.Concat(l.Skip(a).Take(b - a).Select(Function(t) t.Pre & t.Text)).Trim()
            Dim aggEnd = If(sel >= 3 AndAlso l(sel - 2).Text.Equals("AS", StringComparison.OrdinalIgnoreCase), sel - 2, sel)
            Dim groupEnd = If(ord > 0, ord, piv)
            Dim bounds As New List(Of Integer) From {grp + 1}
            bounds.AddRange(commas) : bounds.Add(groupEnd)
            Dim g As New List(Of String)
            For j = 0 To bounds.Count - 2 : g.Add(text(bounds(j) + 1, bounds(j + 1))) : Next
            keys = g.Count
            Dim gAs = String.Join(", ", g.Select(Function(x, j) x & " AS acc_g" & j))
            Dim fromPart = text(from, grp), groupBy = text(grp, groupEnd), pivot = text(piv + 1, l.Count)
            rowSql = text(sel, from) & ", " & gAs & " " & fromPart & " " & groupBy & " " & If(ord > 0, text(ord, piv), "ORDER BY " & String.Join(", ", g))
            cellSql = "SELECT " & gAs & ", " & pivot & " AS acc_p, " & text(1, aggEnd) & " AS acc_v " & fromPart & " " & groupBy & ", " & pivot
            Return True
        End Function

        ' Access reads #..# as ISO or as US month/day; a time alone lies on 1899-12-30.
        Friend Shared Function ParseLiteral(s As String) As DateTime
            Dim d As DateTime
            Dim f = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd H:mm:ss", "yyyy-MM-dd", "HH:mm:ss", "H:mm:ss", "H:mm", "M/d/yyyy", "M/d/yyyy H:mm:ss"}
            ' Unlike Access, whose date literals don't follow the machine's settings, a literal in
            ' none of these layouts is read in the current culture's order.
            If Not DateTime.TryParseExact(s.Trim(), f, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, d) Then d = DateTime.Parse(s, CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault)
            Return If(d.Date = DateTime.MinValue, New DateTime(1899, 12, 30) + d.TimeOfDay, d)
        End Function

        Friend Shared Function ToStored(d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function IsStoredDate(v As Object) As Boolean
            ' Any string of exactly this shape counts as a date, even one held in a text column,
            ' which Access would keep as text.
            Return TypeOf v Is String AndAlso StoredDate.IsMatch(CStr(v))
        End Function

        ' The text Access makes of a value: numbers as VB prints them, stored dates as CStr(Date).
        Friend Shared Function ToText(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If IsStoredDate(v) Then Return CStr(DateTime.ParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
            Return CStr(v)
        End Function
    End Class

    ' Each Access function the SQL calls; errors give Null instead of ending the process.
    Friend MustInherit Class AccessFunction
        Inherits SqliteFunction
        Protected MustOverride Function F(a() As Object) As Object
        Public Overrides Function Invoke(args() As Object) As Object
            Try
                If args.Length > 0 AndAlso IsDBNull(args(0)) AndAlso Not TypeOf Me Is AccCat Then Return DBNull.Value
                Return F(args)
            Catch
                Return DBNull.Value
            End Try
        End Function
        Protected Shared Function S(v As Object) As String
            Return AccessSql.ToText(v)
        End Function
    End Class

    <SqliteFunction(Name:="acc_cat", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccCat
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            If IsDBNull(a(0)) AndAlso IsDBNull(a(1)) Then Return DBNull.Value
            Return S(a(0)) & S(a(1))
        End Function
    End Class

    <SqliteFunction(Name:="acc_add", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccAdd
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            If IsDBNull(a(1)) Then Return DBNull.Value
            Dim x, y As Double
            If (TypeOf a(0) Is String AndAlso TypeOf a(1) Is String) OrElse Not Num(a(0), x) OrElse Not Num(a(1), y) Then Return S(a(0)) & S(a(1))
            If TypeOf a(0) Is Double OrElse TypeOf a(1) Is Double OrElse x + y <> Math.Floor(x + y) Then Return x + y
            Return CLng(x + y)
        End Function
        Private Shared Function Num(v As Object, ByRef d As Double) As Boolean
            Return Not AccessSql.IsStoredDate(v) AndAlso Double.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, d)
        End Function
    End Class

    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccLike
        Inherits AccessFunction
        Private Shared ReadOnly Cache As New Dictionary(Of String, Regex)
        Protected Overrides Function F(a() As Object) As Object
            If IsDBNull(a(1)) Then Return DBNull.Value
            Dim p = S(a(0)), rx As Regex = Nothing
            SyncLock Cache
                If Not Cache.TryGetValue(p, rx) Then
                    Dim sb As New StringBuilder("^")
                    Dim i = 0
                    While i < p.Length
                        Dim c = p(i), close = If(c = "["c, p.IndexOf("]"c, i + 1), -1)
                        If c = "%"c Then
                            sb.Append(".*")
                        ElseIf c = "_"c Then
                            sb.Append(".")
                        ElseIf close > i Then
                            Dim cls = p.Substring(i + 1, close - i - 1).Replace("\", "\\")
                            sb.Append("[").Append(If(cls.StartsWith("!"), "^" & cls.Substring(1), cls)).Append("]") : i = close
                        Else
                            sb.Append(Regex.Escape(c))
                        End If
                        i += 1
                    End While
                    rx = New Regex(sb.Append("$").ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                    Cache(p) = rx
                End If
            End SyncLock
            Return If(rx.IsMatch(S(a(1))), 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccVal
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            Return Conversion.Val(S(a(0)))
        End Function
    End Class

    <SqliteFunction(Name:="mid", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class AccMid
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            Return If(a.Length > 2, Strings.Mid(S(a(0)), CInt(a(1)), CInt(a(2))), Strings.Mid(S(a(0)), CInt(a(1))))
        End Function
    End Class

    <SqliteFunction(Name:="acc_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccLeft
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            Return Strings.Left(S(a(0)), CInt(a(1)))
        End Function
    End Class

    <SqliteFunction(Name:="acc_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccRight
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            Return Strings.Right(S(a(0)), CInt(a(1)))
        End Function
    End Class

    <SqliteFunction(Name:="ucase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccUcase
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            Return S(a(0)).ToUpper()
        End Function
    End Class

    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccLen
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            Return S(a(0)).Length
        End Function
    End Class

    <SqliteFunction(Name:="chr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccChr
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            ' ChrW takes the number as a Unicode code point, where Access's Chr maps 128 to 255
            ' through the system code page, so those codes can give other characters.
            Return CStr(ChrW(CInt(a(0))))
        End Function
    End Class

    <SqliteFunction(Name:="format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccFormat
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            Dim v = a(0)
            If AccessSql.IsStoredDate(v) Then
                v = DateTime.ParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is String AndAlso IsNumeric(v) Then
                v = CDbl(v)
            End If
            Return Strings.Format(v, S(a(1)))
        End Function
    End Class

    <SqliteFunction(Name:="dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class AccDateAdd
        Inherits AccessFunction
        Protected Overrides Function F(a() As Object) As Object
            If IsDBNull(a(1)) OrElse IsDBNull(a(2)) Then Return DBNull.Value
            Dim d = If(AccessSql.IsStoredDate(a(2)), DateTime.ParseExact(CStr(a(2)), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), AccessSql.ParseLiteral(S(a(2))))
            ' The result comes back as stored-date text, not a Date value as Access's DateAdd
            ' gives.
            Return AccessSql.ToStored(DateAndTime.DateAdd(S(a(0)), CDbl(a(1)), d))
        End Function
    End Class

    <SqliteFunction(Name:="first", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class AccFirst
        Inherits SqliteFunction
        Public Overrides Sub [Step](args() As Object, stepNumber As Integer, ByRef contextData As Object)
            If stepNumber = 1 Then contextData = args(0)
        End Sub
        Public Overrides Function Final(contextData As Object) As Object
            Return If(contextData, DBNull.Value)
        End Function
    End Class

End Namespace
