Imports System.Data.SqlClient
Imports Lanlerix.Common

''' <summary>The data of the working-time printouts, in the columns each printout shows.</summary>
Partial Public Class CzasPracy

    ''' <summary>The kinds of child-care leave.</summary>
    Public Shared ReadOnly GrupaWychowawcze() As enNieobecnosciTypy = {enNieobecnosciTypy.Urlopwychowawczy, enNieobecnosciTypy.UrlopwychowawczySamMat, enNieobecnosciTypy.NieplanowanyUrlopWychowawczy, enNieobecnosciTypy.UrlopWychowawczyCzesciowy}

    ''' <summary>The absence with the id (ID 0 when there is none).</summary>
    Public Function Nieobecnosc(ByVal ID As Long) As structNieobecnosc
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT * FROM nieobecnosci WHERE id=@id", LogicSql.P("@id", ID))
        If DT.Rows.Count = 0 Then Return New structNieobecnosc
        Return NieobecnoscFromRow(DT.Rows(0))
    End Function

    ''' <summary>The columns of absence symbols of the time records (at most 13).</summary>
    Public Function NieobecnosciSymbole() As String()
        Return New String() {"U", "UŻ", "UO", "C", "SR", "M", "R", "T", "O", "UW", "UB", "NU", "NN"}
    End Function

    ''' <summary>For each symbol of NieobecnosciSymbole the month's absences: "days;hours", as the list's summary splits it.</summary>
    Public Function NieobecnosciPodsumowaniaGrup(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal SystemGodzinowy As Boolean) As String()
        Return Podsumowanie(PracID, DateSerial(Rok, Mies, 1), DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies)), SystemGodzinowy)
    End Function
    ''' <summary>The same for the whole year.</summary>
    Public Function NieobecnosciPodsumowaniaGrup(ByVal PracID As Long, ByVal Rok As Integer, ByVal SystemGodzinowy As Boolean) As String()
        Return Podsumowanie(PracID, DateSerial(Rok, 1, 1), DateSerial(Rok, 12, 31), SystemGodzinowy)
    End Function
    Private Function Podsumowanie(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal SystemGodzinowy As Boolean) As String()
        Dim Symbole() As String = NieobecnosciSymbole()
        Dim Dni(Symbole.Length - 1) As Integer, Godz(Symbole.Length - 1) As Decimal
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Od, DoDnia, "").Rows
            Dim N As structNieobecnosc = NieobecnoscFromRow(R)
            Dim I As Integer = Array.IndexOf(Symbole, N.Symbol)
            If I < 0 Then Continue For
            Dim POd As Date = IIf(N.DataOd < Od, Od, N.DataOd), PDo As Date = IIf(N.DataDo > DoDnia, DoDnia, N.DataDo)
            Dni(I) += PoliczDniRobocze(PracID, POd, PDo)
            Godz(I) = Dodaj(Godz(I), PoliczGodzinyRoboczeBezPytania(PracID, POd, PDo, SystemGodzinowy), SystemGodzinowy)
        Next
        Dim Ret(Symbole.Length - 1) As String
        For I As Integer = 0 To Symbole.Length - 1
            Ret(I) = IIf(Dni(I) = 0 AndAlso Godz(I) = 0, "", Dni(I) & ";" & Godz(I))
        Next
        Return Ret
    End Function

    ''' <summary>The annual leave of the year: from, to, calendar days, working days, working hours.</summary>
    Public Function UrlopyList(ByVal PracID As Long, ByVal Rok As Integer) As DataTable
        Return LogicSql.Query(ConnectionString, "SELECT data_od,data_do,dninb,dninbr,godzinnbr FROM nieobecnosci WHERE prac_id=@p and year(data_od)=@r" & SqlTypy(New enNieobecnosciTypy() {enNieobecnosciTypy.UrlopWypoczynkowy, enNieobecnosciTypy.UrlopNaZadanie}) & " ORDER BY data_od", LogicSql.P("@p", PracID), LogicSql.P("@r", Rok))
    End Function

    ''' <summary>Planned leave of the group's employees in the year: name, from, to.</summary>
    Public Function UrlopyPlanowaneList(ByVal GroupID As Long, ByVal Rok As Integer) As DataTable
        Dim Kd As New Kadry(ConnectionString)
        Return LogicSql.Query(ConnectionString, "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,nieobecnosci.data_od,nieobecnosci.data_do FROM nieobecnosci INNER JOIN pracownicy ON nieobecnosci.prac_id=pracownicy.id WHERE nieobecnosci.typ=@t and year(nieobecnosci.data_od)=@r and pracownicy.id IN (" & Kd.GetSqlPracownicyIDFromGroup(GroupID) & ") ORDER BY pracownicy.nazwisko,nieobecnosci.data_od", _
            LogicSql.P("@t", CInt(enNieobecnosciTypy.UrlopWypoczynkowyPlanowany)), LogicSql.P("@r", Rok))
    End Function

    ''' <summary>
    ''' The leave plan of the year: name, leave due, leave taken, the planned leave of each month
    ''' (working days, hours in hour mode) and what is left.
    ''' </summary>
    Public Function repPlanUrlopow(ByVal GroupID As Long, ByVal Rok As Integer, ByVal SystemGodzinowy As Boolean) As DataTable
        Dim Ret As New DataTable("planurlopow")
        Ret.Columns.Add("pracownik", GetType(String)) : Ret.Columns.Add("nalezny", GetType(Decimal)) : Ret.Columns.Add("udzielony", GetType(Decimal))
        For M As Integer = 1 To 12
            Ret.Columns.Add("m" & M, GetType(Decimal))
        Next
        Ret.Columns.Add("pozostalo", GetType(Decimal))
        Dim Kd As New Kadry(ConnectionString)
        For Each P As DataRow In Kd.PracownicyIDFromGroup(GroupID, True).Rows
            Dim PracID As Long = CLng(P(0))
            Dim U As structUrlop = UrlopyGetDni(PracID, Rok)
            Dim R As DataRow = Ret.NewRow
            R(0) = P(1) : R(1) = U.RazemNalezny : R(2) = U.Wykorzystane
            For M As Integer = 1 To 12
                Dim Od As Date = DateSerial(Rok, M, 1), DoDnia As Date = DateSerial(Rok, M, Date.DaysInMonth(Rok, M))
                R(2 + M) = NieobecnosciCzasDniWOkresieRobocze(PracID, Od, DoDnia, enNieobecnosciTypy.UrlopWypoczynkowyPlanowany, SystemGodzinowy)
            Next
            R(15) = U.Pozostalo
            Ret.Rows.Add(R)
        Next
        Return Ret
    End Function

    Private Function NieobecnosciCzasDniWOkresieRobocze(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal Typ As enNieobecnosciTypy, ByVal SystemGodzinowy As Boolean) As Decimal
        Dim Suma As Decimal = 0
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Od, DoDnia, SqlTypy(enGrupyNieobecnosci.NieUwzgledniaj, Typ)).Rows
            Dim POd As Date = IIf(CDate(R("data_od")) < Od, Od, R("data_od")), PDo As Date = IIf(CDate(R("data_do")) > DoDnia, DoDnia, R("data_do"))
            If SystemGodzinowy Then
                Suma = DodajGodziny(Suma, PoliczGodzinyRoboczeBezPytania(PracID, POd, PDo, True))
            Else
                Suma += PoliczDniRobocze(PracID, POd, PDo)
            End If
        Next
        Return Suma
    End Function

    ''' <summary>Benefit days of the year for the group: name and the nine counts of the printout.</summary>
    Public Function DniZasilkoweLista(ByVal Rok As Integer, ByVal GroupID As Long) As DataTable
        Dim Ret As New DataTable("dnizasilkowe")
        Ret.Columns.Add("pracownik", GetType(String))
        For Each c As String In New String() {"chorobowew", "chorobowez", "macierzynskie", "macierzynskiedod", "macierzynskieojcowskie", "opiekuncze", "opiekunczerodz", "wychowawcze", "rehabilitacyjne"}
            Ret.Columns.Add(c, GetType(Integer))
        Next
        Dim Kd As New Kadry(ConnectionString)
        For Each P As DataRow In Kd.PracownicyIDFromGroup(GroupID, True).Rows
            Dim D As structDniZasilkowe = DniZasilkowe(CLng(P(0)), Rok)
            Ret.Rows.Add(P(1), D.ChoroboweW, D.ChoroboweZ, D.Macierzynskie, D.MacierzynskieDod, D.MacierzynskieOjcowskie, D.Opiekuncze, D.OpiekunczeRodz, D.Wychowawcze, D.Rehabilitacyjne)
        Next
        Return Ret
    End Function

    ''' <summary>The absences of a type by year: year, calendar days, working hours.</summary>
    Public Function NieobecnosciKartoteka(ByVal PracID As Long, ByVal Typ As enNieobecnosciTypy, ByVal SystemGodzinowy As Boolean) As DataTable
        Dim Ret As New DataTable("kartoteka")
        Ret.Columns.Add("rok", GetType(String)) : Ret.Columns.Add("dni", GetType(Integer)) : Ret.Columns.Add("godziny", GetType(Decimal))
        Dim Lata As New SortedList(Of Integer, Decimal())
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT * FROM nieobecnosci WHERE prac_id=@p" & SqlTypy(enGrupyNieobecnosci.NieUwzgledniaj, Typ) & " ORDER BY data_od", LogicSql.P("@p", PracID)).Rows
            Dim N As structNieobecnosc = NieobecnoscFromRow(R)
            For Rok As Integer = N.DataOd.Year To N.DataDo.Year
                Dim Od As Date = DateSerial(Rok, 1, 1), DoDnia As Date = DateSerial(Rok, 12, 31)
                If Not Lata.ContainsKey(Rok) Then Lata.Add(Rok, New Decimal() {0, 0})
                Lata(Rok)(0) += DniWspolne(N.DataOd, N.DataDo, Od, DoDnia)
                Lata(Rok)(1) = Dodaj(Lata(Rok)(1), PoliczGodzinyRoboczeBezPytania(PracID, IIf(N.DataOd < Od, Od, N.DataOd), IIf(N.DataDo > DoDnia, DoDnia, N.DataDo), SystemGodzinowy), SystemGodzinowy)
            Next
        Next
        For Each K As KeyValuePair(Of Integer, Decimal()) In Lata
            Ret.Rows.Add(K.Key.ToString, CInt(K.Value(0)), K.Value(1))
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' The month's breaks in paying contributions for RMUA/IMUA: the absences within the month that
    ''' carry a ZUS absence code (kodnieobecnosci), cut to the month: Data od, Data do, Kod, Nazwa.
    ''' </summary>
    Public Function NieobecnosciwMiesiacuzKodemNieobecnosci(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        Dim Od As Date = DateSerial(Rok, Mies, 1), DoDnia As Date = DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies))
        Dim Ret As New DataTable
        Ret.Columns.Add("Data od") : Ret.Columns.Add("Data do") : Ret.Columns.Add("Kod") : Ret.Columns.Add("Nazwa")
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Od, DoDnia, "", "isnull(kodnieobecnosci,'')<>''").Rows
            Dim N As structNieobecnosc = NieobecnoscFromRow(R)
            Ret.Rows.Add(If(N.DataOd < Od, Od, N.DataOd).ToString("dd.MM.yyyy"), If(N.DataDo > DoDnia, DoDnia, N.DataDo).ToString("dd.MM.yyyy"), N.KodNieobecnosci, N.TypName())
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' GUS Z-06 time not worked in the year: the working hours (by each person's calendar) of the
    ''' absences of the types Typy within the year, summed over the group's persons (-21 all,
    ''' -22 manual posts). Ogolem marks the report's total row; the types alone decide the sum.
    ''' </summary>
    Public Function NieobecnosciCzasWRoku(ByVal GroupID As Long, ByVal Rok As Integer, ByVal SystemGodzinowy As Boolean, ByVal Typy() As enNieobecnosciTypy, ByVal Ogolem As Boolean) As Decimal
        Dim Od As Date = DateSerial(Rok, 1, 1), DoDnia As Date = DateSerial(Rok, 12, 31)
        Dim Suma As Decimal = 0
        For Each P As DataRow In New Kadry(ConnectionString).PracownicyIDFromGroup(GroupID).Rows
            For Each R As DataRow In NieobecnosciWOkresie(CLng(P(0)), Od, DoDnia, SqlTypy(Typy)).Rows
                Dim N As structNieobecnosc = NieobecnoscFromRow(R)
                Dim Godz As Decimal = PoliczGodzinyRoboczeBezPytania(CLng(P(0)), If(N.DataOd < Od, Od, N.DataOd), If(N.DataDo > DoDnia, DoDnia, N.DataDo), SystemGodzinowy)
                Suma += If(SystemGodzinowy, NaDziesietne(Godz), Godz)
            Next
        Next
        Return Suma
    End Function

End Class
