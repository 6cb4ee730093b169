' A stand-in for Microsoft SQL Server (not the real product): the T-SQL functions and the
' case-insensitive collation (as Polish_CI_AS) that the rewritten SQL calls, registered on SQLite.
Imports Microsoft.Data.Sqlite
Imports System.Globalization

Public Class SqlFunctions
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
    Private Shared ReadOnly Formats As String() = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyyMMdd", "M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm", "yyyy-MM-dd HH:mm"}

    Public Shared Function TryParseDate(s As String, ByRef d As Date) As Boolean
        Return Date.TryParseExact(s.Trim(), Formats, Inv, DateTimeStyles.None, d)
    End Function

    Private Shared Function AsDate(v As Object, ByRef d As Date) As Boolean
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
        Try
            d = ColumnInfo.ToDate(v)
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Shared Function Nul(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Private Shared Function IsNum(v As Object) As Boolean
        Return TypeOf v Is Long OrElse TypeOf v Is Double
    End Function

    Private Shared Function ParseNum(s As String, ByRef r As Object) As Boolean
        Dim l As Long
        If Long.TryParse(s.Trim(), NumberStyles.Integer, Inv, l) Then r = l : Return True
        Dim d As Double
        If Double.TryParse(s.Trim(), NumberStyles.Float, Inv, d) Then r = d : Return True
        Return False
    End Function

    Private Shared ReadOnly Polish As CompareInfo = PolishCompare()

    Private Shared Function PolishCompare() As CompareInfo
        Try
            Return CultureInfo.GetCultureInfo("pl-PL").CompareInfo
        Catch ex As CultureNotFoundException
            Return Nothing
        End Try
    End Function

    ''' <summary>Polish_CI_AS: Polish order, case ignored, accents kept, trailing spaces ignored.</summary>
    Public Shared Function CompareCI(a As String, b As String) As Integer
        a = a.TrimEnd(" "c) : b = b.TrimEnd(" "c)
        ' Without a pl-PL culture, as under invariant globalization, this falls back to the
        ' ordinal order of upper-cased text, so a letter such as Ą sorts after Z instead of in
        ' Polish order.
        If Polish Is Nothing Then Return String.CompareOrdinal(a.ToUpperInvariant(), b.ToUpperInvariant())
        Dim r = Polish.Compare(a, b, CompareOptions.IgnoreCase)
        Return If(r <> 0, r, String.CompareOrdinal(a.ToUpperInvariant(), b.ToUpperInvariant()))
    End Function

    Private Shared ReadOnly LikeCache As New Concurrent.ConcurrentDictionary(Of String, System.Text.RegularExpressions.Regex)

    ''' <summary>T-SQL LIKE: % _ [a-z] [^x], case-insensitive as under a CI collation.</summary>
    Private Shared Function TsqlLike(pattern As Object, value As Object, esc As String) As Object
        If Nul(pattern) OrElse Nul(value) Then Return Nothing
        Dim p = ColumnInfo.ToText(pattern)
        Dim rx = LikeCache.GetOrAdd(p & ChrW(0) & esc, Function(key) LikeRegex(p, esc))
        Return If(rx.IsMatch(ColumnInfo.ToText(value)), 1L, 0L)
    End Function

    Private Shared Function LikeRegex(p As String, esc As String) As System.Text.RegularExpressions.Regex
        Dim sb As New StringBuilder("^")
        Dim i = 0
        While i < p.Length
            Dim c = p(i)
            If esc <> "" AndAlso c = esc(0) AndAlso i + 1 < p.Length Then
                sb.Append(System.Text.RegularExpressions.Regex.Escape(p(i + 1).ToString())) : i += 2 : Continue While
            End If
            Select Case c
                Case "%"c : sb.Append(".*")
                Case "_"c : sb.Append(".")
                Case "["c
                    Dim e = p.IndexOf("]"c, i + 1)
                    If e < 0 Then
                        sb.Append("\[")
                    Else
                        sb.Append("[" & p.Substring(i + 1, e - i - 1).Replace("\", "\\") & "]")
                        i = e
                    End If
                Case Else : sb.Append(System.Text.RegularExpressions.Regex.Escape(c.ToString()))
            End Select
            i += 1
        End While
        sb.Append(" *$")
        Return New System.Text.RegularExpressions.Regex(sb.ToString(), System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline Or System.Text.RegularExpressions.RegexOptions.CultureInvariant)
    End Function

    Public Shared Sub Register(c As SqliteConnection)
        c.CreateCollation("PLCI", AddressOf CompareCI)
        c.CreateFunction(Of Object, Object, Object)("tsql_add", AddressOf Add, True)
        ' The text is cut to whole seconds, while SQL Server's GETDATE returns a datetime with
        ' fractional seconds.
        c.CreateFunction(Of String)("tsql_getdate", Function() Date.Now.ToString(DateFormat, Inv), False)
        c.CreateFunction(Of Object, Object)("tsql_len", Function(v) If(Nul(v) OrElse TypeOf v Is DBNull, Nothing, CObj(CLng(ColumnInfo.ToText(v).TrimEnd(" "c).Length))), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_charindex", Function(a, b) If(Nul(a) OrElse Nul(b), Nothing, CObj(CLng(ColumnInfo.ToText(b).IndexOf(ColumnInfo.ToText(a), StringComparison.OrdinalIgnoreCase) + 1))), True)
        c.CreateFunction(Of Object, Long, Object)("tsql_left", Function(v, n) If(Nul(v), Nothing, CObj(Strings.Left(ColumnInfo.ToText(v), CInt(Math.Max(0, n))))), True)
        c.CreateFunction(Of Object, Long, Object)("tsql_right", Function(v, n) If(Nul(v), Nothing, CObj(Strings.Right(ColumnInfo.ToText(v), CInt(Math.Max(0, n))))), True)
        c.CreateFunction(Of Object, Object)("tsql_year", Function(v) DatePartOf(v, "year"), True)
        c.CreateFunction(Of Object, Object)("tsql_month", Function(v) DatePartOf(v, "month"), True)
        c.CreateFunction(Of Object, Object)("tsql_day", Function(v) DatePartOf(v, "day"), True)
        c.CreateFunction(Of String, Object, Object)("tsql_datepart", Function(p, v) DatePartOf(v, p), True)
        c.CreateFunction(Of String, Object, Object, Object)("tsql_datediff", AddressOf DateDiff_, True)
        c.CreateFunction(Of String, Object, Object, Object)("tsql_dateadd", AddressOf DateAdd_, True)
        c.CreateFunction(Of String)("tsql_newid", Function() Guid.NewGuid().ToString().ToUpperInvariant(), False)
        c.CreateFunction(Of Object, Long, Object)("tsql_replicate", Function(v, n) If(Nul(v), Nothing, CObj(String.Concat(Enumerable.Repeat(ColumnInfo.ToText(v), CInt(Math.Max(0, n)))))), True)
        c.CreateFunction(Of Long, String)("tsql_space", Function(n) New String(" "c, CInt(Math.Max(0, n))), True)
        ' A rounded value longer than 10 characters is returned whole, where SQL Server's STR
        ' fills the 10 places with asterisks.
        c.CreateFunction(Of Object, Object)("tsql_str", Function(v) If(Nul(v), Nothing, CObj(Math.Round(Convert.ToDouble(v, Inv)).ToString(Inv).PadLeft(10))), True)
        ' Only text that parses as an integer or a float counts as numeric, whereas SQL Server's
        ' ISNUMERIC also returns 1 for strings such as '$' or '-'.
        c.CreateFunction(Of Object, Long)("tsql_isnumeric", Function(v)
                                                                Dim r As Object = Nothing
                                                                Return If(v IsNot Nothing AndAlso (IsNum(v) OrElse (TypeOf v Is String AndAlso ParseNum(CStr(v), r))), 1L, 0L)
                                                            End Function, True)
        c.CreateFunction(Of Object, Object)("tsql_floor", Function(v) If(Nul(v), Nothing, CObj(Math.Floor(Convert.ToDouble(v, Inv)))), True)
        c.CreateFunction(Of Object, Object)("tsql_ceiling", Function(v) If(Nul(v), Nothing, CObj(Math.Ceiling(Convert.ToDouble(v, Inv)))), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_power", Function(a, b) If(Nul(a) OrElse Nul(b), Nothing, CObj(Math.Pow(Convert.ToDouble(a, Inv), Convert.ToDouble(b, Inv)))), True)
        c.CreateFunction(Of Object, Object)("tsql_num", Function(v)
                                                          If TypeOf v Is String Then
                                                              Dim r As Object = Nothing
                                                              If ParseNum(CStr(v), r) Then Return r
                                                          End If
                                                          Return v
                                                      End Function, True)
        c.CreateFunction(Of Object, Long, Object)("tsql_char", Function(v, n) If(Nul(v), Nothing, CObj(Text(v).PadRight(CInt(n)).Substring(0, CInt(n)))), True)
        c.CreateFunction(Of Object, Long, Object)("tsql_varchar", Function(v, n)
                                                                      If Nul(v) Then Return Nothing
                                                                      Dim s = Text(v)
                                                                      Return If(n > 0 AndAlso s.Length > n, s.Substring(0, CInt(n)), s)
                                                                  End Function, True)
        c.CreateFunction(Of Object, Object)("tsql_bit", Function(v) If(Nul(v), Nothing, CObj(If(ColumnInfo.ToLong(v) <> 0, 1L, 0L))), True)
        c.CreateFunction(Of Object, Long, Object)("tsql_datetime", Function(v, dateOnly)
                                                                       Dim d As Date
                                                                       If Not AsDate(v, d) Then Return Nothing
                                                                       If dateOnly <> 0 Then d = d.Date
                                                                       Return d.ToString(DateFormat, Inv)
                                                                   End Function, True)
        c.CreateFunction(Of Object, Object, Object)("like", Function(p, v) TsqlLike(p, v, ""), True)
        c.CreateFunction(Of Object, Object, String, Object)("like", Function(p, v, e) TsqlLike(p, v, e), True)
        c.CreateFunction(Of Object, Object)("upper", Function(v) If(Nul(v), Nothing, CObj(ColumnInfo.ToText(v).ToUpperInvariant())), True)
        c.CreateFunction(Of Object, Object)("lower", Function(v) If(Nul(v), Nothing, CObj(ColumnInfo.ToText(v).ToLowerInvariant())), True)
    End Sub

    ''' <summary>Text as T-SQL converts a value to varchar.</summary>
    Private Shared Function Text(v As Object) As String
        If TypeOf v Is Double Then
            Dim d = CDbl(v)
            If d = Math.Floor(d) AndAlso Math.Abs(d) < 1.0E+15 Then Return CLng(d).ToString(Inv)
            Return CDec(d).ToString(Inv)
        End If
        Return ColumnInfo.ToText(v)
    End Function

    ''' <summary>+ as T-SQL does it: numbers add, strings concatenate, a numeric string beside a number adds.</summary>
    Private Shared Function Add(a As Object, b As Object) As Object
        If a Is Nothing OrElse Nul(b) OrElse TypeOf a Is DBNull OrElse TypeOf b Is DBNull Then Return Nothing
        Dim an = IsNum(a), bn = IsNum(b)
        If Not an AndAlso Not bn Then Return ColumnInfo.ToText(a) & ColumnInfo.ToText(b)
        If an <> bn Then
            Dim r As Object = Nothing
            ' Text that does not parse as a number is concatenated with the number here, while SQL
            ' Server converts the text to the number's type and fails with a conversion error.
            If an AndAlso Not ParseNum(ColumnInfo.ToText(b), r) Then Return Text(a) & ColumnInfo.ToText(b)
            If an Then b = r
            If bn AndAlso Not ParseNum(ColumnInfo.ToText(a), r) Then Return ColumnInfo.ToText(a) & Text(b)
            If bn Then a = r
        End If
        If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
        Return Convert.ToDouble(a, Inv) + Convert.ToDouble(b, Inv)
    End Function

    Private Shared Function DatePartOf(v As Object, part As String) As Object
        Dim d As Date
        If Not AsDate(v, d) Then Return Nothing
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return CLng(d.Year)
            Case "month", "mm", "m" : Return CLng(d.Month)
            Case "day", "dd", "d" : Return CLng(d.Day)
            Case "dayofyear", "dy", "y" : Return CLng(d.DayOfYear)
            ' Sunday is always 1 here, while in SQL Server the weekday number depends on the SET
            ' DATEFIRST setting.
            Case "weekday", "dw" : Return CLng(d.DayOfWeek) + 1
            Case "hour", "hh" : Return CLng(d.Hour)
            Case "minute", "mi", "n" : Return CLng(d.Minute)
            Case "second", "ss", "s" : Return CLng(d.Second)
            Case "quarter", "qq", "q" : Return CLng((d.Month - 1) \ 3 + 1)
        End Select
        Return Nothing
    End Function

    Private Shared Function DateDiff_(part As String, a As Object, b As Object) As Object
        Dim x, y As Date
        If Not AsDate(a, x) OrElse Not AsDate(b, y) Then Return Nothing
        Select Case part
            Case "year", "yy", "yyyy" : Return CLng(y.Year - x.Year)
            Case "month", "mm", "m" : Return CLng((y.Year - x.Year) * 12 + y.Month - x.Month)
            Case "day", "dd", "d" : Return CLng((y.Date - x.Date).TotalDays)
            ' Hours and minutes count whole elapsed units, so 10:59 to 11:01 gives 0 hours, while
            ' SQL Server's DATEDIFF counts the boundaries crossed and gives 1.
            Case "hour", "hh" : Return CLng(Math.Floor((y - x).TotalHours))
            Case "minute", "mi", "n" : Return CLng(Math.Floor((y - x).TotalMinutes))
            ' Other parts, such as week or quarter, are counted in seconds here, unlike SQL
            ' Server, which counts in that part.
            Case Else : Return CLng(Math.Floor((y - x).TotalSeconds))
        End Select
    End Function

    Private Shared Function DateAdd_(part As String, n As Object, a As Object) As Object
        Dim x As Date
        If n Is Nothing OrElse Not AsDate(a, x) Then Return Nothing
        Dim k = CInt(ColumnInfo.ToLong(n))
        Select Case part
            Case "year", "yy", "yyyy" : x = x.AddYears(k)
            Case "month", "mm", "m" : x = x.AddMonths(k)
            Case "day", "dd", "d" : x = x.AddDays(k)
            Case "hour", "hh" : x = x.AddHours(k)
            Case "minute", "mi", "n" : x = x.AddMinutes(k)
            Case Else : x = x.AddSeconds(k)
        End Select
        Return x.ToString(DateFormat, Inv)
    End Function
End Class
