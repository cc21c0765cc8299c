' Stand-in for Microsoft SQL Server (part of stubs/SqlServer): rewrites the T-SQL that TalvaTix
' sends, and the T-SQL of its schema scripts, into PostgreSQL, one rule per construct.
Imports System.Text
Imports System.Text.RegularExpressions

Public Enum TokKind
    Word
    QuotedId
    Str
    Num
    Param
    Sym
End Enum

Public Class Tok
    Public Kind As TokKind
    Public Text As String
    Public Sub New(kind As TokKind, text As String)
        Me.Kind = kind
        Me.Text = text
    End Sub
    Public Function Is_(word As String) As Boolean
        Return (Kind = TokKind.Word OrElse Kind = TokKind.Sym) AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
    End Function
End Class

Public Class Translator
    ' Words that PostgreSQL reserves and T-SQL does not: as names they are quoted.
    Private Shared ReadOnly PgOnlyReserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"do"}
    Private Shared ReadOnly StringFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "rtrim", "ltrim", "trim", "upper", "lower", "substring", "left", "right", "replace", "to_char", "concat"}
    Private Shared ReadOnly ChainBreakers As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        ",", ";", "=", "<", ">", "<=", ">=", "<>", "!=", "as", "from", "where", "and", "or", "then", "else",
        "when", "end", "select", "by", "on", "between", "like", "ilike", "in", "is", "not", "case", "set",
        "values", "having", "distinct", "into", "join", "union", "all", "order", "group"}

    ''' <summary>The parameters the client declared, and those used so far in $n order.</summary>
    Public Declared As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Public ParamOrder As New List(Of String)
    ''' <summary>Runs a translated SELECT and returns its column names (PIVOT needs them).</summary>
    Public ColumnProbe As Func(Of String, List(Of String))
    ''' <summary>Column names of CREATE TABLE statements, in the script's spelling.</summary>
    Public Shared ReadOnly Catalog As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ' ---------------------------------------------------------------- tokens
    Public Shared Function Tokenize(sql As String) As List(Of Tok)
        Dim toks As New List(Of Tok)
        Dim i = 0
        Dim n = sql.Length
        While i < n
            Dim c = sql(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf(0) : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder("'")
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                            sb.Append("''") : i += 2 : Continue While
                        End If
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                sb.Append("'"c)
                toks.Add(New Tok(TokKind.Str, sb.ToString()))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                Dim e = sql.IndexOf(close, i + 1)
                If e < 0 Then e = n
                toks.Add(New Tok(TokKind.QuotedId, sql.Substring(i + 1, e - i - 1)))
                i = e + 1
            ElseIf c = "@"c AndAlso i + 1 < n AndAlso sql(i + 1) <> "@"c Then
                Dim s = i
                i += 1
                While i < n AndAlso IsWordChar(sql(i)) : i += 1 : End While
                toks.Add(New Tok(TokKind.Param, sql.Substring(s, i - s)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim s = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                toks.Add(New Tok(TokKind.Num, sql.Substring(s, i - s)))
            ElseIf IsWordChar(c) OrElse c = "@"c Then
                Dim s = i
                i += 1
                While i < n AndAlso (IsWordChar(sql(i)) OrElse sql(i) = "@"c) : i += 1 : End While
                toks.Add(New Tok(TokKind.Word, sql.Substring(s, i - s)))
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "||" OrElse two = "::" Then
                    toks.Add(New Tok(TokKind.Sym, two)) : i += 2
                Else
                    toks.Add(New Tok(TokKind.Sym, c.ToString())) : i += 1
                End If
            End If
        End While
        Return toks
    End Function

    Private Shared Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c
    End Function

    Public Shared Function IsName(t As Tok) As Boolean
        Return t.Kind = TokKind.Word OrElse t.Kind = TokKind.QuotedId
    End Function

    ''' <summary>The PostgreSQL form of a name: lower case, quoted where it is not a plain word.</summary>
    Public Shared Function PgName(name As String, Optional forceQuote As Boolean = False) As String
        Dim low = name.ToLowerInvariant()
        If Not forceQuote AndAlso Regex.IsMatch(low, "^[a-z_][a-z0-9_]*$") AndAlso Not PgOnlyReserved.Contains(low) Then Return low
        Return """" & low.Replace("""", """""") & """"
    End Function

    Private Function Emit(toks As List(Of Tok)) As String
        Dim sb As New StringBuilder()
        For i = 0 To toks.Count - 1
            Dim t = toks(i)
            If sb.Length > 0 Then sb.Append(" "c)
            Select Case t.Kind
                Case TokKind.Word
                    If PgOnlyReserved.Contains(t.Text) AndAlso Not (i + 1 < toks.Count AndAlso toks(i + 1).Text = "(") AndAlso
                        Not (i > 0 AndAlso toks(i - 1).Is_("not")) Then
                        sb.Append(PgName(t.Text, True))
                    Else
                        sb.Append(t.Text)
                    End If
                Case TokKind.QuotedId
                    sb.Append(PgName(t.Text, True))
                Case TokKind.Param
                    If Not Declared.Contains(t.Text) Then Throw New TdsError(137, $"Must declare the scalar variable ""{t.Text}"".")
                    Dim k = ParamOrder.FindIndex(Function(p) p.Equals(t.Text, StringComparison.OrdinalIgnoreCase))
                    If k < 0 Then ParamOrder.Add(t.Text) : k = ParamOrder.Count - 1
                    sb.Append("$" & (k + 1))
                Case Else
                    sb.Append(t.Text)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Shared Function Close(toks As List(Of Tok), open As Integer) As Integer
        Dim depth = 0
        For i = open To toks.Count - 1
            If toks(i).Text = "(" AndAlso toks(i).Kind = TokKind.Sym Then depth += 1
            If toks(i).Text = ")" AndAlso toks(i).Kind = TokKind.Sym Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Return toks.Count - 1
    End Function

    ''' <summary>The comma-separated arguments between the parenthesis at open and its match.</summary>
    Private Shared Function Args(toks As List(Of Tok), open As Integer, closeAt As Integer) As List(Of List(Of Tok))
        Dim result As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        For i = open + 1 To closeAt - 1
            Dim t = toks(i)
            If t.Kind = TokKind.Sym AndAlso t.Text = "(" Then depth += 1
            If t.Kind = TokKind.Sym AndAlso t.Text = ")" Then depth -= 1
            If depth = 0 AndAlso t.Kind = TokKind.Sym AndAlso t.Text = "," Then
                result.Add(cur) : cur = New List(Of Tok)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 OrElse result.Count > 0 Then result.Add(cur)
        Return result
    End Function

    Private Shared Function Sym(s As String) As Tok
        Return New Tok(TokKind.Sym, s)
    End Function
    ''' <summary>A word the translation writes: emitted as it is.</summary>
    Private Shared Function W(s As String) As Tok
        Return New Tok(TokKind.Sym, s)
    End Function
    Private Shared Function Raw(s As String) As List(Of Tok)
        Return Tokenize(s).Select(Function(x) If(x.Kind = TokKind.Word, W(x.Text), x)).ToList()
    End Function
    Private Shared Function Paren(inner As IEnumerable(Of Tok)) As List(Of Tok)
        Dim l As New List(Of Tok) From {Sym("(")}
        l.AddRange(inner)
        l.Add(Sym(")"))
        Return l
    End Function

    ' ---------------------------------------------------------------- statements
    ''' <summary>Splits a script batch into statements at the semicolons outside parentheses.</summary>
    Public Shared Function SplitStatements(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim result As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        For Each t In toks
            If t.Kind = TokKind.Sym AndAlso t.Text = "(" Then depth += 1
            If t.Kind = TokKind.Sym AndAlso t.Text = ")" Then depth -= 1
            If depth = 0 AndAlso t.Kind = TokKind.Sym AndAlso t.Text = ";" Then
                If cur.Count > 0 Then result.Add(cur)
                cur = New List(Of Tok)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 Then result.Add(cur)
        Return result
    End Function

    ''' <summary>
    ''' Translates one statement. Returns Nothing for a statement with no PostgreSQL effect; sets
    ''' useDatabase for USE.
    ''' </summary>
    Public Function Translate(stmt As List(Of Tok), ByRef useDatabase As String) As String
        Dim toks = DropDbo(stmt)
        useDatabase = Nothing
        If toks.Count = 0 Then Return Nothing
        Dim first = toks(0)
        If first.Is_("use") Then
            useDatabase = toks(1).Text.ToLowerInvariant()
            Return Nothing
        End If
        ' SET statements other than variable assignments, such as SET DATEFIRST, SET NOCOUNT or
        ' SET ANSI_WARNINGS, are dropped here and have no effect. SQL Server applies them to the
        ' session.
        If first.Is_("set") AndAlso toks.Count > 1 AndAlso Not toks(1).Text.StartsWith("@") Then Return Nothing
        If first.Is_("create") AndAlso toks.Count > 2 AndAlso toks(1).Is_("database") Then
            Return "CREATE SCHEMA IF NOT EXISTS " & PgName(toks(2).Text)
        End If
        If first.Is_("create") AndAlso toks.Count > 3 AndAlso toks(1).Is_("synonym") Then
            Dim forAt = toks.FindIndex(Function(t) t.Is_("for"))
            Return "CREATE OR REPLACE VIEW " & Emit(toks.GetRange(2, forAt - 2)) & " AS SELECT * FROM " & Emit(toks.GetRange(forAt + 1, toks.Count - forAt - 1))
        End If
        If first.Is_("create") AndAlso toks.Count > 2 AndAlso toks(1).Is_("table") Then Return Emit(CreateTable(toks))
        toks = Rewrite(toks)
        If first.Is_("update") Then toks = UpdateFrom(toks)
        If first.Is_("delete") Then toks = DeleteTop(toks)
        If first.Is_("insert") Then toks = OutputInserted(toks)
        Return Emit(toks)
    End Function

    ''' <summary>db.dbo.table becomes db.table (a schema per database), dbo.table becomes table.</summary>
    Private Shared Function DropDbo(toks As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        While i < toks.Count
            If IsName(toks(i)) AndAlso toks(i).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso
               i + 1 < toks.Count AndAlso toks(i + 1).Text = "." Then
                If r.Count > 0 AndAlso r(r.Count - 1).Text = "." Then
                    i += 2 : Continue While        ' db . dbo . t  ->  db . t
                End If
                i += 2 : Continue While            ' dbo . t  ->  t
            End If
            If toks(i).Text = "." AndAlso i + 1 < toks.Count AndAlso toks(i + 1).Text = "." Then
                r.Add(toks(i)) : i += 2 : Continue While   ' db..t
            End If
            r.Add(toks(i))
            i += 1
        End While
        Return r
    End Function

    ''' <summary>CREATE TABLE: SQL Server column types, IDENTITY and computed columns.</summary>
    Private Function CreateTable(toks As List(Of Tok)) As List(Of Tok)
        Dim open = toks.FindIndex(Function(t) t.Text = "(")
        Dim closeAt = Close(toks, open)
        Dim r As New List(Of Tok)(toks.GetRange(0, open))
        Dim items As New List(Of Tok)
        Dim firstItem = True
        For Each item In Args(toks, open, closeAt)
            If Not firstItem Then items.Add(Sym(","))
            firstItem = False
            If item.Count = 0 Then Continue For
            Dim head = item(0)
            If head.Is_("constraint") OrElse head.Is_("primary") OrElse head.Is_("unique") OrElse head.Is_("foreign") OrElse head.Is_("check") Then
                items.AddRange(Rewrite(item))
                Continue For
            End If
            Catalog(head.Text) = head.Text
            items.Add(New Tok(TokKind.QuotedId, head.Text))
            If item.Count > 1 AndAlso item(1).Is_("as") Then
                ' name AS CAST(expr AS type): a stored generated column of that type
                Dim expr = Rewrite(item.GetRange(2, item.Count - 2))
                Dim asAt = expr.FindLastIndex(Function(t) t.Is_("as"))
                Dim typ = expr.GetRange(asAt + 1, expr.Count - asAt - 2)
                items.AddRange(typ)
                items.AddRange(Raw("GENERATED ALWAYS AS"))
                items.AddRange(Paren(expr))
                items.Add(W("STORED"))
                Continue For
            End If
            Dim j = 1
            Dim typeToks As New List(Of Tok) From {item(1)}
            j = 2
            If j < item.Count AndAlso item(j).Text = "(" Then
                Dim c = Close(item, j)
                typeToks.AddRange(item.GetRange(j, c - j + 1))
                j = c + 1
            End If
            items.AddRange(MapType(typeToks, True))
            Dim rest = item.GetRange(j, item.Count - j)
            Dim idn = rest.FindIndex(Function(t) t.Is_("identity"))
            If idn >= 0 Then
                Dim seed = "1", incr = "1"
                Dim removeCount = 1
                If idn + 1 < rest.Count AndAlso rest(idn + 1).Text = "(" Then
                    Dim c = Close(rest, idn + 1)
                    Dim a = Args(rest, idn + 1, c)
                    seed = a(0)(0).Text : incr = a(1)(0).Text
                    removeCount = c - idn + 1
                End If
                rest.RemoveRange(idn, removeCount)
                rest.InsertRange(idn, Raw($"GENERATED BY DEFAULT AS IDENTITY (START WITH {seed} INCREMENT BY {incr})"))
            End If
            items.AddRange(Rewrite(rest))
        Next
        r.AddRange(Paren(items))
        Return r
    End Function

    ''' <summary>A SQL Server type name to PostgreSQL's; in tables text columns compare without case.</summary>
    Private Shared Function MapType(typeToks As List(Of Tok), inTable As Boolean) As List(Of Tok)
        Select Case typeToks(0).Text.ToLowerInvariant()
            Case "varchar", "char"
                ' The length in varchar(n) or char(n) is dropped, so an over-long value is stored
                ' whole. SQL Server, with default settings, rejects it with a truncation error.
                ' char values are also not padded with blanks here, while SQL Server pads them to
                ' n.
                If inTable Then Return New List(Of Tok) From {W("citext")}
            ' SQL Server's datetime rounds times to .000, .003 or .007 of a second. timestamp(3)
            ' keeps every millisecond, so the same input can be stored with a different last digit
            ' than in SQL Server.
            Case "datetime" : Return Raw("timestamp(3)")
        End Select
        Return typeToks
    End Function

    ''' <summary>UPDATE t SET .. FROM t JOIN .. WHERE c  ->  UPDATE t SET .. WHERE ctid IN (SELECT t.ctid FROM t JOIN .. WHERE c).</summary>
    Private Shared Function UpdateFrom(toks As List(Of Tok)) As List(Of Tok)
        Dim setAt = TopLevelIndex(toks, "set", 0)
        Dim fromAt = TopLevelIndex(toks, "from", setAt)
        If setAt < 0 OrElse fromAt < 0 Then Return toks
        Dim target = toks.GetRange(1, setAt - 1)
        Dim r As New List(Of Tok)(toks.GetRange(0, fromAt))
        r.Add(W("WHERE"))
        r.AddRange(target)
        r.Add(Sym(".")) : r.Add(W("ctid")) : r.Add(W("IN"))
        Dim inner As New List(Of Tok) From {W("SELECT")}
        inner.AddRange(target)
        inner.Add(Sym(".")) : inner.Add(W("ctid"))
        inner.AddRange(toks.GetRange(fromAt, toks.Count - fromAt))
        r.AddRange(Paren(inner))
        Return r
    End Function

    ''' <summary>DELETE TOP (n) [FROM] t [WHERE c]  ->  DELETE FROM t WHERE ctid IN (SELECT ctid FROM t [WHERE c] LIMIT n).</summary>
    Private Shared Function DeleteTop(toks As List(Of Tok)) As List(Of Tok)
        If toks.Count < 2 OrElse Not toks(1).Is_("top") Then Return toks
        Dim i = 2
        Dim n As String
        If toks(i).Text = "(" Then
            n = toks(i + 1).Text : i += 3
        Else
            n = toks(i).Text : i += 1
        End If
        If toks(i).Is_("from") Then i += 1
        Dim whereAt = TopLevelIndex(toks, "where", i)
        Dim table = toks.GetRange(i, If(whereAt < 0, toks.Count, whereAt) - i)
        Dim r As New List(Of Tok) From {W("DELETE"), W("FROM")}
        r.AddRange(table)
        r.AddRange(Raw("WHERE ctid IN"))
        Dim inner As New List(Of Tok) From {W("SELECT"), W("ctid"), W("FROM")}
        inner.AddRange(table)
        If whereAt >= 0 Then inner.AddRange(toks.GetRange(whereAt, toks.Count - whereAt))
        inner.Add(W("LIMIT")) : inner.Add(New Tok(TokKind.Num, n))
        r.AddRange(Paren(inner))
        Return r
    End Function

    ''' <summary>INSERT .. OUTPUT inserted.c VALUES (..)  ->  INSERT .. VALUES (..) RETURNING c.</summary>
    Private Shared Function OutputInserted(toks As List(Of Tok)) As List(Of Tok)
        Dim at = TopLevelIndex(toks, "output", 0)
        If at < 0 Then Return toks
        Dim r As New List(Of Tok)(toks)
        ' Only a single OUTPUT inserted.c is handled, by removing exactly four tokens (OUTPUT,
        ' inserted, the dot and the column). SQL Server also accepts a column list, deleted
        ' columns and OUTPUT INTO.
        r.RemoveRange(at, 4)
        r.Add(W("RETURNING")) : r.Add(toks(at + 3))
        Return r
    End Function

    Private Shared Function TopLevelIndex(toks As List(Of Tok), word As String, start As Integer) As Integer
        Dim depth = 0
        For i = Math.Max(start, 0) To toks.Count - 1
            If toks(i).Text = "(" Then depth += 1
            If toks(i).Text = ")" Then depth -= 1
            If depth = 0 AndAlso toks(i).Is_(word) Then Return i
        Next
        Return -1
    End Function

    ' ---------------------------------------------------------------- expressions
    ''' <summary>Rewrites functions, TOP, LIKE, string + and PIVOT, inside out.</summary>
    Public Function Rewrite(toks As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        While i < toks.Count
            Dim t = toks(i)
            ' a parenthesised group: rewrite inside first
            If t.Kind = TokKind.Sym AndAlso t.Text = "(" Then
                Dim c = Close(toks, i)
                Dim isCall = r.Count > 0 AndAlso r(r.Count - 1).Kind = TokKind.Word
                If isCall Then
                    Dim fname = r(r.Count - 1).Text.ToLowerInvariant()
                    Dim replaced = RewriteCall(fname, toks, i, c)
                    If replaced IsNot Nothing Then
                        r.RemoveAt(r.Count - 1)
                        r.AddRange(replaced)
                        i = c + 1
                        Continue While
                    End If
                End If
                r.AddRange(Paren(Rewrite(toks.GetRange(i + 1, c - i - 1))))
                i = c + 1
                Continue While
            End If
            If t.Is_("getdate") AndAlso i + 2 < toks.Count AndAlso toks(i + 1).Text = "(" AndAlso toks(i + 2).Text = ")" Then
                r.Add(W("LOCALTIMESTAMP")) : i += 3 : Continue While
            End If
            If t.Is_("like") Then r.Add(W("ILIKE")) : i += 1 : Continue While
            If t.Is_("top") AndAlso r.Count > 0 AndAlso (r(r.Count - 1).Is_("select") OrElse r(r.Count - 1).Is_("distinct")) Then
                ' SELECT TOP n / TOP (n): LIMIT n at the end of this SELECT
                Dim n As String
                If toks(i + 1).Text = "(" Then
                    n = toks(i + 2).Text : i += 4
                Else
                    n = toks(i + 1).Text : i += 2
                End If
                Dim endAt = i
                Dim depth = 0
                While endAt < toks.Count
                    Dim u = toks(endAt)
                    If u.Text = "(" Then depth += 1
                    If u.Text = ")" Then depth -= 1
                    If depth < 0 OrElse (depth = 0 AndAlso (u.Is_("union") OrElse u.Text = ";")) Then Exit While
                    endAt += 1
                End While
                Dim body = Rewrite(toks.GetRange(i, endAt - i))
                r.AddRange(body)
                r.Add(W("LIMIT")) : r.Add(New Tok(TokKind.Num, n))
                i = endAt
                Continue While
            End If
            If t.Is_("pivot") Then
                i = Pivot(toks, i, r)
                Continue While
            End If
            r.Add(t)
            i += 1
        End While
        Return StringPlus(r)
    End Function

    ''' <summary>A call of a T-SQL function rewritten for PostgreSQL, or Nothing to keep it.</summary>
    Private Function RewriteCall(fname As String, toks As List(Of Tok), open As Integer, closeAt As Integer) As List(Of Tok)
        If Not {"isnull", "len", "datepart", "year", "month", "day", "dateadd", "format", "cast"}.Contains(fname) Then Return Nothing
        Dim a = Args(toks, open, closeAt).Select(Function(x) Rewrite(x)).ToList()
        Select Case fname
            Case "isnull"
                Dim l As New List(Of Tok) From {W("COALESCE")}
                l.AddRange(Paren(JoinArgs(a)))
                Return l
            Case "len"
                ' PostgreSQL's LENGTH counts trailing blanks, while SQL Server's LEN leaves them
                ' out. For example, 'ab  ' gives 4 here and 2 in SQL Server.
                Dim l As New List(Of Tok) From {W("LENGTH")}
                l.AddRange(Paren(JoinArgs(a)))
                Return l
            Case "datepart"
                Return Extract(a(0)(0).Text, a(1))
            Case "year", "month", "day"
                Return Extract(fname, a(0))
            Case "dateadd"
                Dim l As New List(Of Tok)
                l.AddRange(AsTimestamp(a(2)))
                l.Add(Sym("+"))
                l.AddRange(Paren(a(1)))
                l.Add(Sym("*"))
                l.Add(W("INTERVAL"))
                l.Add(New Tok(TokKind.Str, "'1 " & DatePartName(a(0)(0).Text, True) & "'"))
                Return Paren(l)
            Case "format"
                ' Only the yyyy, MM and dd patterns are converted, and a third culture argument is
                ' ignored. SQL Server's FORMAT takes any .NET format string and honours the
                ' culture.
                Dim fmt = a(1)(0).Text.Trim("'"c)
                Dim pg = Regex.Replace(fmt, "yyyy|MM|dd", Function(m)
                                                              Select Case m.Value
                                                                  Case "yyyy" : Return "YYYY"
                                                                  Case "MM" : Return "MM"
                                                                  Case Else : Return "DD"
                                                              End Select
                                                          End Function)
                Dim l As New List(Of Tok) From {W("to_char")}
                Dim inner As New List(Of Tok)(a(0))
                inner.Add(Sym(","))
                inner.Add(New Tok(TokKind.Str, "'" & pg & "'"))
                l.AddRange(Paren(inner))
                Return l
            Case "cast"
                Dim arg = a(0)
                Dim asAt = arg.FindLastIndex(Function(x) x.Is_("as"))
                If asAt < 0 Then Return Nothing
                Dim l As New List(Of Tok) From {W("CAST")}
                Dim inner As New List(Of Tok)(arg.GetRange(0, asAt + 1))
                inner.AddRange(MapType(arg.GetRange(asAt + 1, arg.Count - asAt - 1), False))
                l.AddRange(Paren(inner))
                Return l
        End Select
        Return Nothing
    End Function

    Private Shared Function JoinArgs(a As List(Of List(Of Tok))) As List(Of Tok)
        Dim l As New List(Of Tok)
        For k = 0 To a.Count - 1
            If k > 0 Then l.Add(Sym(","))
            l.AddRange(a(k))
        Next
        Return l
    End Function

    Private Shared Function AsTimestamp(x As List(Of Tok)) As List(Of Tok)
        Dim l As New List(Of Tok) From {W("CAST")}
        Dim inner As New List(Of Tok)(x)
        inner.AddRange(Raw("AS timestamp"))
        l.AddRange(Paren(inner))
        Return l
    End Function

    ''' <summary>DATEPART and friends; weekday counts Monday as 1 (SET DATEFIRST 1).</summary>
    Private Shared Function Extract(part As String, x As List(Of Tok)) As List(Of Tok)
        Dim inner As New List(Of Tok) From {W(DatePartName(part, False)), W("FROM")}
        inner.AddRange(AsTimestamp(x))
        Dim l As New List(Of Tok) From {W("CAST")}
        Dim castInner As New List(Of Tok) From {W("EXTRACT")}
        castInner.AddRange(Paren(inner))
        castInner.AddRange(Raw("AS int"))
        l.AddRange(Paren(castInner))
        Return l
    End Function

    Private Shared Function DatePartName(part As String, forInterval As Boolean) As String
        Select Case part.ToLowerInvariant()
            ' dayofyear, dy and y give the day of the month here. SQL Server gives the day of the
            ' year for them, for example 32 for 1 February.
            Case "day", "dd", "d", "dayofyear", "dy", "y" : Return "day"
            ' weekday is fixed with Monday as 1 and Sunday as 7. In SQL Server it depends on SET
            ' DATEFIRST, which defaults to 7 for us_english, so there Sunday gives 1 and Monday
            ' gives 2.
            Case "weekday", "dw", "w" : Return If(forInterval, "day", "isodow")
            Case "month", "mm", "m" : Return "month"
            Case "year", "yy", "yyyy" : Return "year"
        End Select
        ' Parts outside this list, such as hour, minute, second, quarter or week, raise error 155
        ' here. SQL Server accepts them in DATEPART and DATEADD.
        Throw New TdsError(155, $"'{part}' is not a recognized datepart option.")
    End Function

    ''' <summary>
    ''' SQL Server's + joins strings: in a chain of + where any operand is a string literal or a
    ''' string function, every + becomes ||.
    ''' </summary>
    Private Shared Function StringPlus(toks As List(Of Tok)) As List(Of Tok)
        ' The choice of || rests only on string literals and the listed string functions next to a
        ' +. So a + between two string columns or parameters stays arithmetic here, while SQL
        ' Server concatenates whenever both operands are strings.
        Dim segStart = 0
        For i = 0 To toks.Count
            If i = toks.Count OrElse (toks(i).Kind <> TokKind.Str AndAlso ChainBreakers.Contains(toks(i).Text)) Then
                Dim stringy = False
                For k = segStart To i - 1
                    If toks(k).Text = "+" AndAlso toks(k).Kind = TokKind.Sym Then
                        If (k > 0 AndAlso IsStringOperandEnd(toks, k - 1)) OrElse (k + 1 < toks.Count AndAlso IsStringOperandStart(toks, k + 1)) Then stringy = True
                    End If
                Next
                If stringy Then
                    For k = segStart To i - 1
                        If toks(k).Text = "+" AndAlso toks(k).Kind = TokKind.Sym Then toks(k) = Sym("||")
                    Next
                End If
                segStart = i + 1
            End If
        Next
        Return toks
    End Function

    Private Shared Function IsStringOperandStart(toks As List(Of Tok), k As Integer) As Boolean
        Return toks(k).Kind = TokKind.Str OrElse (StringFunctions.Contains(toks(k).Text) AndAlso k + 1 < toks.Count AndAlso toks(k + 1).Text = "(")
    End Function

    Private Shared Function IsStringOperandEnd(toks As List(Of Tok), k As Integer) As Boolean
        If toks(k).Kind = TokKind.Str Then Return True
        If toks(k).Text <> ")" Then Return False
        Dim depth = 0
        For j = k To 0 Step -1
            If toks(j).Text = ")" Then depth += 1
            If toks(j).Text = "(" Then
                depth -= 1
                If depth = 0 Then Return j > 0 AndAlso StringFunctions.Contains(toks(j - 1).Text)
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' (source) AS t PIVOT (agg(measure) FOR col IN ([v1], ..)) AS p  ->  a grouped conditional
    ''' aggregate over every other column of the source. r holds the output so far, ending with
    ''' the source; returns the index after the pivot's alias.
    ''' </summary>
    Private Function Pivot(toks As List(Of Tok), at As Integer, r As List(Of Tok)) As Integer
        ' the source in r: "( ... ) [AS] alias"
        Dim srcEnd = r.Count - 1
        Dim aliasTok = r(srcEnd)
        Dim k = srcEnd - 1
        If r(k).Is_("as") Then k -= 1
        Dim depth = 0
        Dim srcStart = k
        For j = k To 0 Step -1
            If r(j).Text = ")" Then depth += 1
            If r(j).Text = "(" Then
                depth -= 1
                If depth = 0 Then srcStart = j : Exit For
            End If
        Next
        Dim source = r.GetRange(srcStart, r.Count - srcStart)
        r.RemoveRange(srcStart, r.Count - srcStart)

        Dim open = at + 1
        Dim closeAt = Close(toks, open)
        Dim body = toks.GetRange(open + 1, closeAt - open - 1)
        Dim agg = body(0).Text
        Dim mOpen = 1
        Dim mClose = Close(body, mOpen)
        Dim measure = Rewrite(body.GetRange(mOpen + 1, mClose - mOpen - 1))
        Dim forAt = mClose + 1
        Dim col = body(forAt + 1)
        Dim inOpen = forAt + 3
        Dim values = Args(body, inOpen, Close(body, inOpen))
        Dim after = closeAt + 1
        If after < toks.Count AndAlso toks(after).Is_("as") Then after += 1
        Dim pivotAlias = toks(after)
        after += 1

        Dim measureNames = New HashSet(Of String)(measure.Where(Function(x) IsName(x)).Select(Function(x) x.Text), StringComparer.OrdinalIgnoreCase)
        Dim cols = ColumnProbe(Emit(New List(Of Tok)(Raw("SELECT * FROM")).Concat(source).Concat(Raw("LIMIT 0")).ToList()))
        Dim groupCols = cols.Where(Function(c) Not c.Equals(col.Text, StringComparison.OrdinalIgnoreCase) AndAlso Not measureNames.Contains(c)).ToList()

        Dim sel As New List(Of Tok) From {W("SELECT")}
        For Each g In groupCols
            sel.Add(New Tok(TokKind.QuotedId, g)) : sel.Add(Sym(","))
        Next
        For v = 0 To values.Count - 1
            If v > 0 Then sel.Add(Sym(","))
            Dim value = values(v)(0).Text
            sel.Add(W(agg))
            Dim c As New List(Of Tok) From {W("CASE"), W("WHEN"), New Tok(TokKind.QuotedId, col.Text), Sym("="), New Tok(TokKind.Str, "'" & value.Replace("'", "''") & "'"), W("THEN")}
            c.AddRange(measure)
            c.Add(W("END"))
            sel.AddRange(Paren(c))
            sel.Add(W("AS")) : sel.Add(New Tok(TokKind.QuotedId, value))
        Next
        sel.Add(W("FROM"))
        sel.AddRange(source)
        If groupCols.Count > 0 Then
            sel.Add(W("GROUP")) : sel.Add(W("BY"))
            For g = 0 To groupCols.Count - 1
                If g > 0 Then sel.Add(Sym(","))
                sel.Add(New Tok(TokKind.QuotedId, groupCols(g)))
            Next
        End If
        r.AddRange(Paren(sel))
        r.Add(W("AS"))
        r.Add(pivotAlias)
        Return after
    End Function
End Class

''' <summary>An error reported to the client as an ERROR token.</summary>
Public Class TdsError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class
