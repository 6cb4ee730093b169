' Prints a one-page statement of calculated amounts, grouped by component type, for the month and
' year in Parameters("miesiac") and Parameters("rok"). The constructor fixes the section heights
' and a single page. PrintHeader and PrintTitle draw the top of the page, and PrintDetail draws
' seven framed groups one below another. PrintDetail first copies the month and year into the mies
' and rok fields, which GetObliczonaKwota reads on every lookup, so those assignments must stay
' ahead of any amount lookup. Totals carry forward: the first group's total, less the benefits
' total, becomes the amount due in the third group.
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic
Imports System.Windows.Forms

Public Class prKartaKosztowZUS
    Inherits prHFBase

    ''' <summary>
    ''' Shared by PrintDetail and GetObliczonaKwota; GetKwota and GetKwotaUZ create their own
    ''' Logic.Place instances instead.
    ''' </summary>
    Protected LogicPlace As New Logic.Place
    ''' <summary>
    ''' Report month and year, both 0 until PrintDetail fills them from Parameters;
    ''' GetObliczonaKwota passes them on, so lookups before that point would query period 0.
    ''' </summary>
    Dim mies As Integer = 0
    Dim rok As Integer = 0

    Sub New()
        MyBase.New()
        ' Header band 35 and title band 80; PrintTitle draws its lower rule at 80 - 10 = 70.
        Sections(enSections.Header) = 35
        Sections(enSections.Title) = 80
        DocumentName = "Zestawienie składek ZUS i PIT"
        ' Fixed mode with MaxPage 1 gives exactly one page, so all seven groups drawn by
        ' PrintDetail must fit on it; nothing moves rows onto a second page.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        MaxPage = 1
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        PrintMiastoData(g, Parameters("data"), True)
        KadryFirmaAdresShort(g)
    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Dim dValue As Date = Parameters("data", "")
        ' Two title lines; the second joins the rok and miesiac parameters with a comma, each
        ' falling back to the "" default when absent.
        Dim stitle() As String = {"Zestawienie składek ZUS i PIT", "Rozliczane w ZUS w:" & Parameters("rok", "") & "," & Parameters("miesiac", "")}
        Title(g, stitle, 10)
        ' Closing rule sits 10 units above the end of the title band, matching the offset used in
        ' the constructor comment.
        g.DrawLine(Pens.DarkBlue, 0, Sections(enSections.Title) - 10, PageWidth, Sections(enSections.Title) - 10)
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)
        ' Must run before the first GetObliczonaKwota call and before the UZObliczoneGet call
        ' below, since all of them read these fields.
        mies = Parameters("miesiac", "")
        rok = Parameters("rok", "")
        Dim RamkaHeight As Integer = 0
        ' Index 0 is the left start and index 2 the group frame width. Amount rows pass 400 (index
        ' 1) in the fourth slot of RamkaPodwojna, while text rows such as account numbers and
        ' office names pass 100 (index 3).
        Dim RamkaWidth() As Integer = {0, 400, 550, 100}
        Dim SumZus As Decimal = 0
        Dim SumZusZaplacono As Decimal = 0
        Dim SumZasilki As Decimal = 0

        ' Group 1 holds nine rows: eight component rows plus Razem. RamkaHeight is handed to each
        ' RamkaAddWysokosc call after a row and raised by 10 between groups.
        RamkiGrupujace(g, 1, "Składki społeczne", RamkaHeight, Print.enRamkiIloscWierszy.Wiersze10, RamkaWidth(2))
        'EMERYTALNE
        Dim sum As Decimal = 0
        ' Fetched once with PracID -1 in PrzelewySumy mode for the report period. It is reused by
        ' every UzObliczoneGetWartosc call further down, including the health, FP and FGŚP groups.
        Dim u As Logic.Place.structUmowaZlecenieWynagrodzenie = LogicPlace.UZObliczoneGet(-1, rok, mies, , , Logic.Place.enSkladnikiWedlugTypu.PrzelewySumy)
        ' Each row sums the GetObliczonaKwota amount for its component. Some rows also add a
        ' Składki_nienależne amount and the matching value from u, and each row total is
        ' accumulated into SumZus.
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_emerytalna_ubezpieczony_ZUS)
        sum += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składki_nienależne_ubezpieczony)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Składka_emerytalna_ubezpieczony_ZUS, u)
        SumZus += sum
        RamkaPodwojna(g, "Składka emerytalna ubezpieczony", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_emerytalna_płatnik_ZUS)
        sum += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składki_nienależne_płatnik)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Składka_emerytalna_płatnik_ZUS, u)
        SumZus += sum
        RamkaPodwojna(g, "Składka emerytalna płatnik", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        'RENTOWE
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_rentowa_ubezpieczony_ZUS)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Składka_rentowa_ubezpieczony_ZUS, u)
        SumZus += sum
        RamkaPodwojna(g, "Składka rentowa ubezpieczony", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_rentowa_płatnik_ZUS)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Składka_rentowa_płatnik_ZUS, u)
        SumZus += sum
        RamkaPodwojna(g, "Składka rentowa płatnik", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        'CHOROBOWE
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_chorobowa_ubezpieczony_ZUS)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Składka_chorobowa_ubezpieczony_ZUS, u)
        SumZus += sum
        RamkaPodwojna(g, "Składka chorobowa ubezpieczony", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        ' This row and the Składka_wypadkowa_ubezpieczony_ZUS row take only the GetObliczonaKwota
        ' amount, with nothing added from u.
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_chorobowa_płatnik_ZUS)
        SumZus += sum
        RamkaPodwojna(g, "Składka chorobowa płatnik", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        'WYPADKOWE
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_wypadkowa_ubezpieczony_ZUS)
        SumZus += sum
        RamkaPodwojna(g, "Składka wypadkowa ubezpieczony ", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_wypadkowa_płatnik_ZUS)
        sum += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składki_nienależne_płatnik_wypadkowa)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Składka_wypadkowa_płatnik_ZUS, u)
        SumZus += sum
        RamkaPodwojna(g, "Składka wypadkowa płatnik", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        ' Razem is SumZus, the sum of the eight rows above.
        RamkaPodwojna(g, "Razem", FormatToCurrency(SumZus), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        ' Kept separately so group 3 can subtract the benefits total without touching SumZus.
        SumZusZaplacono = SumZus

        'ZASILKI
        RamkaHeight += 10
        RamkiGrupujace(g, 2, "Zasiłki chorobowe", RamkaHeight, Print.enRamkiIloscWierszy.Wiersze2, RamkaWidth(2))
        ' Adds fifteen component types, all through GetObliczonaKwota and none from u. Only their
        ' total is printed, as a single Razem row.
        SumZasilki = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_chorobowy_wypadkowy_ratio)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_chorobowy_wypadkowy_vat07) + GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_chorobowy_wypadkowy_vat23)

        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_chorobowy_umowy_vat07)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_chorobowy_umowy_vat23)

        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_opiekuńczy)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Swiadczenie_rehabilitacyjny_vat08)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Swiadczenie_rehabilitacyjny_vat23)

        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zwrot_wypłaconych_zasiłków_ratio)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zwrot_wypłaconych_zasiłków_vat07)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zwrot_wypłaconych_zasiłków_vat23)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zwrot_wypłaconych_świadczeń_socjalnych)

        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_rodzinny_vat08)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Zasiłek_rodzinny_vat23)
        SumZasilki += GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Świadczenie_pielęgnacyjne)

        RamkaPodwojna(g, "Razem", FormatToCurrency(SumZasilki), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        RamkaHeight += 10
        RamkiGrupujace(g, 3, "Składki społeczne – Zasiłki", RamkaHeight, Print.enRamkiIloscWierszy.Wiersze4, RamkaWidth(2))
        ' Group 1 total minus group 2 total, e.g. SumZusZaplacono 1000.00 and SumZasilki 150.00
        ' print 850.00. The result is negative when the benefits exceed the group 1 total.
        RamkaPodwojna(g, "Do zapłaty – konto 51", FormatToCurrency(SumZusZaplacono - SumZasilki), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        ' The account text is fixed in code, and as a text row it uses RamkaWidth(3) in the fourth
        ' slot.
        RamkaPodwojna(g, "Nr konta ZUS", "83 1010 1023 0000 2613 9510 0000", RamkaWidth(0), RamkaWidth(3), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        ' Day 15 of the month after mies; DateSerial rolls mies + 1 = 13 over into January of rok
        ' + 1, so December needs no special case.
        RamkaPodwojna(g, "Termin płatności", DateSerial(rok, mies + 1, 15), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        RamkaHeight += 10
        RamkiGrupujace(g, 4, "Składki zdrowotne", RamkaHeight, Print.enRamkiIloscWierszy.Wiersze4, RamkaWidth(2))
        ' Health amount from GetObliczonaKwota plus the value from u. It is printed on its own and
        ' never enters SumZus.
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Składka_zdrowotna_potrącona_ZUS)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Składka_zdrowotna_potrącona_ZUS, u)
        RamkaPodwojna(g, "Do zapłaty – konto 52", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Nr konta ZUS", "78 1010 1023 0000 2613 9520 0000", RamkaWidth(0), RamkaWidth(3), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Termin płatności", DateSerial(rok, mies + 1, 15), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        RamkaHeight += 10
        RamkiGrupujace(g, 5, "Składki FP i FGŚP", RamkaHeight, Print.enRamkiIloscWierszy.Wiersze6, RamkaWidth(2))
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Skladka_na_Fundusz_Pracy_ZUS)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Skladka_na_Fundusz_Pracy_ZUS, u)
        ' Starts the group total with the FP amount; the FGŚP amount is added below, and both feed
        ' the konto 53 row.
        Dim SumZusFPFGSP As Decimal = sum
        RamkaPodwojna(g, "Składka na FP", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Skladka_na_Fundusz_Gwarantowanych_Swiadczen_Pracowniczych_ZUS)
        sum += LogicPlace.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.Skladka_na_Fundusz_Gwarantowanych_Swiadczen_Pracowniczych_ZUS, u)
        SumZusFPFGSP += sum
        RamkaPodwojna(g, "Składka na FGŚP", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        RamkaPodwojna(g, "Do zapłaty – konto 53", FormatToCurrency(SumZusFPFGSP), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Nr konta ZUS", "73 1010 1023 0000 2613 9530 0000", RamkaWidth(0), RamkaWidth(3), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Termin płatności", DateSerial(rok, mies + 1, 15), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        RamkaHeight += 10
        RamkiGrupujace(g, 6, "Składki na FEP", RamkaHeight, Print.enRamkiIloscWierszy.Wiersze6, RamkaWidth(2))
        ' A single GetObliczonaKwota lookup with no value added from u.
        sum = GetObliczonaKwota(-1, Logic.Place.enSkladnikiTraktujJako.Skladki_na_PPK_pobrane_ZUS)
        RamkaPodwojna(g, "Do zapłaty – konto 54", FormatToCurrency(sum), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Nr konta ZUS", "68 1010 1023 0000 2613 9540 0000", RamkaWidth(0), RamkaWidth(3), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Termin płatności", DateSerial(rok, mies + 1, 15), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

        'podatki
        RamkaHeight += 10
        Dim podatekPIT4 As Decimal = GetPIT4podatek(rok, mies)
        ' Reads the first cell of the first row of the returned table, so the table must have at
        ' least one row. The 0 passed to CorrectNull is the fallback for a null cell.
        Dim podatekzryczałtowany As Decimal = ADONET.CorrectNull(LogicPlace.PrzelewyGetListUmowyZleceniaPodatekKwoty(rok, mies, True).Rows(0)(0), 0)
        ' Supplies the UrzadSkarbowy name and account shown in the two text rows below.
        Dim f As New Logic.Firma(False)
        RamkiGrupujace(g, 7, "Podatki", RamkaHeight, Print.enRamkiIloscWierszy.Wiersze6, RamkaWidth(2))
        RamkaPodwojna(g, "Zaliczka na podatek PIT-4", FormatToCurrency(podatekPIT4), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Podatek zryczałtowany", FormatToCurrency(podatekzryczałtowany), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Nazwa US", f.UrzadSkarbowy.Nazwa, RamkaWidth(0), RamkaWidth(3), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        RamkaPodwojna(g, "Nr konta US", f.UrzadSkarbowy.Konto, RamkaWidth(0), RamkaWidth(3), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)
        ' The tax group uses day 20 of the following month, unlike the day 15 used by the other
        ' groups, with the same December rollover.
        RamkaPodwojna(g, "Termin płatności", DateSerial(rok, mies + 1, 20), RamkaWidth(0), RamkaWidth(1), RamkaWidth(2), RamkaHeight)
        RamkaAddWysokosc(RamkaHeight)

    End Sub

    ''' <summary>
    ''' zwraca wartość dla PIT4
    ''' </summary>
    Private Function GetPIT4podatek(r As Integer, m As Integer) As Decimal

        ' The fixed PracId -14 goes to the three GetKwota lookups, while the GetKwotaUZ lookup
        ' uses -1. Each lookup covers the single month m by passing m as both bounds.
        Dim PracId As Integer = -14

        Dim pitUop As Decimal = GetKwota(PracId, Logic.Place.enSkladnikiTraktujJako.Zaliczka_na_podatek_np_PIT_4, r, m, m)
        Dim pitUZ As Decimal = GetKwotaUZ(-1, Logic.Place.enSkladnikiTraktujJako.Podatek_przeniesiony_z_US, r, m, m)
        ' Negated here so that the plain addition in the return subtracts it.
        Dim pitRekompensaty As Decimal = -GetKwota(PracId, Logic.Place.enSkladnikiTraktujJako.Wynagrodzenie_z_tytułu_rekompensaty, r, m, m)
        Dim pitnieodlicz_skł_wypadkowe As Decimal = GetKwota(PracId, Logic.Place.enSkladnikiTraktujJako.Kwota_składki_na_ubezpieczenie_wypadkowe_odliczana_od_zaliczki_na_podatek_dochodowy, r, m, m)
        ' For example, pitUop 500.00, pitUZ 100.00, rekompensaty 20.00 and the deducted amount
        ' 30.00 give 500 + 100 - 20 - 30 = 550.00.
        Return pitUop + pitUZ + pitRekompensaty - pitnieodlicz_skł_wypadkowe
    End Function
    ''' <summary>
    ''' Calls GetObliczonaKwotaExt for months MIesOD to MIesDO of Rok in
    ''' PrzelewyKwotyHistoryczneIPotracenia mode, on a fresh Logic.Place rather than LogicPlace.
    ''' </summary>
    Private Function GetKwota(ByVal PracID As Int64, ByVal Typ As Logic.Place.enSkladnikiTraktujJako, ByVal Rok As Int64, ByVal MIesOD As Int64, ByVal MIesDO As Int64) As Decimal
        Dim p As New Logic.Place
        Return p.GetObliczonaKwotaExt(PracID, Typ, Rok, MIesOD, MIesDO, Place.enSkladnikiWedlugTypu.PrzelewyKwotyHistoryczneIPotracenia)
    End Function
    ''' <summary>
    ''' Builds the summary for the period in PrzelewyKwotyHistoryczneIPotracenia mode, unlike the
    ''' PrzelewySumy mode used at the top of PrintDetail. It passes SqlWhere through unchanged and
    ''' then extracts the value for Typ.
    ''' </summary>
    Private Function GetKwotaUZ(ByVal PracID As Int64, ByVal Typ As Logic.Place.enSkladnikiTraktujJako, ByVal Rok As Int64, ByVal MIesOD As Int64, ByVal MIesDO As Int64, Optional ByVal SqlWhere As String = "") As Decimal
        Dim p As New Logic.Place
        Dim u As Logic.Place.structUmowaZlecenieWynagrodzenie = p.UZObliczoneGet(PracID, Rok, MIesOD, MIesDO, , Place.enSkladnikiWedlugTypu.PrzelewyKwotyHistoryczneIPotracenia, SqlWhere)
        Return p.UzObliczoneGetWartosc(Typ, u)
    End Function
    ''' <summary>
    ''' Wraps GetObliczonaKwotaZUS using the rok and mies fields set in PrintDetail, with
    ''' enOkresTyp.NiePobieraj. TypOkresu defaults to biezacy, and every call in this class relies
    ''' on that default.
    ''' </summary>
    Private Function GetObliczonaKwota(ByVal PracID As Int64, ByVal Typ As Logic.Place.enSkladnikiTraktujJako, _
                                       Optional ByVal TypOkresu As Place.enTObliczOkres = Place.enTObliczOkres.biezacy) As Decimal
        Return LogicPlace.GetObliczonaKwotaZUS(rok, mies, PracID, Typ, Place.enOkresTyp.NiePobieraj, TypOkresu)
    End Function
End Class
