' A stand-in for Microsoft SQL Server (not the real product): T-SQL tokens, statements, and their
' rewriting into SQLite's dialect, as far as the program's SQL needs it.

Public Enum TokKind
    Word     ' identifier or keyword, also @var, @@name, #temp
    Quoted   ' [name] or "name"
    Str      ' 'text' or N'text' (Text holds the value)
    Num
    Punct
End Enum

Public Class Tok
    Public Kind As TokKind
    Public Text As String
    Public Sub New(k As TokKind, t As String)
        Kind = k : Text = t
    End Sub
    Public ReadOnly Property U As String
        Get
            Return If(Kind = TokKind.Word, Text.ToUpperInvariant(), "")
        End Get
    End Property
    Public Function Is_(ParamArray words() As String) As Boolean
        If Kind <> TokKind.Word Then Return False
        Dim u = Text.ToUpperInvariant()
        Return words.Any(Function(x) x.Equals(u, StringComparison.OrdinalIgnoreCase))
    End Function
    Public Function P(s As String) As Boolean
        Return Kind = TokKind.Punct AndAlso Text = s
    End Function
    ''' <summary>The name of an identifier token, without brackets.</summary>
    Public ReadOnly Property Name As String
        Get
            Return Text
        End Get
    End Property
    Public ReadOnly Property IsIdent As Boolean
        Get
            Return Kind = TokKind.Quoted OrElse (Kind = TokKind.Word AndAlso Not Text.StartsWith("@"))
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return Sql.EmitTok(Me)
    End Function
End Class

Public Class Stmt
    Public Kind As String ' SIMPLE, IF, BLOCK
    Public Toks As List(Of Tok)
    Public Cond As List(Of Tok)
    Public ThenS As Stmt, ElseS As Stmt
    Public Body As New List(Of Stmt)
End Class

Public Class Sql
    Public Shared ReadOnly Starters As New HashSet(Of String)({"SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "IF", "ELSE", "BEGIN", "END", "DECLARE", "SET", "EXEC", "EXECUTE", "USE", "BACKUP", "RESTORE", "TRUNCATE", "PRINT", "RETURN", "COMMIT", "ROLLBACK", "WHILE", "GRANT", "DBCC", "GO"})
    Public Shared ReadOnly Keywords As New HashSet(Of String)({"SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "WHEN", "THEN", "ELSE", "END", "CASE", "AS", "ON", "IS", "IN", "LIKE", "BETWEEN", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS", "ORDER", "GROUP", "BY", "HAVING", "SET", "VALUES", "INTO", "TOP", "DISTINCT", "UNION", "ALL", "EXISTS", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "IF", "BEGIN", "DECLARE", "ASC", "DESC", "COLLATE", "ESCAPE", "LIMIT", "WITH", "PERCENT", "NULL"})

    Public Shared Function Tokenize(s As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2)
                i = If(e < 0, n, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                i += 1
                Dim sb As New StringBuilder()
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                r.Add(New Tok(TokKind.Str, sb.ToString()))
            ElseIf c = "["c Then
                ' The name ends at the first "]", so "]]" is not read as an escaped bracket,
                ' unlike SQL Server, where "[a]]b]" names a]b; EmitTok also writes the text back
                ' without doubling any "]".
                Dim e = s.IndexOf("]"c, i + 1)
                If e < 0 Then e = n
                r.Add(New Tok(TokKind.Quoted, s.Substring(i + 1, Math.Max(0, e - i - 1))))
                i = e + 1
            ElseIf c = """"c Then
                Dim e = s.IndexOf(""""c, i + 1)
                If e < 0 Then e = n
                r.Add(New Tok(TokKind.Quoted, s.Substring(i + 1, Math.Max(0, e - i - 1))))
                i = e + 1
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1)) AndAlso (r.Count = 0 OrElse Not (r.Last().IsIdent OrElse r.Last().P(")")))) Then
                Dim st = i
                If c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                    i += 2
                    While i < n AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                Else
                    While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                    If i + 1 < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso (Char.IsDigit(s(i + 1)) OrElse ((s(i + 1) = "-"c OrElse s(i + 1) = "+"c) AndAlso i + 2 < n AndAlso Char.IsDigit(s(i + 2)))) Then
                        i += 2
                        While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                    End If
                End If
                r.Add(New Tok(TokKind.Num, s.Substring(st, i - st)))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim st = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "@"c OrElse s(i) = "#"c OrElse s(i) = "$"c) : i += 1 : End While
                r.Add(New Tok(TokKind.Word, s.Substring(st, i - st)))
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse two = "||" Then
                    r.Add(New Tok(TokKind.Punct, two)) : i += 2
                Else
                    r.Add(New Tok(TokKind.Punct, c.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    Public Shared Function EmitTok(t As Tok) As String
        Select Case t.Kind
            Case TokKind.Str : Return "'" & t.Text.Replace("'", "''") & "'"
            Case TokKind.Quoted : Return "[" & t.Text & "]"
            Case Else : Return t.Text
        End Select
    End Function

    Public Shared Function Emit(toks As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder()
        For Each t In toks
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append(EmitTok(t))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Index of the ")" that closes the "(" at i.</summary>
    Public Shared Function Match(t As List(Of Tok), i As Integer) As Integer
        Dim d = 0
        For j = i To t.Count - 1
            If t(j).P("(") Then d += 1
            If t(j).P(")") Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Return t.Count - 1
    End Function

    ' ---------------------------------------------------------------- statements

    Public Shared Function Parse(t As List(Of Tok)) As List(Of Stmt)
        Dim r As New List(Of Stmt)
        Dim i = 0
        While i < t.Count
            ' GO is skipped as a separator wherever it appears as a word, while SQL Server itself
            ' rejects GO, which only client tools treat as a batch separator.
            If t(i).P(";") OrElse t(i).Is_("GO") Then i += 1 : Continue While
            r.Add(ParseOne(t, i))
        End While
        Return r
    End Function

    Private Shared Function ParseOne(t As List(Of Tok), ByRef i As Integer) As Stmt
        While i < t.Count AndAlso t(i).P(";") : i += 1 : End While
        If i >= t.Count Then Return New Stmt With {.Kind = "BLOCK"}
        Dim w = t(i).U
        If w = "IF" Then
            Dim s As New Stmt With {.Kind = "IF"}
            i += 1
            Dim st = i, d = 0, cs = 0
            While i < t.Count
                Dim k = t(i)
                If k.P("(") Then d += 1
                If k.P(")") Then d -= 1
                If d = 0 AndAlso k.Is_("CASE") Then cs += 1
                If d = 0 AndAlso k.Is_("END") AndAlso cs > 0 Then
                    cs -= 1
                ElseIf d = 0 AndAlso cs = 0 AndAlso i > st AndAlso k.Kind = TokKind.Word AndAlso Starters.Contains(k.U) Then
                    Exit While
                End If
                i += 1
            End While
            s.Cond = t.GetRange(st, i - st)
            s.ThenS = ParseOne(t, i)
            While i < t.Count AndAlso t(i).P(";") : i += 1 : End While
            If i < t.Count AndAlso t(i).Is_("ELSE") Then
                i += 1
                s.ElseS = ParseOne(t, i)
            End If
            Return s
        End If
        If w = "BEGIN" AndAlso Not (i + 1 < t.Count AndAlso t(i + 1).Is_("TRAN", "TRANSACTION", "DISTRIBUTED")) Then
            Dim s As New Stmt With {.Kind = "BLOCK"}
            i += 1
            While i < t.Count AndAlso Not t(i).Is_("END")
                If t(i).P(";") Then i += 1 : Continue While
                s.Body.Add(ParseOne(t, i))
            End While
            i += 1
            Return s
        End If
        ' a simple statement: up to the next statement keyword at depth 0
        Dim start = i
        Dim consumeAll = (w = "CREATE" OrElse w = "ALTER") AndAlso i + 1 < t.Count AndAlso t(i + 1).Is_("VIEW", "FUNCTION", "PROCEDURE", "PROC", "TRIGGER")
        Dim sawValues = False, sawSelect = False, sawSet = False
        Dim dd = If(t(i).P("("), 1, 0), cc = 0 ' (SELECT …): the query in the parentheses is this statement
        i += 1
        While i < t.Count
            Dim k = t(i)
            If k.Is_("GO") Then Exit While ' a script sent whole: GO ends every statement
            If k.P("(") Then dd += 1
            If k.P(")") Then dd -= 1
            If dd = 0 AndAlso Not consumeAll Then
                If k.P(";") Then Exit While
                If k.Is_("CASE") Then cc += 1
                If k.Is_("VALUES") Then sawValues = True
                If k.Kind = TokKind.Word AndAlso cc = 0 AndAlso Starters.Contains(k.U) Then
                    Dim u = k.U
                    Dim prev = t(i - 1)
                    Dim cont = False
                    If u = "SELECT" Then
                        cont = prev.Is_("UNION", "ALL", "EXCEPT", "INTERSECT") OrElse (w = "INSERT" AndAlso Not sawValues AndAlso Not sawSelect)
                        If cont AndAlso w = "INSERT" Then sawSelect = True
                    ElseIf u = "SET" Then
                        cont = (w = "UPDATE" AndAlso Not sawSet) OrElse w = "ALTER"
                        sawSet = True
                    ElseIf (u = "ALTER" OrElse u = "DROP") AndAlso w = "ALTER" AndAlso Not sawSet Then
                        cont = True ' ALTER TABLE t ALTER COLUMN / DROP COLUMN
                        sawSet = True
                    ElseIf u = "DELETE" OrElse u = "UPDATE" Then
                        cont = prev.Is_("ON") ' ON DELETE / ON UPDATE in a foreign key
                    ElseIf u = "END" Then
                        cont = False
                    End If
                    If Not cont Then Exit While
                ElseIf k.Is_("END") AndAlso cc > 0 Then
                    cc -= 1
                End If
            End If
            i += 1
        End While
        Return New Stmt With {.Kind = "SIMPLE", .Toks = t.GetRange(start, i - start)}
    End Function
End Class
