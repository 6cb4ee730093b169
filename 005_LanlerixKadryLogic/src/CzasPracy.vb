' Computes working-time figures for employees from their assigned work calendars and from monthly
' attendance records in the obecnosci tables. Daily hour norms come from GetProgiForDay and are
' summed over a month or a date range. They are added either as plain decimals or, in the hour
' system, as hours.minutes values where 7,30 means seven hours thirty minutes, added through
' DodajGodziny. DodajGodziny and OdejmijGodziny split both operands into hours and minutes with
' DecimalToTime, carry or borrow across 60 and rebuild the value with TimeToDecimal; the second
' TimeToDecimal overload turns hours.minutes into fractional hours. Calendar assignment writes
' pracownicy.kal_id for one employee, a group or everyone, and the attendance methods read, total
' and prepare grids for obecnosci rows keyed by employee, year and month.
Imports System.Data.SqlClient
Imports Lanlerix.Common
Imports Lanlerix.Common.Formating
Imports Lanlerix.Controls

Partial Public Class CzasPracy
    Inherits BaseLogic

    ''' <summary>
    ''' Returns the hour norm for one date. When FillProgForTypDnia returns False, the value falls
    ''' back to the calendar's seven weekday norms: Weekday with Monday as first day gives 1 for
    ''' Monday through 7 for Sunday, so Ind - 1 indexes Prog(0) to Prog(6), and a Sunday reads
    ''' Prog(6).
    ''' </summary>
    Private Function GetProgiForDay(ByVal KalID As Long, ByVal Data As Date) As Decimal
        Dim Value As Decimal = 0
        If Not FillProgForTypDnia(KalID, Data, Value) Then
            Dim Prog(6) As Decimal
            Dim Ind As Integer
            FillProgiForKalendarz(KalID, Prog)
            Ind = Weekday(Data, FirstDayOfWeek.Monday)
            Value = Prog(Ind - 1)
        End If
        Return Value
    End Function

    ''' <summary>
    ''' Resolves the employee's calendar through GetPracKalId and delegates; if that id is 0,
    ''' KalendarzGet returns an empty structure.
    ''' </summary>
    Public Function KalendarzGetForPrac(ByVal PracID As Long, ByVal Mies As Integer, ByVal ROk As Integer, ByVal SystemGodzinowy As Boolean) As structKalendarz
        Return KalendarzGet(GetPracKalId(PracID), Mies, ROk, SystemGodzinowy)
    End Function

    ''' <summary>
    ''' Builds a month summary for one calendar; a KalID of 0 returns an empty structure without
    ''' touching the database. Each day whose norm is above zero counts as a working day and adds
    ''' its norm, while days with a zero norm count only as calendar days. Example: a 30-day month
    ''' with 21 positive days gives DniRobocze 21 and DniWolne 9.
    ''' </summary>
    Public Function KalendarzGet(ByVal KalID As Long, ByVal Mies As Integer, ByVal ROk As Integer, ByVal SystemGodzinowy As Boolean) As structKalendarz
        Dim Ret As New structKalendarz
        If KalID = 0 Then Return Ret
        Ret.NazwaKalendarza = KalendarzGetName(KalID)
        Ret.ID = KalID
        Ret.DniKalendarzowe = Date.DaysInMonth(ROk, Mies)
        For I As Integer = 1 To Date.DaysInMonth(ROk, Mies)
            Dim x As Decimal = GetProgiForDay(KalID, (DateSerial(ROk, Mies, I)))
            If x > 0 Then
                ' In the hour system norms are hours.minutes values, so they must be added with
                ' DodajGodziny: 7,30 + 7,30 gives 15,00, whereas plain addition would give 14,60.
                If SystemGodzinowy Then
                    Ret.GodzinyRobocze = DodajGodziny(Ret.GodzinyRobocze, x)
                Else
                    Ret.GodzinyRobocze += x
                End If
                Ret.DniRobocze += 1
            End If
        Next
        Ret.DniWolne = Ret.DniKalendarzowe - Ret.DniRobocze
        Return Ret
    End Function

    ''' <summary>
    ''' Counts the days in DataOD..DataDo that IsDayFree does not mark as free; both ends are
    ''' included because the loop runs from 0 to the day difference. An employee without a calendar
    ''' gives 0, and a DataDo before DataOD makes ILE negative so the loop does not run.
    ''' </summary>
    Public Function PoliczDniRobocze(ByVal Pracid As Long, ByVal DataOD As Date, ByVal DataDo As Date) As Integer
        Dim ILE As Integer
        Dim Data As Date
        Dim KalID As Long = GetPracKalId(Pracid)
        If KalID = 0 Then Return 0
        ILE = DateDiff(DateInterval.Day, DataOD, DataDo)
        Data = DataOD
        Dim liczba As Integer = 0
        For i As Integer = 0 To ILE
            Data = DataOD.AddDays(i)
            If Not IsDayFree(KalID, Data) Then liczba += 1
        Next
        Return liczba
    End Function

    ''' <summary>
    ''' Sums the daily norms over the inclusive range DataOD..DataDo, using hours.minutes addition
    ''' when SystemGodzinowy is set. Unlike PoliczDniRobocze, a missing calendar also shows a modal
    ''' message box before returning 0, so calling it from non-interactive code still raises a
    ''' dialog.
    ''' </summary>
    Public Function PoliczGodzinyRobocze(ByVal Pracid As Long, ByVal DataOD As Date, ByVal DataDo As Date, ByVal SystemGodzinowy As Boolean) As Decimal
        Dim ILE As Integer
        Dim Data As Date
        Dim KalID As Long = GetPracKalId(Pracid)
        If KalID = 0 Then
            MsgBox("Przyporzadkuj kalendarz do pracownika !" + vbCrLf + _
            "W przeciwnym wypadku nieobecno nie zarejestruje godzin roboczych", MsgBoxStyle.Critical, "kalendarz")
            Return 0
        End If
        ILE = DateDiff(DateInterval.Day, DataOD, DataDo)
        Data = DataOD
        Dim liczba As Decimal = 0
        For i As Integer = 0 To ILE
            Data = DataOD.AddDays(i)
            If SystemGodzinowy Then
                liczba = DodajGodziny(liczba, GetProgiForDay(KalID, Data))
            Else
                liczba += GetProgiForDay(KalID, Data)
            End If
        Next
        Return liczba
    End Function

    ''' <summary>
    ''' Adds two hours.minutes values. Example: 7,45 + 1,30 splits into H 8, M 75; the carry loop
    ''' turns that into H 9, M 15, which TimeToDecimal writes as 9,15.
    ''' </summary>
    Public Function DodajGodziny(ByVal val1 As Decimal, ByVal val2 As Decimal) As Decimal
        Dim H1 As Decimal = 0
        Dim H2 As Decimal = 0
        Dim M1 As Decimal = 0
        Dim M2 As Decimal = 0
        DecimalToTime(val1, H1, M1)
        DecimalToTime(val2, H2, M2)

        H1 += H2
        M1 += M2

        ' A negative total of minutes, possible with negative inputs, borrows an hour so that M
        ' ends up in 0..59; a negative result then takes the minutes' sign, as in OdejmijGodziny.
        While M1 < 0
            M1 += 60
            H1 -= 1
        End While
        ' For non-negative inputs the two minute parts sum to at most 118, so this loop carries at
        ' most one hour.
        While M1 >= 60
            M1 -= 60
            H1 += 1
        End While
        ZnakGodzinNaMinuty(H1, M1)

        Dim ret As Decimal
        TimeToDecimal(ret, H1, M1)
        Return ret
    End Function

    ''' <summary>
    ''' A negative hour count gives its sign to the minutes too: H -2, M 30 (-1,30 in all) becomes
    ''' H -1, M -30, which TimeToDecimal writes as -1,30.
    ''' </summary>
    Private Shared Sub ZnakGodzinNaMinuty(ByRef H As Decimal, ByRef M As Decimal)
        If H < 0 AndAlso M > 0 Then
            H += 1
            M -= 60
        End If
    End Sub

    ''' <summary>
    ''' Subtracts val2 from val1 in hours.minutes. Example: 8,15 - 7,45 gives H 1, M -30, the borrow
    ''' makes H 0, M 30, result 0,30. Reversed, 7,45 - 8,15 gives H -1, M 30, which
    ''' ZnakGodzinNaMinuty turns into H 0, M -30 and TimeToDecimal into -0,30.
    ''' </summary>
    Public Function OdejmijGodziny(ByVal val1 As Decimal, ByVal val2 As Decimal) As Decimal
        Dim H1 As Decimal = 0
        Dim H2 As Decimal = 0
        Dim M1 As Decimal = 0
        Dim M2 As Decimal = 0
        DecimalToTime(val1, H1, M1)
        DecimalToTime(val2, H2, M2)

        H1 -= H2
        M1 -= M2

        ' For non-negative inputs both minute parts lie in 0..59, so their difference is at least
        ' -59; one borrow is then enough and no upward carry is needed.
        While M1 < 0
            M1 += 60
            H1 -= 1
        End While
        ZnakGodzinNaMinuty(H1, M1)

        Dim ret As Decimal
        TimeToDecimal(ret, H1, M1)
        Return ret
    End Function

    ''' <summary>
    ''' Converts fractional hours into hours.minutes: the fraction times 60 gives minutes, and
    ''' dividing by 100 places them after the comma. Example: 7,5 gives 0,5 × 60 / 100 = 0,30, so
    ''' HourMinutes is 7,30; 7,25 gives 7,15.
    ''' </summary>
    Public Sub DecimalToTime(ByVal val As Decimal, ByRef HourMinutes As Decimal)
        Dim X As Decimal = (val - Int(val)) * 60 / 100
        X = Zaokr(X, 0.01D)
        HourMinutes = Int(val) + X
    End Sub

    ''' <summary>
    ''' Splits an hours.minutes value by parsing its text at the comma, so it relies on the current
    ''' culture writing the decimal separator as a comma; text without a comma is read wholly as
    ''' hours. One digit after the comma counts as tens of minutes (7,3 gives 30). Otherwise only
    ''' the first two digits are used (7,305 gives 30), and a minute part above 59 becomes 0.
    ''' </summary>
    Public Sub DecimalToTime(ByVal val As Decimal, ByRef Hour As Decimal, ByRef Minutes As Decimal)
        Dim s As String = val.ToString.Trim
        Dim X As Integer
        Hour = 0
        Minutes = 0
        X = s.IndexOf(",")
        If X = -1 Then
            Hour = CDec(s)
        Else
            Hour = CDec(s.Substring(0, X))
            If s.Substring(X + 1).Length < 2 Then
                Minutes = CDec(s.Substring(X + 1))
                Minutes *= 10
            Else
                Minutes = CDec(s.Substring(X + 1, 2))
            End If
            If Minutes > 59 Then Minutes = 0
            ' The StartsWith check covers values between -1 and 0: for -0,30 the hour part parses
            ' as 0, so only the leading minus makes the minutes -30.
            If Hour < 0 OrElse s.StartsWith("-") Then Minutes = -Minutes
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds hours.minutes as the integer part of Hour plus the integer part of Minutes divided
    ''' by 100, cutting any fraction from either by taking the text before the comma. Example: Hour
    ''' 9, Minutes 15 gives 9,15; Hour 0, Minutes -30 gives -0,30.
    ''' </summary>
    Public Shared Sub TimeToDecimal(ByRef val As Decimal, ByVal Hour As Decimal, ByVal Minutes As Decimal)
        Dim Result As Integer = 0
        Result = Hour.ToString.Trim.IndexOf(",")
        If Result = -1 Then
            val = Hour.ToString.Trim
        Else
            val = CDec(Hour.ToString.Trim.Substring(0, Result))
        End If
        Result = Minutes.ToString.Trim.IndexOf(",")
        If Result = -1 Then
            val += (Minutes.ToString.Trim) / 100
        Else
            val += (Minutes.ToString.Trim.Substring(0, Result)) / 100
        End If
    End Sub
    ''' <summary>
    ''' Converts hours.minutes into fractional hours, parsing the text with the same comma and
    ''' two-digit rules as DecimalToTime and dividing the minutes by 60. Example: 7,30 gives 7 +
    ''' 30/60 = 7,5; -1,30 gives -1 + -0,5 = -1,5.
    ''' </summary>
    Public Shared Sub TimeToDecimal(ByVal vTime As Decimal, ByRef vDecimal As Decimal)
        Dim Val As String = vTime.ToString.Trim
        Dim Godziny As Decimal = 0
        Dim Minuty As Decimal = 0
        Dim Result As Integer
        Result = Val.IndexOf(",")
        If Result = -1 Then
            Godziny = Val
        Else
            Godziny = CDec(Val.Substring(0, Result))
            If Val.Substring(Result + 1).Length < 2 Then
                Minuty = CDec(Val.Substring(Result + 1))
                Minuty *= 10
            Else
                Minuty = CDec(Val.Substring(Result + 1, 2))
            End If
            If Minuty > 59 Then Minuty = 0
            ' Here only the leading minus sets the minutes' sign; for -0,30 this is what makes the
            ' result -0,5 rather than 0,5.
            If Val.StartsWith("-") Then Minuty = -Minuty
        End If
        Minuty = Minuty / 60
        If Minuty < 1 Then
            vDecimal = Godziny + Minuty
        Else
            TimeToDecimal(vDecimal, Godziny, Minuty)
        End If
    End Sub

    ' 20 - (20-3) -> 20 - 17 -> 3 

    Public Function PoliczDniWolne(ByVal Pracid As Long, ByVal DataOD As Date, ByVal DataDo As Date) As Integer
        ' Free days are the inclusive day count minus working days: 1 to 31 January is 1 + 30 = 31
        ' days, and with 22 working days the result is 9. PoliczDniRobocze returns 0 for an
        ' employee without a calendar, so such an employee gets every day of the range as free.
        Return 1 + DateDiff(DateInterval.Day, DataOD, DataDo) - PoliczDniRobocze(Pracid, DataOD, DataDo)
    End Function

    ''' <summary>
    ''' Writes kal_id for every employee, for the members of a group through the id list from
    ''' GetSqlPracownicyIDFromGroup used as a subquery, or for the one employee whose id is
    ''' GroupPracID. The ids are concatenated into the SQL text as numbers.
    ''' </summary>
    Public Sub SetKalID(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal KalID As Long)
        Dim sql As String = ""
        Select Case OsobaTyp
            Case enTypWyboruOsoby.Wszyscy
                sql = "UPDATE pracownicy SET kal_id=" & KalID
            Case enTypWyboruOsoby.Grupa
                Dim kd As New Kadry
                sql = "UPDATE pracownicy SET kal_id=" & KalID & " WHERE id IN (" & kd.GetSqlPracownicyIDFromGroup(GroupPracID, "id", False, False) & ")"
            Case enTypWyboruOsoby.Jeden
                sql = "UPDATE pracownicy SET kal_id=" & KalID & " WHERE id=" & GroupPracID
        End Select
        ADONET.ExecuteQuery(Me.ConnectionString, sql, False)
    End Sub


    ''' <summary>
    ''' Returns True when the employee has a non-zero kal_id; a NULL kal_id counts as 0 and gives
    ''' False. PracID must match a row, because the first row is read without a count check.
    ''' </summary>
    Public Function KalendarzPracIS(ByVal PracID As Long) As Boolean
        Dim sql As String = "SELECT kal_id FROM pracownicy WHERE id=" & PracID
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        Dim RetVal As Long = ADONET.CorrectNull(DT.Rows(0)(0), 0)
        Return IIf(RetVal = 0, False, True)
    End Function

    ''' <summary>
    ''' Uses the first calendar id from KalendarzGetFirstID unless the first settings row by id has
    ''' a positive def_kal_id, then assigns the chosen id through SetKalID.
    ''' </summary>
    Public Sub SetStandardKal(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal Year As Integer)
        Dim KalID As Long = KalendarzGetFirstID()
        ' The default calendar of the settings (Konfiguracja -> Ustawienia) comes first.
        Dim Domyslny As DataTable = LogicSql.Query(ConnectionString, "SELECT TOP 1 def_kal_id FROM settings ORDER BY id")
        If Domyslny.Rows.Count > 0 AndAlso CLng(ADONET.CorrectNull(Domyslny.Rows(0)(0), 0)) > 0 Then KalID = CLng(Domyslny.Rows(0)(0))
        SetKalID(OsobaTyp, GroupPracID, KalID)
    End Sub

    ''' <summary>
    ''' Configures the text-box manager for the obecnosci row of one employee in one year and month.
    ''' The three key parameters are added with 0 as their value; the same names key both SqlSelect
    ''' and SqlUpdate, so whatever values they hold choose both the row read and the row written.
    ''' </summary>
    Public Sub ObecnoscFillManager(ByVal Manager As dsTextBoxManager)
        Dim Param As SqlParameter
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "obecnosci"
            .SqlSelect = "SELECT * FROM obecnosci WHERE prac_id=@prac_id and rok=@rok and miesiac=@miesiac "
            .SqlUpdate = "UPDATE obecnosci SET GodzinyNormalne=@GodzinyNormalne ,Nadgodziny0=@Nadgodziny0 ,Nadgodziny1=@Nadgodziny1 ,Nadgodziny2=@Nadgodziny2 ,Nadgodziny3=@Nadgodziny3 ,GodzinyNocne=@GodzinyNocne ,GodzinyRazem=@GodzinyRazem ,DniPrzepracowane=@DniPrzepracowane ,NadgodzinyOkres=@NadgodzinyOkres ,odpracowane=@odpracowane WHERE prac_id=@prac_id and rok=@rok and miesiac=@miesiac "
            Param = New SqlParameter("@prac_id", 0)
            .ParameterCollection.Add(Param)
            Param = New SqlParameter("@rok", 0)
            .ParameterCollection.Add(Param)
            Param = New SqlParameter("@miesiac", 0)
            .ParameterCollection.Add(Param)
        End With
    End Sub

    ''' <summary>
    ''' Defines eleven columns, with NoRefresh raised while they are added and lowered at the end.
    ''' Their order matches the query columns of ObecnoscDataForGrid from name onwards, with
    ''' Nadgodziny0 to Nadgodziny3 labelled 0%, 50%, 100% and 200%.
    ''' </summary>
    Public Sub ObecnoscInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 150, HorizontalAlignment.Left, "Pracownik", GetType(String)))
            .Columns.Add(New dsGrid.ColumnHeader("Normalne", 80, HorizontalAlignment.Right, "Obecność (godziny)", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Nadgodziny 0%", 80, HorizontalAlignment.Right, "", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Nadgodziny 50%", 80, HorizontalAlignment.Right, "", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Nadgodziny 100%", 80, HorizontalAlignment.Right, "", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Nadgodziny 200%", 80, HorizontalAlignment.Right, "", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Razem", 80, HorizontalAlignment.Right, "", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Nocne", 80, HorizontalAlignment.Right, "", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Nadg. w okresie", 80, HorizontalAlignment.Right, "", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Przepracowane", 80, HorizontalAlignment.Right, "Dni", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Odpracowane", 80, HorizontalAlignment.Right, "Godziny", GetType(Integer)))
            .NoRefresh = False
        End With
    End Sub

    ''' <summary>
    ''' Lists the attendance totals of one month for the employees in the group. The INNER JOIN
    ''' keeps only employees with an obecnosci row for that year and month, so employees without one
    ''' are absent rather than shown with zeros.
    ''' </summary>
    Public Function ObecnoscDataForGrid(ByVal Rok As Integer, ByVal Mies As Integer, ByVal GroupID As Long) As DataTable
        Dim kd As New Kadry
        Dim DT As DataTable
        Dim sql As String = "SELECT pracownicy.id,pracownicy.nazwisko + ' ' + pracownicy.imie1 as name,GodzinyNormalne,Nadgodziny0,Nadgodziny1,Nadgodziny2,Nadgodziny3,GodzinyRazem,GodzinyNocne,NadgodzinyOkres,DniPrzepracowane,odpracowane "
        sql += "FROM obecnosci INNER JOIN pracownicy ON obecnosci.prac_id=pracownicy.id "
        sql = sql & "WHERE rok=" & Rok & " and miesiac=" & Mies & " and prac_id IN (" & kd.GetSqlPracownicyIDFromGroup(GroupID, "id", False, False) & ")"
        DT = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        Return DT
    End Function

    ''' <summary>
    ''' With PracID 0 the query sums every employee's row for the month; an aggregate without GROUP
    ''' BY returns one row even when nothing matches, and the NULL sums then become 0 through
    ''' CorrectNull. With any other PracID the employee's own row is read, and if there is none Ret
    ''' is returned without being filled.
    ''' </summary>
    Public Function ObecnoscGet(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer) As StructObecnoscGodziny
        Dim DT As DataTable
        Dim Ret As StructObecnoscGodziny
        Dim sql As String
        If PracID = 0 Then
            sql = "SELECT SUM(godzinyrazem) As godzinyrazem,SUM(godzinynormalne) AS godzinynormalne,SUM(nadgodziny0) AS nadgodziny0,SUM(nadgodziny1) AS nadgodziny1,SUM(nadgodziny2) AS nadgodziny2,SUM(nadgodziny3) AS nadgodziny3,SUM(godzinynocne) AS godzinynocne,SUM(dniprzepracowane) AS dniprzepracowane,SUM(NadgodzinyOkres) as NadgodzinyOkres,SUM(odpracowane) as odpracowane"
            sql = sql & " FROM obecnosci WHERE rok=" & Rok & " and miesiac=" & Mies
        Else
            sql = "SELECT * FROM obecnosci WHERE prac_id=" & PracID & " and rok=" & Rok & " and miesiac=" & Mies
        End If
        DT = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        If DT.Rows.Count <> 0 Then
            With DT.Rows(0)
                Ret.GodzinyRazem = ADONET.CorrectNull(.Item("godzinyrazem"), 0)
                Ret.GodzinyNormalne = ADONET.CorrectNull(.Item("godzinynormalne"), 0)
                Ret.NadGodziny0 = ADONET.CorrectNull(.Item("nadgodziny0"), 0)
                Ret.NadGodziny1 = ADONET.CorrectNull(.Item("nadgodziny1"), 0)
                Ret.NadGodziny2 = ADONET.CorrectNull(.Item("nadgodziny2"), 0)
                Ret.NadGodziny3 = ADONET.CorrectNull(.Item("nadgodziny3"), 0)
                Ret.GodzinyNocne = ADONET.CorrectNull(.Item("godzinynocne"), 0)
                Ret.NadgodzinyOkres = ADONET.CorrectNull(.Item("NadgodzinyOkres"), 0)
                Ret.DniPrzepracowane = ADONET.CorrectNull(.Item("dniprzepracowane"), 0)
                Ret.GodzinyOdpracowaniaWyjsc = ADONET.CorrectNull(.Item("odpracowane"), 0)
            End With
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Totals all months of one year. A negative PracID is handed to GetSqlPracownicyIDFromGroup as
    ''' a group id; any other value, 0 included, selects that single employee. Only NadgodzinyOkres
    ''' and odpracowane go through CorrectNull, so the other columns must be non-null in every
    ''' matching row.
    ''' </summary>
    Public Function ObecnoscGet(ByVal PracID As Long, ByVal Rok As Long) As StructObecnoscGodziny
        Dim DT As DataTable
        Dim Ret As StructObecnoscGodziny
        Ret.Clear()
        Dim Row As DataRow
        Dim sql As String
        Dim Warunek As String = ""
        Dim kd As Kadry
        If PracID < 0 Then
            kd = New Kadry
            Warunek = "prac_id IN (" & kd.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ") and "
        Else
            Warunek = "prac_id=" & PracID & " and "
        End If
        sql = "SELECT * FROM obecnosci WHERE " & Warunek & "Rok = " & Rok
        DT = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        For Each Row In DT.Rows
            With Row
                Ret.GodzinyRazem += .Item("godzinyrazem")
                Ret.GodzinyNormalne += .Item("godzinynormalne")
                Ret.NadGodziny0 += .Item("nadgodziny0")
                Ret.NadGodziny1 += .Item("nadgodziny1")
                Ret.NadGodziny2 += .Item("nadgodziny2")
                Ret.NadGodziny3 += .Item("nadgodziny3")
                Ret.GodzinyNocne += .Item("godzinynocne")
                Ret.NadgodzinyOkres += ADONET.CorrectNull(.Item("NadgodzinyOkres"), 0)
                Ret.DniPrzepracowane += .Item("dniprzepracowane")
                Ret.GodzinyOdpracowaniaWyjsc += ADONET.CorrectNull(.Item("odpracowane"), 0)
            End With
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' Sums the monthly figure for months 1 to 12, so with PracID 0 each month's set of employees
    ''' is taken separately.
    ''' </summary>
    Public Function PracaWNiedzieleISwieta(ByVal PracID As Long, ByVal Rok As Integer) As Decimal
        Dim Suma As Decimal
        For Mies As Integer = 1 To 12
            Suma += PracaWNiedzieleISwieta(PracID, Mies, Rok)
        Next
        Return Suma
    End Function

    ''' <summary>
    ''' PracID 0 means every employee with an obecnosci row in that month, found with GROUP BY
    ''' prac_id so each is counted once; any other id is computed directly.
    ''' </summary>
    Public Function PracaWNiedzieleISwieta(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer) As Decimal
        Dim DT As DataTable
        Dim Row As DataRow
        Dim Suma As Decimal
        If PracID = 0 Then
            DT = ADONET.GetQuery(ConnectionString, "SELECT prac_id FROM Obecnosci WHERE rok=" & Rok & " and miesiac=" & Mies & " GROUP BY prac_id", False, "ADO.NET")
            For Each Row In DT.Rows
                Suma += PracaWNiedzieleISwietaPrac(CLng(Row(0)), Mies, Rok)
            Next
            Return Suma
        Else
            Return PracaWNiedzieleISwietaPrac(PracID, Mies, Rok)
        End If
    End Function

    ''' <summary>
    ''' Adds the GodzinyNormalne recorded in ObecnosciDetail on each Sunday of the month and each
    ''' day IsSwieto reports as a holiday in the employee's calendar. One query runs per such day,
    ''' so a month with four Sundays and one weekday holiday issues five queries. A day without a
    ''' detail row adds nothing, and only the first row of a day is used.
    ''' </summary>
    Public Function PracaWNiedzieleISwietaPrac(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer) As Decimal
        Dim KalID As Long = GetPracKalId(PracID)
        Dim Suma As Decimal = 0
        For I As Integer = 1 To Date.DaysInMonth(Rok, Mies)
            Dim Data As Date = DateSerial(Rok, Mies, I)
            If Data.DayOfWeek = DayOfWeek.Sunday OrElse IsSwieto(KalID, Data) Then
                Dim sql As String = "SELECT GodzinyNormalne FROM ObecnosciDetail WHERE prac_id= " & PracID & " and data=" & ToDBDate(Data, True)
                Dim DT As DataTable = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
                If DT.Rows.Count > 0 Then
                    Suma += DT.Rows(0)(0)
                End If
            End If
        Next
        Return Suma
    End Function

    ''' <summary>
    ''' Fills the standard attendance for a month through _ObecnoscStandardSetInMonth. One employee
    ''' is handled directly and the method returns. Otherwise -1 (for everyone) or the group id is
    ''' passed to PracownicyIDFromGroup, and each id in the first column of the result is processed
    ''' in turn.
    ''' </summary>
    Public Sub ObecnoscStandardSetInMonth(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal SystemGodzinowy As Boolean)
        Dim PracId As Long
        Dim kd As Kadry
        Dim pracRow As DataRow
        Dim DT As DataTable
        Select Case OsobaTyp
            Case enTypWyboruOsoby.Jeden
                _ObecnoscStandardSetInMonth(GroupPracID, Rok, Miesiac, SystemGodzinowy)
                Exit Sub
            Case enTypWyboruOsoby.Wszyscy
                PracId = -1
            Case enTypWyboruOsoby.Grupa
                PracId = GroupPracID
        End Select
        kd = New Kadry
        DT = kd.PracownicyIDFromGroup(PracId, False)
        For Each pracRow In DT.Rows
            _ObecnoscStandardSetInMonth(CType(pracRow(0), Long), Rok, Miesiac, SystemGodzinowy)
        Next
    End Sub

End Class
