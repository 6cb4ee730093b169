''' <summary>
''' Evaluates the formula of a pay component (the definitions built in frmSkladnikDefinicja):
''' numbers (0,01 or 0.01), the operators + - * / ( ) and the comparisons &lt; &gt; = (1 when true, 0
''' otherwise), the functions Zaokr(x[, step]), Jezeli(condition, then, else), Max(a, b) and
''' Min(a, b), and identifiers, whose values come from LookIdentifier. Tokens stand apart with
''' spaces; a lone comma separates arguments.
''' </summary>
Public Class ParseExpression

    ''' <summary>
    ''' Evaluate and the recursive-descent methods share these fields. Evaluate replaces both, so a
    ''' LookIdentifier override that calls Evaluate on the same instance resets the outer call's
    ''' tokens and position.
    ''' </summary>
    Private _Tokens As List(Of String)
    Private _Pos As Integer

    ''' <summary>
    ''' The value of an identifier (a component, a constant, a question). The base class knows none.
    ''' </summary>
    Public Overridable Function LookIdentifier(ByVal Name As String) As Decimal
        Throw New ArgumentException("Nieznany identyfikator: " & Name)
    End Function

    Public Function Evaluate(ByVal Expression As String) As Decimal
        _Tokens = Tokenize(Expression)
        _Pos = 0
        ' An empty or whitespace-only expression yields 0 without parsing.
        If _Tokens.Count = 0 Then Return 0
        Dim v As Decimal = Comparison()
        ' Leftover tokens are an error. For example, "1 2" parses 1 and stops at "2".
        If _Pos < _Tokens.Count Then Throw New FormatException("Błąd w definicji przy: " & _Tokens(_Pos))
        Return v
    End Function

    Private Shared Function Tokenize(ByVal Expression As String) As List(Of String)
        Dim Result As New List(Of String)
        Dim Word As String = ""
        For i As Integer = 0 To Expression.Length - 1
            Dim c As Char = Expression(i)
            ' A comma between two digits is a decimal comma; any other comma separates arguments.
            Dim DecimalComma As Boolean = c = ","c AndAlso Word.Length > 0 AndAlso IsNumeric(Word) AndAlso _
                i + 1 < Expression.Length AndAlso Char.IsDigit(Expression(i + 1))
            ' Operators split words even without spaces, so "a-b" gives a, -, b. Because of the
            ' decimal-comma rule, "Max(1,2)" yields the single token "1,2" and fails the argument
            ' count. Arguments need a space after the comma, as in "Max(1, 2)".
            If Char.IsWhiteSpace(c) OrElse ("+-*/()<>=,".IndexOf(c) >= 0 AndAlso Not DecimalComma) Then
                If Word <> "" Then Result.Add(Word)
                Word = ""
                If Not Char.IsWhiteSpace(c) Then Result.Add(c.ToString)
            Else
                Word &= c
            End If
        Next
        If Word <> "" Then Result.Add(Word)
        Return Result
    End Function

    Private Function Peek() As String
        If _Pos < _Tokens.Count Then Return _Tokens(_Pos)
        Return ""
    End Function

    Private Sub Expect(ByVal Token As String)
        If Peek() <> Token Then Throw New FormatException("Błąd w definicji: oczekiwano '" & Token & "'")
        _Pos += 1
    End Sub

    ''' <summary>
    ''' Comparisons bind loosest and chain left to right. For example, "1 &lt; 2 = 1" is (1&lt;2)=1,
    ''' which gives 1.
    ''' </summary>
    Private Function Comparison() As Decimal
        Dim v As Decimal = Sum()
        While Peek() = "<" OrElse Peek() = ">" OrElse Peek() = "="
            Dim op As String = _Tokens(_Pos)
            _Pos += 1
            Dim r As Decimal = Sum()
            Select Case op
                Case "<" : v = IIf(v < r, 1D, 0D)
                Case ">" : v = IIf(v > r, 1D, 0D)
                Case Else : v = IIf(v = r, 1D, 0D)
            End Select
        End While
        Return v
    End Function

    Private Function Sum() As Decimal
        Dim v As Decimal = Product()
        While Peek() = "+" OrElse Peek() = "-"
            Dim op As String = _Tokens(_Pos)
            _Pos += 1
            If op = "+" Then v += Product() Else v -= Product()
        End While
        Return v
    End Function

    Private Function Product() As Decimal
        Dim v As Decimal = Factor()
        While Peek() = "*" OrElse Peek() = "/"
            Dim op As String = _Tokens(_Pos)
            _Pos += 1
            ' A zero divisor makes the Decimal division throw DivideByZeroException.
            If op = "*" Then v *= Factor() Else v /= Factor()
        End While
        Return v
    End Function

    Private Function Factor() As Decimal
        Dim t As String = Peek()
        If t = "" Then Throw New FormatException("Błąd w definicji: niepełne wyrażenie")
        _Pos += 1
        Select Case t
            ' Unary signs recurse into Factor, so they bind tighter than * and /. For example, "-
            ' 2 * 3" is (-2)*3.
            Case "-" : Return -Factor()
            Case "+" : Return Factor()
            Case "("
                Dim v As Decimal = Comparison()
                Expect(")")
                Return v
        End Select

        Dim Number As Decimal
        ' Dots become commas and the pl-PL culture reads them, so "0.01" and "0,01" both give
        ' 0.01. A token that parses as a number is never treated as a function or identifier.
        If Decimal.TryParse(t.Replace(".", ","), Globalization.NumberStyles.Number, New Globalization.CultureInfo("pl-PL"), Number) Then Return Number

        ' A non-numeric token followed by "(" is a function call. Any other non-numeric token goes
        ' to LookIdentifier.
        If Peek() = "(" Then
            _Pos += 1
            Dim Args As New List(Of Decimal)
            If Peek() <> ")" Then
                Args.Add(Comparison())
                While Peek() = ","
                    _Pos += 1
                    Args.Add(Comparison())
                End While
            End If
            Expect(")")
            Return CallFunction(t, Args)
        End If

        Return LookIdentifier(t)
    End Function

    Private Shared Function CallFunction(ByVal Name As String, ByVal Args As List(Of Decimal)) As Decimal
        ' Function names match in any letter case.
        Select Case Name.ToLower
            Case "zaokr"
                ' Zaokr(x) rounds to whole zloty; a second argument gives the step (0,01 …).
                If Args.Count = 1 Then Return Lanlerix.Common.Formating.Zaokr(Args(0), 1D)
                If Args.Count = 2 Then Return Lanlerix.Common.Formating.Zaokr(Args(0), Args(1))
            Case "jezeli"
                ' All arguments are already evaluated here. A failing expression in the unused
                ' branch of Jezeli therefore still throws.
                If Args.Count = 3 Then Return IIf(Args(0) <> 0, Args(1), Args(2))
            Case "max"
                If Args.Count = 2 Then Return Math.Max(Args(0), Args(1))
            Case "min"
                If Args.Count = 2 Then Return Math.Min(Args(0), Args(1))
            Case Else
                Throw New FormatException("Nieznana funkcja: " & Name)
        End Select
        ' Reached only when a known name got the wrong number of arguments.
        Throw New FormatException("Zła liczba argumentów funkcji " & Name)
    End Function
End Class
