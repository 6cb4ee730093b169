Imports Lanlerix.Common

''' <summary>
''' Members the pay calculation, the PIT declarations and the earnings certificate call.
''' </summary>
Partial Public Class Place

    ''' <summary>One row of pl_pozycz: the loan, the variable instalment (rata, stan from roks/miess)
    ''' and the fixed one (rata_o, stan_o from roks_o/miess_o); Tryb 1 fixed, 2 variable, 3 both.</summary>
    Public Structure strucPozyczki
        Public PracID As Long
        Public Kredyt As Decimal
        Public Stan As Decimal
        Public Rata As Decimal
        Public Tryb As Integer
        Public RokS As Integer
        Public MiesS As Integer
        Public StanO As Decimal
        Public RataO As Decimal
        Public RokSO As Integer
        Public MiesSO As Integer
    End Structure

    ''' <summary>
    ''' Number of taxpayers with an advance on income tax in the tax month (us_rok, us_miesiac).
    ''' PracID above 0 is one employee, below 0 a group, 0 everybody.
    ''' </summary>
    Public Function DeklaracjaGetIlePodatnikow(ByVal Rok As Integer, ByVal Mies As Integer, ByVal PracID As Long) As Integer
        Dim Sql As String = "SELECT COUNT(DISTINCT pl_obliczone.prac_id) FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id " &
            "WHERE placeskladniki.traktuj_jako=@tj AND pl_obliczone.skl_wartosc<>0 AND pl_obliczone.okres_id IN (SELECT id FROM placeokresy WHERE us_rok=@rok AND us_miesiac=@mies)"
        If PracID > 0 Then
            Sql &= " AND pl_obliczone.prac_id=" & PracID
        ElseIf PracID < 0 Then
            Sql &= " AND pl_obliczone.prac_id IN (" & New Kadry(ConnectionString).GetSqlPracownicyIDFromGroup(PracID) & ")"
        End If
        Dim DT As DataTable = LogicSql.Query(ConnectionString, Sql, LogicSql.P("@tj", CInt(enSkladnikiTraktujJako.ZaliczkaNaPodatek)), LogicSql.P("@rok", Rok), LogicSql.P("@mies", Mies))
        If DT Is Nothing OrElse DT.Rows.Count = 0 Then Return 0
        Return ADONET.CorrectNull(DT.Rows(0).Item(0), 0)
    End Function

    ''' <summary>
    ''' PIT-8C other sources: per pay component treated as PrzychodDoPit8C, its name and the
    ''' employee's income in the tax year, at most as many as the arrays hold, by name.
    ''' </summary>
    Public Sub GetPITC(ByVal PracID As Long, ByVal Rok As Integer, ByVal Rodzaje() As String, ByVal Kwoty() As Decimal)
        Dim DT As DataTable = LogicSql.Query(ConnectionString,
            "SELECT placeskladniki.nazwa, SUM(pl_obliczone.skl_wartosc) FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id " &
            "WHERE pl_obliczone.prac_id=@prac AND placeskladniki.traktuj_jako=@tj AND pl_obliczone.okres_id IN (SELECT id FROM placeokresy WHERE us_rok=@rok) " &
            "GROUP BY placeskladniki.nazwa ORDER BY placeskladniki.nazwa",
            LogicSql.P("@prac", PracID), LogicSql.P("@tj", CInt(enSkladnikiTraktujJako.PrzychodDoPit8C)), LogicSql.P("@rok", Rok))
        If DT Is Nothing Then Exit Sub
        For i As Integer = 0 To Math.Min(DT.Rows.Count, Math.Min(Rodzaje.Length, Kwoty.Length)) - 1
            Rodzaje(i) = ADONET.CorrectNull(DT.Rows(i).Item(0), "")
            Kwoty(i) = ADONET.CorrectNull(DT.Rows(i).Item(1), 0)
        Next
    End Sub

    ''' <summary>
    ''' The pension base for parental leave (insurance code 1211) in proportion to the days of the
    ''' leave in the month: the whole base for a whole month.
    ''' </summary>
    Public Function PodstawaEmerytalnoRentowa1211Correct(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal Podstawa As Decimal, ByVal DniNieobecnosci As Integer) As Decimal
        Dim DniMiesiaca As Integer = Date.DaysInMonth(Rok, Mies)
        If DniNieobecnosci <= 0 Then Return 0
        If DniNieobecnosci >= DniMiesiaca Then Return Podstawa
        Return Formating.Zaokr(Podstawa * DniNieobecnosci / DniMiesiaca, 0.01D)
    End Function

    ''' <summary>
    ''' Monthly average of the components of one kind over the IleMies months before Mies of Rok,
    ''' by payout month when Kasowa (cash method), else by the month the pay is for.
    ''' </summary>
    Public Function SrednieMiesieczneWynagrodzenie(ByVal Typ As enSkladnikiTraktujJako, ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal IleMies As Integer, ByVal Kasowa As Boolean) As Decimal
        If IleMies <= 0 Then Return 0
        Dim Suma As Decimal = 0
        For i As Integer = 1 To IleMies
            Dim M As Integer = Mies - i, R As Integer = Rok
            While M < 1 : M += 12 : R -= 1 : End While
            While M > 12 : M -= 12 : R += 1 : End While
            Suma += GetObliczonaKwotaExt(PracID, Typ, R, M, M, IIf(Kasowa, enSkladnikiWedlugTypu.Wyplaty, enSkladnikiWedlugTypu.Obliczenia), enOkresTyp.PlaceIUmowy)
        Next
        Return Formating.Zaokr(Suma / IleMies, 0.01D)
    End Function

    ''' <summary>
    ''' Leave equivalent for Godziny hours of unused leave: the fixed leave-base components
    ''' (dod_srdurlop, staly 0) of the period plus the monthly average of the variable ones over the
    ''' three months before it (by the months Wedlug picks), over the coefficient
    ''' ekwiwalent_za_urlop_wsp times the etat, over 8 hours. UwzglKalendarz averages over the months
    ''' that had such pay only. PomniejszZUS and PomniejszUS belong to the contribution and tax bases,
    ''' which the equivalent's own component flags carry; the amount does not depend on them.
    ''' </summary>
    Public Function GetEkwiwalentZaUrlop(ByVal PracID As Long, ByVal Okres As structOkres, ByVal Godziny As Decimal, ByVal PomniejszZUS As Boolean, ByVal PomniejszUS As Boolean,
                                         ByVal Wedlug As enSkladnikiWedlugTypu, ByVal UwzglKalendarz As Boolean, ByVal SystemGodzinowy As Boolean) As Decimal
        If SystemGodzinowy Then Godziny = CzasPracy.NaDziesietne(Godziny)
        If Godziny <= 0 Then Return 0
        Dim Wsp As Decimal = StalaFinansowaGet(enStaleFinansowe.ekwiwalent_za_urlop_wsp, DateSerial(Okres.Rok, Okres.Miesiac, 1), False)
        If Wsp <= 0 Then Return 0
        Dim Etat As Decimal = 1
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT etat,etat1 FROM pracownicy WHERE id=@id", LogicSql.P("@id", PracID))
        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then Etat = Kadry.EtatZWiersza(DT.Rows(0))
        Dim Stale As Decimal = ObliczonyGetSuma(PracID, Okres.ID, "placeskladniki.dod_srdurlop=1 and isnull(placeskladniki.staly,0)=0")
        Dim Zmienne As Decimal = 0, IleMies As Integer = 0
        For i As Integer = 1 To 3
            Dim M As Integer = Okres.Miesiac - i, R As Integer = Okres.Rok
            If M < 1 Then M += 12 : R -= 1
            Dim Kwota As Decimal = ObliczonyWmies(PracID, R, M, "placeskladniki.dod_srdurlop=1 and isnull(placeskladniki.staly,0)<>0", False, Wedlug)
            Zmienne += Kwota
            If Kwota <> 0 OrElse Not UwzglKalendarz Then IleMies += 1
        Next
        If IleMies > 0 Then Zmienne /= IleMies
        Return Formating.Zaokr((Stale + Zmienne) / (Wsp * Etat) / 8D * Godziny, 0.01D)
    End Function

End Class
