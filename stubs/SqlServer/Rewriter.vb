' A stand-in for Microsoft SQL Server (not the real product): rewrites one T-SQL statement's tokens
' into SQLite SQL (functions, TOP, CAST/CONVERT, + on strings, 'alias'=, dbo., db.dbo.t, catalog).
Imports System.Text.RegularExpressions

Public Class Rewriter
    Private ReadOnly S As Session
    Public Sub New(session As Session)
        S = session
    End Sub

    Public Const NoName As String = "__noname"

    Private Shared ReadOnly Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"ISNULL", "ifnull"}, {"SCOPE_IDENTITY", "last_insert_rowid"}, {"GETDATE", "tsql_getdate"}, {"LEN", "tsql_len"},
        {"SUBSTRING", "substr"}, {"CHARINDEX", "tsql_charindex"}, {"LEFT", "tsql_left"}, {"RIGHT", "tsql_right"},
        {"YEAR", "tsql_year"}, {"MONTH", "tsql_month"}, {"DAY", "tsql_day"}, {"NEWID", "tsql_newid"},
        {"REPLICATE", "tsql_replicate"}, {"SPACE", "tsql_space"}, {"STR", "tsql_str"}, {"ISNUMERIC", "tsql_isnumeric"},
        {"FLOOR", "tsql_floor"}, {"CEILING", "tsql_ceiling"}, {"POWER", "tsql_power"}, {"DATEDIFF", "tsql_datediff"},
        {"DATEADD", "tsql_dateadd"}, {"DATEPART", "tsql_datepart"}, {"GETUTCDATE", "tsql_getdate"}}
    Private Shared ReadOnly DateLit As New Regex("^(\d{1,2})/(\d{1,2})/(\d{4})( \d{1,2}:\d{2}(:\d{2})?)?$")
    Private Shared ReadOnly IsoLit As New Regex("^(\d{4})-(\d{2})-(\d{2})$")

    ''' <summary>The full rewrite of one statement (or expression list) into SQLite SQL.</summary>
    Public Function Rewrite(toks As List(Of Tok), Optional topSelect As Boolean = False) As String
        Return Sql.Emit(RewriteToks(toks, topSelect))
    End Function

    Public Function RewriteToks(toks As List(Of Tok), Optional topSelect As Boolean = False) As List(Of Tok)
        Dim t = PassA(toks)
        t = CastPass(t)
        t = ObjectPass(t)
        t = TopPass(t)
        AliasPass(t)
        If topSelect Then NamePass(t)
        Return PlusPass(t)
    End Function

    ' ------------------------------------------------------------ pass A: token by token

    Public Function PassA(t As List(Of Tok)) As List(Of Tok)
        Dim o As New List(Of Tok)
        Dim i = 0
        While i < t.Count
            Dim k = t(i)
            Dim nx = If(i + 1 < t.Count, t(i + 1), Nothing)
            Dim prevDot = o.Count > 0 AndAlso o.Last().P(".")
            If k.Kind = TokKind.Str Then
                o.Add(New Tok(TokKind.Str, DateText(k.Text)))
            ElseIf k.Kind = TokKind.Num AndAlso k.Text.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                o.Add(New Tok(TokKind.Word, "X'" & k.Text.Substring(2) & If(k.Text.Length Mod 2 = 1, "0", "") & "'"))
            ElseIf k.Is_("LIMIT", "GLOB", "REGEXP", "NOTNULL", "OFFSET") OrElse (k.Is_("ISNULL") AndAlso Not (nx IsNot Nothing AndAlso nx.P("("))) Then
                o.Add(New Tok(TokKind.Quoted, k.Text)) ' words SQLite reserves, names in T-SQL
            ElseIf k.Kind = TokKind.Word AndAlso k.Text.StartsWith("#") Then
                o.Add(New Tok(TokKind.Quoted, k.Text))
            ElseIf k.IsIdent AndAlso nx IsNot Nothing AndAlso nx.P(".") AndAlso Not prevDot AndAlso i + 2 < t.Count AndAlso
                   ((IsDbo(t(i + 2)) AndAlso i + 3 < t.Count AndAlso t(i + 3).P(".") AndAlso i + 4 < t.Count AndAlso t(i + 4).IsIdent) OrElse (t(i + 2).P(".") AndAlso i + 3 < t.Count AndAlso t(i + 3).IsIdent)) Then
                ' db.dbo.t or db..t
                Dim j = If(t(i + 2).P("."), i + 3, i + 4)
                Dim db = k.Text
                If db.Equals("tempdb", StringComparison.OrdinalIgnoreCase) OrElse (j + 1 < t.Count AndAlso t(j + 1).P(".")) OrElse db.Equals(S.CurrentDb, StringComparison.OrdinalIgnoreCase) Then
                    Dim y = t(j)
                    If y.Kind = TokKind.Word AndAlso y.Text.StartsWith("#") Then y = New Tok(TokKind.Quoted, y.Text)
                    o.Add(y)
                Else
                    S.NeedAttach(db)
                    o.Add(New Tok(TokKind.Quoted, db)) : o.Add(New Tok(TokKind.Punct, ".")) : o.Add(t(j))
                End If
                i = j + 1 : Continue While
            ElseIf IsDbo(k) AndAlso nx IsNot Nothing AndAlso nx.P(".") AndAlso Not prevDot Then
                i += 2 : Continue While
            ElseIf k.Kind = TokKind.Word AndAlso k.Text.StartsWith("@@") Then
                Select Case k.U
                    Case "@@SERVERNAME" : o.Add(New Tok(TokKind.Str, Environment.MachineName))
                    ' @@VERSION is fixed text here, unlike SQL Server, which reports its own
                    ' product and build string.
                    Case "@@VERSION" : o.Add(New Tok(TokKind.Str, "Microsoft SQL Server stand-in on SQLite"))
                    Case "@@IDENTITY" : o.AddRange(Sql.Tokenize("last_insert_rowid()"))
                    Case "@@ROWCOUNT" : o.Add(New Tok(TokKind.Num, S.LastRowCount.ToString()))
                    Case "@@SPID" : o.Add(New Tok(TokKind.Num, S.Spid.ToString()))
                    ' Any other @@ name, such as @@TRANCOUNT or @@ERROR, becomes 0 here, whatever
                    ' SQL Server would return for it.
                    Case Else : o.Add(New Tok(TokKind.Num, "0"))
                End Select
            ElseIf k.Kind = TokKind.Word AndAlso k.Text.StartsWith("@") Then
                o.Add(New Tok(TokKind.Word, k.Text.ToLowerInvariant())) ' variables are bound lower-case
            ElseIf k.Is_("COLLATE") AndAlso nx IsNot Nothing Then
                ' Only a collation name containing _BIN changes the result. Every other collation,
                ' including case-sensitive ones such as those with _CS_, gets the same
                ' replacement, while SQL Server compares by the case and accent rules the
                ' collation names.
                o.Add(k) : o.Add(New Tok(TokKind.Word, If(nx.Text.ToUpperInvariant().Contains("_BIN"), "BINARY", "PLCI")))
                i += 2 : Continue While
            ElseIf k.Is_("WITH") AndAlso nx IsNot Nothing AndAlso nx.P("(") AndAlso i + 2 < t.Count AndAlso t(i + 2).Is_("NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "NOWAIT", "TABLOCK") Then
                ' Table hints such as NOLOCK or UPDLOCK are dropped with no effect. In SQL Server
                ' they change how the statement locks or reads rows.
                i = Sql.Match(t, i + 1) + 1 : Continue While
            ElseIf k.Kind = TokKind.Word AndAlso nx IsNot Nothing AndAlso nx.P("(") AndAlso Not prevDot AndAlso S.Functions.ContainsKey(k.Text) Then
                ' an inline table-valued function: its SELECT in parentheses, parameters replaced by the arguments
                Dim e = Sql.Match(t, i + 1)
                Dim args = SplitCommas(t.GetRange(i + 2, e - i - 2))
                Dim f = S.Functions(k.Text)
                Dim body = Sql.Tokenize(f.Item2)
                Dim sub_ As New List(Of Tok)
                For Each b In body
                    Dim idx = Array.FindIndex(f.Item1, Function(p) p.Equals(b.Text, StringComparison.OrdinalIgnoreCase))
                    If b.Kind = TokKind.Word AndAlso idx >= 0 AndAlso idx < args.Count Then
                        sub_.Add(New Tok(TokKind.Punct, "(")) : sub_.AddRange(args(idx)) : sub_.Add(New Tok(TokKind.Punct, ")"))
                    Else
                        sub_.Add(b)
                    End If
                Next
                o.Add(New Tok(TokKind.Punct, "(")) : o.AddRange(PassA(sub_)) : o.Add(New Tok(TokKind.Punct, ")"))
                i = e + 1 : Continue While
            ElseIf k.Kind = TokKind.Word AndAlso nx IsNot Nothing AndAlso nx.P("(") AndAlso Renames.ContainsKey(k.Text) AndAlso Not prevDot Then
                o.Add(New Tok(TokKind.Word, Renames(k.Text)))
                If k.Is_("DATEDIFF", "DATEADD", "DATEPART") AndAlso i + 2 < t.Count AndAlso t(i + 2).Kind = TokKind.Word Then
                    o.Add(nx) : o.Add(New Tok(TokKind.Str, t(i + 2).Text.ToLowerInvariant()))
                    i += 3 : Continue While
                End If
            ElseIf k.Is_("DB_NAME") AndAlso nx IsNot Nothing AndAlso nx.P("(") AndAlso i + 2 < t.Count AndAlso t(i + 2).P(")") Then
                o.Add(New Tok(TokKind.Str, S.CurrentDb))
                i += 3 : Continue While
            ElseIf k.Is_("SYSDATABASES") AndAlso Not prevDot AndAlso Not S.CurrentDb.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                S.NeedAttach("master")
                o.Add(New Tok(TokKind.Word, "master")) : o.Add(New Tok(TokKind.Punct, ".")) : o.Add(k)
            Else
                o.Add(k)
            End If
            i += 1
        End While
        Return o
    End Function

    Private Shared Function IsDbo(k As Tok) As Boolean
        Return k.IsIdent AndAlso k.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>'M/D/YYYY' (SET DATEFORMAT mdy) and 'YYYY-MM-DD' become 'YYYY-MM-DD HH:MM:SS'; other text stays.</summary>
    Public Shared Function DateText(s As String) As String
        Dim m = DateLit.Match(s)
        If m.Success Then
            Dim mo = CInt(m.Groups(1).Value), d = CInt(m.Groups(2).Value), y = CInt(m.Groups(3).Value)
            ' Slash dates are always read month first here, whatever SET DATEFORMAT the session
            ' set, which SQL Server would follow. A month or day out of range leaves the text
            ' unchanged.
            If mo < 1 OrElse mo > 12 OrElse d < 1 OrElse d > Date.DaysInMonth(y, mo) Then Return s
            Dim tm = "00:00:00"
            If m.Groups(4).Success Then
                Dim ts = TimeSpan.Parse(m.Groups(4).Value.Trim() & If(m.Groups(5).Success, "", ":00"), Globalization.CultureInfo.InvariantCulture)
                tm = ts.ToString("hh\:mm\:ss")
            End If
            Return $"{y:0000}-{mo:00}-{d:00} {tm}"
        End If
        If IsoLit.IsMatch(s) Then Return s & " 00:00:00"
        Return s
    End Function

    Public Shared Function SplitCommas(t As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim d = 0
        For Each k In t
            If k.P("(") Then d += 1
            If k.P(")") Then d -= 1
            If d = 0 AndAlso k.P(",") Then
                r.Add(cur) : cur = New List(Of Tok)
            Else
                cur.Add(k)
            End If
        Next
        If cur.Count > 0 OrElse r.Count > 0 Then r.Add(cur)
        Return r
    End Function

    ' ------------------------------------------------------------ CAST / CONVERT

    Private Function CastPass(t As List(Of Tok)) As List(Of Tok)
        For i = t.Count - 2 To 0 Step -1
            If Not (t(i).Is_("CAST", "CONVERT") AndAlso t(i + 1).P("(")) Then Continue For
            If i > 0 AndAlso t(i - 1).P(".") Then Continue For
            Dim e = Sql.Match(t, i + 1)
            Dim inner = t.GetRange(i + 2, e - i - 2)
            Dim expr As List(Of Tok), typ As List(Of Tok)
            If t(i).Is_("CAST") Then
                Dim a = -1, d = 0
                For j = 0 To inner.Count - 1
                    If inner(j).P("(") Then d += 1
                    If inner(j).P(")") Then d -= 1
                    If d = 0 AndAlso inner(j).Is_("AS") Then a = j
                Next
                If a < 0 Then Continue For
                expr = inner.GetRange(0, a) : typ = inner.GetRange(a + 1, inner.Count - a - 1)
            Else
                Dim parts = SplitCommas(inner)
                If parts.Count < 2 Then Continue For
                typ = parts(0) : expr = parts(1)
                ' Style 104 is the German/Polish date dd.mm.yyyy.
                If parts.Count > 2 AndAlso Sql.Emit(parts(2)).Trim() = "104" Then
                    Dim d = Sql.Tokenize($"strftime('%d.%m.%Y', {Sql.Emit(expr)})")
                    t.RemoveRange(i, e - i + 1)
                    t.InsertRange(i, d)
                    Continue For
                End If
            End If
            Dim r = CastTo(expr, typ)
            t.RemoveRange(i, e - i + 1)
            t.InsertRange(i, r)
        Next
        Return t
    End Function

    Private Function CastTo(expr As List(Of Tok), typ As List(Of Tok)) As List(Of Tok)
        Dim name = If(typ.Count > 0, typ(0).Text.ToLowerInvariant(), "")
        Dim nums = typ.Where(Function(x) x.Kind = TokKind.Num).Select(Function(x) x.Text).ToList()
        Dim n = If(nums.Count > 0, nums(0), "0")
        Dim r As New List(Of Tok)
        Dim ex = Sql.Emit(expr)
        Select Case name
            Case "char", "nchar" : Return Sql.Tokenize($"tsql_char({ex}, {n})")
            Case "varchar", "nvarchar", "text", "ntext", "sysname"
                If typ.Any(Function(x) x.Is_("MAX")) Then n = "0"
                Return Sql.Tokenize($"tsql_varchar({ex}, {n})")
            Case "int", "integer", "bigint", "smallint", "tinyint" : Return Sql.Tokenize($"CAST(tsql_num({ex}) AS INTEGER)")
            Case "bit" : Return Sql.Tokenize($"tsql_bit({ex})")
            Case "decimal", "numeric"
                Dim sc = If(nums.Count > 1, nums(1), "0")
                Return Sql.Tokenize($"round(CAST(tsql_num({ex}) AS REAL), {sc})")
            Case "money", "smallmoney" : Return Sql.Tokenize($"round(CAST(tsql_num({ex}) AS REAL), 4)")
            Case "float", "real" : Return Sql.Tokenize($"CAST(tsql_num({ex}) AS REAL)")
            Case "datetime", "smalldatetime", "datetime2" : Return Sql.Tokenize($"tsql_datetime({ex}, 0)")
            Case "date" : Return Sql.Tokenize($"tsql_datetime({ex}, 1)")
        End Select
        r.Add(New Tok(TokKind.Punct, "(")) : r.AddRange(expr) : r.Add(New Tok(TokKind.Punct, ")"))
        Return r
    End Function

    ' ------------------------------------------------------------ object_id / OBJECTPROPERTY

    Private Function ObjectPass(t As List(Of Tok)) As List(Of Tok)
        For i = t.Count - 2 To 0 Step -1
            If Not t(i + 1).P("(") Then Continue For
            If t(i).Is_("OBJECT_ID") Then
                Dim e = Sql.Match(t, i + 1)
                Dim args = SplitCommas(t.GetRange(i + 2, e - i - 2))
                If args.Count = 0 OrElse args(0).Count <> 1 OrElse args(0)(0).Kind <> TokKind.Str Then Continue For
                Dim nm = args(0)(0).Text.Replace("[", "").Replace("]", "")
                nm = nm.Substring(nm.LastIndexOf("."c) + 1).Replace("'", "''")
                ' OBJECT_ID finds only tables and views here. It drops any database or schema
                ' part, ignores a second, type argument, and looks in main or temp only, whereas
                ' SQL Server also gives ids for procedures, functions and other objects.
                Dim sch = If(nm.StartsWith("#"), "temp", "main")
                t.RemoveRange(i, e - i + 1)
                t.InsertRange(i, Sql.Tokenize($"(SELECT so.rowid FROM {sch}.sqlite_master so WHERE so.type IN ('table','view') AND so.name = '{nm}' COLLATE NOCASE)"))
            ElseIf t(i).Is_("OBJECTPROPERTY") Then
                Dim e = Sql.Match(t, i + 1)
                Dim args = SplitCommas(t.GetRange(i + 2, e - i - 2))
                If args.Count < 2 OrElse args(1).Count <> 1 Then Continue For
                Dim prop = args(1)(0).Text.ToLowerInvariant()
                ' Any OBJECTPROPERTY property other than IsUserTable, IsTable or IsView gives 0
                ' here. SQL Server answers each property it defines.
                Dim typ = If(prop = "isusertable" OrElse prop = "istable", "table", If(prop = "isview", "view", ""))
                Dim r = If(typ = "", Sql.Tokenize("(SELECT 0)"),
                           Sql.Tokenize($"(SELECT CASE WHEN so.type = '{typ}' THEN 1 ELSE 0 END FROM main.sqlite_master so WHERE so.rowid = ({Sql.Emit(args(0))}))"))
                t.RemoveRange(i, e - i + 1)
                t.InsertRange(i, r)
            End If
        Next
        Return t
    End Function

    ' ------------------------------------------------------------ TOP n

    Private Function TopPass(t As List(Of Tok)) As List(Of Tok)
        For i = t.Count - 2 To 0 Step -1
            If Not t(i).Is_("SELECT") Then Continue For
            Dim k = i + 1
            If k < t.Count AndAlso t(k).Is_("DISTINCT", "ALL") Then k += 1
            If Not (k + 1 < t.Count AndAlso t(k).Is_("TOP")) Then Continue For
            Dim nTok As List(Of Tok), m As Integer
            If t(k + 1).P("(") Then
                Dim e = Sql.Match(t, k + 1)
                nTok = t.GetRange(k + 1, e - k) : m = e + 1
            Else
                nTok = New List(Of Tok) From {t(k + 1)} : m = k + 2
            End If
            Dim percent = m < t.Count AndAlso t(m).Is_("PERCENT")
            If percent Then m += 1
            ' WITH TIES is dropped, so rows tying with the last one are cut off by the plain
            ' LIMIT, unlike SQL Server, which returns them too.
            If m + 1 < t.Count AndAlso t(m).Is_("WITH") AndAlso t(m + 1).Is_("TIES") Then m += 2
            t.RemoveRange(k, m - k)
            ' TOP n PERCENT loses its limit altogether: every row comes back, while SQL Server
            ' returns only that share of the rows.
            If percent Then Continue For
            Dim d = 0, j = k
            While j < t.Count
                If t(j).P("(") Then d += 1
                If t(j).P(")") Then
                    If d = 0 Then Exit While
                    d -= 1
                End If
                If d = 0 AndAlso (t(j).P(";") OrElse t(j).Is_("UNION", "EXCEPT", "INTERSECT")) Then Exit While
                j += 1
            End While
            Dim lim As New List(Of Tok) From {New Tok(TokKind.Word, "LIMIT")}
            lim.AddRange(nTok)
            t.InsertRange(j, lim)
        Next
        Return t
    End Function

    ' ------------------------------------------------------------ select lists

    ''' <summary>The items of the select list that starts after t(sel) = SELECT, as (start, end exclusive).</summary>
    Private Shared Function Items(t As List(Of Tok), sel As Integer) As List(Of Tuple(Of Integer, Integer))
        Dim r As New List(Of Tuple(Of Integer, Integer))
        Dim k = sel + 1
        If k < t.Count AndAlso t(k).Is_("DISTINCT", "ALL") Then k += 1
        Dim st = k, d = 0, cs = 0
        While k < t.Count
            Dim x = t(k)
            If x.P("(") Then d += 1
            If x.P(")") Then
                If d = 0 Then Exit While
                d -= 1
            End If
            If d = 0 Then
                If x.Is_("CASE") Then cs += 1
                If x.Is_("END") AndAlso cs > 0 Then cs -= 1
                If cs = 0 AndAlso (x.Is_("FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "LIMIT", "EXCEPT", "INTERSECT") OrElse x.P(";")) Then Exit While
                If cs = 0 AndAlso x.P(",") Then r.Add(Tuple.Create(st, k)) : st = k + 1
            End If
            k += 1
        End While
        If k > st Then r.Add(Tuple.Create(st, k))
        Return r
    End Function

    Private Sub AliasPass(t As List(Of Tok))
        For i = t.Count - 1 To 0 Step -1
            If Not t(i).Is_("SELECT") Then Continue For
            Dim its = Items(t, i)
            For j = its.Count - 1 To 0 Step -1
                Dim s = its(j).Item1, e = its(j).Item2
                If e - s < 3 OrElse Not t(s + 1).P("=") Then Continue For
                Dim a = t(s)
                If Not (a.Kind = TokKind.Str OrElse a.Kind = TokKind.Quoted OrElse (a.Kind = TokKind.Word AndAlso Not a.Text.StartsWith("@") AndAlso Not Sql.Keywords.Contains(a.U))) Then Continue For
                Dim ex = t.GetRange(s + 2, e - s - 2)
                ex.Add(New Tok(TokKind.Word, "AS")) : ex.Add(New Tok(TokKind.Quoted, a.Text))
                t.RemoveRange(s, e - s)
                t.InsertRange(s, ex)
            Next
        Next
    End Sub

    Private Shared ReadOnly BareName As New Regex("^[A-Za-z_][A-Za-z0-9_]*$")

    ''' <summary>Unnamed expressions of the statement's own select list get an alias the server sends as "".</summary>
    Private Sub NamePass(t As List(Of Tok))
        Dim i = t.FindIndex(Function(x) x.Is_("SELECT"))
        If i < 0 Then Return
        Dim its = Items(t, i)
        For j = its.Count - 1 To 0 Step -1
            Dim s = its(j).Item1, e = its(j).Item2
            If e <= s Then Continue For
            ' A bare column (col, t.col) is named as the query spells it, as SQL Server does.
            If (e - s = 1 OrElse (e - s = 3 AndAlso t(s + 1).P("."))) AndAlso (t(e - 1).Kind = TokKind.Quoted OrElse (BareName.IsMatch(t(e - 1).Text) AndAlso Not Sql.Keywords.Contains(t(e - 1).U))) Then t.InsertRange(e, {New Tok(TokKind.Word, "AS"), New Tok(TokKind.Quoted, t(e - 1).Text)}) : Continue For
            If Named(t.GetRange(s, e - s)) Then Continue For
            t.InsertRange(e, {New Tok(TokKind.Word, "AS"), New Tok(TokKind.Quoted, NoName & j)})
        Next
    End Sub

    Private Shared Function Named(it As List(Of Tok)) As Boolean
        Dim last = it.Last()
        If last.P("*") Then Return True
        Dim isName = last.Kind = TokKind.Quoted OrElse (last.Kind = TokKind.Word AndAlso Not last.Text.StartsWith("@") AndAlso Not Sql.Keywords.Contains(last.U))
        If Not isName Then Return False
        If it.Count = 1 Then Return True
        Dim prev = it(it.Count - 2)
        If prev.Kind = TokKind.Punct AndAlso Not prev.P(")") AndAlso Not prev.P(".") Then Return False
        If prev.P(".") Then Return it.Count = 3 OrElse (it.Count = 5 AndAlso it(1).P("."))
        Return True ' an alias, with or without AS
    End Function

    ' ------------------------------------------------------------ + between strings

    Private Shared ReadOnly Ops As New HashSet(Of String)({"+", "-", "*", "/", "%"})
    Private Shared ReadOnly Cmp As New HashSet(Of String)({",", "=", "<", ">", "<=", ">=", "<>", "!=", "!<", "!>", ";", "||"})

    Private Function PlusPass(t As List(Of Tok)) As List(Of Tok)
        ' units: a parenthesised group or CASE...END (rewritten inside), or one token
        Dim units As New List(Of List(Of Tok))
        Dim i = 0
        While i < t.Count
            If t(i).P("(") Then
                Dim e = Sql.Match(t, i)
                Dim u As New List(Of Tok) From {t(i)}
                u.AddRange(PlusPass(t.GetRange(i + 1, Math.Max(0, e - i - 1))))
                If e > i Then u.Add(t(e))
                units.Add(u) : i = e + 1
            ElseIf t(i).Is_("CASE") Then
                Dim d = 0, e = i
                For j = i To t.Count - 1
                    If t(j).Is_("CASE") Then d += 1
                    If t(j).Is_("END") Then d -= 1
                    If d = 0 Then e = j : Exit For
                    e = j
                Next
                Dim u As New List(Of Tok) From {t(i)}
                u.AddRange(PlusPass(t.GetRange(i + 1, Math.Max(0, e - i - 1))))
                If e > i Then u.Add(t(e))
                units.Add(u) : i = e + 1
            Else
                units.Add(New List(Of Tok) From {t(i)}) : i += 1
            End If
        End While
        Dim o As New List(Of Tok)
        Dim seg As New List(Of List(Of Tok))
        For Each u In units
            Dim k = u(0)
            Dim boundary = u.Count = 1 AndAlso ((k.Kind = TokKind.Punct AndAlso Cmp.Contains(k.Text)) OrElse (k.Kind = TokKind.Word AndAlso Sql.Keywords.Contains(k.U) AndAlso k.U <> "NULL"))
            If boundary Then
                o.AddRange(Chain(seg)) : seg.Clear() : o.Add(k)
            Else
                seg.Add(u)
            End If
        Next
        o.AddRange(Chain(seg))
        Return o
    End Function

    Private Shared Function IsOp(u As List(Of Tok)) As Boolean
        Return u.Count = 1 AndAlso u(0).Kind = TokKind.Punct AndAlso Ops.Contains(u(0).Text)
    End Function

    Private Shared Function Chain(seg As List(Of List(Of Tok))) As List(Of Tok)
        Dim hasPlus = False
        For j = 1 To seg.Count - 1
            If IsOp(seg(j)) AndAlso seg(j)(0).Text = "+" AndAlso Not IsOp(seg(j - 1)) Then hasPlus = True
        Next
        Dim flat As New List(Of Tok)
        If Not hasPlus Then
            For Each u In seg : flat.AddRange(u) : Next
            Return flat
        End If
        Dim acc As New List(Of Tok)
        Dim cur As New List(Of Tok)
        Dim pendingOp As String = Nothing
        Dim flush = Sub()
                        If pendingOp Is Nothing Then
                            acc.AddRange(cur)
                        ElseIf pendingOp = "+" Then
                            Dim n As New List(Of Tok) From {New Tok(TokKind.Word, "tsql_add"), New Tok(TokKind.Punct, "(")}
                            n.AddRange(acc) : n.Add(New Tok(TokKind.Punct, ",")) : n.AddRange(cur) : n.Add(New Tok(TokKind.Punct, ")"))
                            acc = n
                        Else
                            acc.Add(New Tok(TokKind.Punct, "-")) : acc.AddRange(cur)
                        End If
                        cur = New List(Of Tok)
                    End Sub
        For j = 0 To seg.Count - 1
            Dim u = seg(j)
            If j > 0 AndAlso IsOp(u) AndAlso (u(0).Text = "+" OrElse u(0).Text = "-") AndAlso Not IsOp(seg(j - 1)) Then
                flush()
                pendingOp = u(0).Text
            Else
                cur.AddRange(u)
            End If
        Next
        flush()
        Return acc
    End Function
End Class
