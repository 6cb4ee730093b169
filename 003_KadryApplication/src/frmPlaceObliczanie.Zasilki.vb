' Computes payroll amounts for the current employee (Pracownik) and period (_currentOkres), and
' drives the calculation form's controls. GetZasilek maps a component type to a rate factor and
' absence filters. It reads the month's absence days and multiplies them by a daily base, with
' rounding. SprCzyLiczycKoszty checks the period's stored components. Ppodatek picks a bracket row
' from income against financial constants and returns a non-negative amount for the month. The
' rest are control handlers that fill lists, save settings and start or interrupt the calculation
' through the shared _TrwaLiczenie and _PrzerwijLiczenie flags.
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry

Partial Public Class frmPlaceObliczanie
    Inherits KadryApplication.Controls.BaseForm

    ''' <summary>
    ''' Returns one component's amount in up to three stages. First, the outer Select sets the rate
    ''' ile, the absence type NaleznyRodzaj, the code filter atscT2 and the flags below; IDs with a
    ''' fixed special meaning return SprGetWyrownanie at once. Second, the day count is fetched if
    ''' not already set, and zero days give 0. Third, the daily base is chosen and the result is
    ''' Zaokr(Zaokr(base*ile,0.01)*Dni,0.01). Only Skladnik.Nazwa is read, despite ByRef.
    ''' </summary>
    Private Function GetZasilek(ByVal Typ As Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako, _
                                ByVal ID As Long, _
                                ByVal SklWartosc As Decimal, _
                                ByRef Skladnik As structSkladnik) As Decimal
        ' Types that never assign a code leave this empty, and it is passed unchanged to
        ' NieobecnosciGet.
        Dim atscT2 As String = ""
        Dim NaleznyRodzaj As Long
        Dim Dni As Decimal = 0
        Dim ile As Decimal
        Dim dni2 As Decimal
        Dim Wynik As Decimal
        ' While True, a non-zero ZasilekMacierzynski value already computed this period makes the
        ' result 0. The three fall-through cases of the first group set it False to skip that
        ' check.
        Dim CheckPodstawa As Boolean = True
        ' When True and FirmaLogic.ZakladDo20osob holds, the result is 0. This is tested whenever
        ' the CheckPodstawa rule above did not already return.
        Dim oplDni As Boolean = False
        ' Makes the common day fetch read DniNieobecnosciOpoznione instead of DniNieobecnosci;
        ' only the ZasilekWGranicachPoOdliczeniach branch sets it.
        Dim Opoznione As Boolean = False

        Select Case Typ
            Case Place.enSkladnikiTraktujJako.ZasilekChorobowyNaDziecko
                Select Case ID
                    ' ID 50007 returns the SprGetWyrownanie result directly, skipping rate, days,
                    ' checks and the prompt.
                    Case 50007
                        Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.ZasilekChorNaDziecko70P)
                    Case Else
                        CheckPodstawa = False
                        NaleznyRodzaj = 0
                        ile = 0.8
                        atscT2 = "331"

                        ' This branch returns before the shared path, so the CheckPodstawa/oplDni
                        ' checks and the Yes/No prompt never apply; the base is always
                        ' PodstawaChorobowa.
                        Dni = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, CzasPracy.enGrupyNieobecnosci.Chorobowy, NaleznyRodzaj, atscT2).DniNieobecnosciOpoznione

                        'WYZNACZANIE PODSTAWY DO WYLICZANIA ZASILKU 
                        dni2 = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.PodstawaChorobowa)
                        ' Rounding is applied to the daily rate first and then to the total. If
                        ' Zaokr rounds to 0.01, a base of 150.37 with ile 0.8 gives 120.30 a day
                        ' and 360.90 for 3 days.
                        Wynik = Zaokr(Zaokr(dni2 * ile, 0.01) * Dni, 0.01)

                        Return Wynik
                End Select
            ' Sums two parts that share the same base and ile 1 and differ only in the code filter
            ' (331, then 333), and returns without the shared checks or the prompt.
            Case Place.enSkladnikiTraktujJako.ZasilekChorobowyNaDziecko2
                CheckPodstawa = False
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn
                ile = 1
                atscT2 = "331"
                Dni = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, CzasPracy.enGrupyNieobecnosci.Chorobowy, NaleznyRodzaj, atscT2).DniNieobecnosciOpoznione

                'WYZNACZANIE PODSTAWY DO WYLICZANIA ZASILKU 
                dni2 = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.PodstawaChorobowa)
                Wynik = Zaokr(Zaokr(dni2 * ile, 0.01) * Dni, 0.01)

                ' The second pass reuses dni2 from the first pass; only the code filter changes,
                ' so Dni is reloaded for 333.
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn
                ile = 1
                atscT2 = "333"

                Dni = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, CzasPracy.enGrupyNieobecnosci.Chorobowy, NaleznyRodzaj, atscT2).DniNieobecnosciOpoznione
                Wynik = Wynik + Zaokr(Zaokr(dni2 * ile, 0.01) * Dni, 0.01)

                Return Wynik
            ' From here on, cases that do not return fall through to the shared path: day fetch,
            ' zero checks, base selection and the two-step rounding.
            Case Place.enSkladnikiTraktujJako.ZasileKOpiekuncze1do28
                CheckPodstawa = False
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn
                ile = 0.7
                atscT2 = "331"
            Case Place.enSkladnikiTraktujJako.ZasilekOpiekunczy80
                CheckPodstawa = False
                ' A type of 0 is passed to NieobecnosciGet, as in the default branch of the first
                ' case.
                NaleznyRodzaj = 0
                ile = 0.8
                atscT2 = "332"
            Case Place.enSkladnikiTraktujJako.ZasileKOpiekunczeINNY
                CheckPodstawa = False
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn
                ile = 1
                atscT2 = "334"
            Case Place.enSkladnikiTraktujJako.ZasilekWGranicachPoOdliczeniach
                ' Same pattern as the other fixed IDs: the listed ID returns the SprGetWyrownanie
                ' result for its absence type, and any other ID sets up the normal calculation.
                If ID = 50003 Then
                    Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.Zas100)
                Else
                    NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas
                    ile = 0.8
                    atscT2 = "313"
                    oplDni = True
                    ' This is the only branch where Opoznione is True, so its days come from the
                    ' delayed count.
                    Opoznione = True
                End If
            Case Place.enSkladnikiTraktujJako.ZasilekWGranicachRwnLimit
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas
                ile = 0.7
                atscT2 = "313"
                oplDni = True
            Case Place.enSkladnikiTraktujJako.ZasilekWGranicachMniejLimit
                If ID = 50004 Then
                    Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.Zas50)
                Else
                    NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas
                    ile = 1
                    atscT2 = "314"
                    oplDni = True
                End If
            Case Place.enSkladnikiTraktujJako.ZasilekWGranicachMniejLimit3012
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas
                ile = 1
                atscT2 = "313"
                oplDni = True
            Case Place.enSkladnikiTraktujJako.ZasilekWGranicachUzawodowy
                If ID = 50005 Then
                    Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.ZasUzawodowy)
                Else
                    ' This type, ZasilekConajmnie50 and ZasilekWGranicach60 leave atscT2 empty,
                    ' and later take their base from PodstawaChorobowaWypadkowa without prompting.
                    NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny
                    ile = 0.75
                    oplDni = True
                End If
            Case Place.enSkladnikiTraktujJako.ZasilekConajmnie50
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90
                ile = 0.9
                oplDni = True
            Case Place.enSkladnikiTraktujJako.ZasilekWGranicach60
                If ID = 50006 Then
                    Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.Zas60)
                Else
                    NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100
                    ile = 1
                    oplDni = True
                End If
            Case Place.enSkladnikiTraktujJako.ZasilekPielegnacyjny5
                If ID = 50002 Then
                    Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.Zas25)
                Else
                    NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Urlopopiekunczy
                    ile = 0.8
                    oplDni = True

                    ' Days for two absence types are added here, so the later fetch is skipped
                    ' when the sum is non-zero. If both are zero, the later fetch runs once more
                    ' using only UrlopopiekunczyCzlonek.
                    Dni = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, CzasPracy.enGrupyNieobecnosci.Chorobowy, NaleznyRodzaj, atscT2).DniNieobecnosci
                    NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.UrlopopiekunczyCzlonek
                    Dni = Dni + CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, CzasPracy.enGrupyNieobecnosci.Chorobowy, NaleznyRodzaj, atscT2).DniNieobecnosci
                End If
            Case Place.enSkladnikiTraktujJako.ZasilekPielegnacyjny5_3
                ile = 1
                oplDni = True

                Select Case ID
                    Case 8001
                        ' Only a SklWartosc strictly between 0 and 1 replaces the rate. For
                        ' example, 0.5 halves the amount, while 0 or values of 1 and above keep
                        ' ile = 1.
                        If SklWartosc < 1 And SklWartosc > 0 Then
                            ile = SklWartosc
                        End If

                        NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy
                    Case 8002
                        NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.UrlopOjcowski
                    Case 50000
                        Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.NieSkl)
                    Case 50001
                        Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.NieSkl2)
                    Case 60000
                        Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.WyrownanieWyplaty)
                    Case Else
                        NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.Urlopmacierzynski
                End Select
            Case Place.enSkladnikiTraktujJako.ChouloparesEkwiwalent
                NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.UrlopMacierzynski80
                ile = 0.8
                oplDni = True
            Case Place.enSkladnikiTraktujJako.EkwOdDniWolnych
                Select Case ID
                    Case 60001
                        Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.EkwOdDniWolnychZakłady20osob)
                    Case Else
                        NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80
                        ile = 0.8
                        ' Here the value scales the 0.8 rate instead of replacing it: SklWartosc
                        ' 0.5 gives ile 0.4, and 0 or 1 keeps 0.8.
                        If SklWartosc < 1 And SklWartosc > 0 Then
                            ile = ile * SklWartosc
                        End If
                        oplDni = True
                End Select
            Case Place.enSkladnikiTraktujJako.ZasilekWspolnieZInnaOs
                Select Case ID
                    Case 60002
                        Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.ZasilekWspolnieZInnaOs)
                    Case Else
                        NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80
                        ile = 0.8
                        If SklWartosc < 1 And SklWartosc > 0 Then
                            ile = ile * SklWartosc
                        End If
                        oplDni = True
                End Select
            Case Place.enSkladnikiTraktujJako.ZasilekMacierzynskiInny
                Select Case ID
                    Case 60003
                        Return SprGetWyrownanie(Skladnik.Nazwa, Logic.CzasPracy.enNieobecnosciTypy.ZasilekMacierzynski)
                    Case Else
                        NaleznyRodzaj = CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60
                        ile = 0.6
                        If SklWartosc < 1 And SklWartosc > 0 Then
                            ile = ile * SklWartosc
                        End If
                        oplDni = True
                End Select
        End Select

        ' AndAlso means the ZasilekMacierzynski lookup runs only when CheckPodstawa is True. The
        ' later test uses And, so FirmaLogic.ZakladDo20osob is read even when oplDni is False.
        If CheckPodstawa AndAlso ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.ZasilekMacierzynski) <> 0 Then
            Return 0
        Else
            If oplDni And FirmaLogic.ZakladDo20osob Then
                Return 0
            End If
        End If

        ' Only the ZasilekPielegnacyjny5 path can arrive with Dni already set; every other
        ' fall-through case fetches its days here using NaleznyRodzaj and atscT2.
        If Dni = 0 Then
            If Opoznione Then
                Dni = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, CzasPracy.enGrupyNieobecnosci.Chorobowy, NaleznyRodzaj, atscT2).DniNieobecnosciOpoznione
            Else
                Dni = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, CzasPracy.enGrupyNieobecnosci.Chorobowy, NaleznyRodzaj, atscT2).DniNieobecnosci
            End If
        End If
        ' With no days the method ends here, so the base is never computed and the user is not
        ' prompted.
        If Dni = 0 Then
            Return 0
        End If

        Select Case Typ
            Case Place.enSkladnikiTraktujJako.ZasilekWGranicachUzawodowy, Place.enSkladnikiTraktujJako.ZasilekConajmnie50, Place.enSkladnikiTraktujJako.ZasilekWGranicach60
                dni2 = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.PodstawaChorobowaWypadkowa)
            Case Else
                ' Each call that reaches this line shows a modal Yes/No box. Yes takes the stored
                ' PodstawaChorobowa value, and No recomputes the daily base with
                ' GetSrednieDzienneWynagrodzenie.
                If MsgBox("Skorzystać ze 'średniego dziennego wynagrodzenia (choroba)' czy naliczyć podstawę dzienną od nowa." & vbCrLf & vbCrLf & _
                          "Tak - skorzystanie z podstawy," & vbCrLf & _
                          "Nie - liczenie od nowa.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Zasiłek") = MsgBoxResult.Yes Then

                    dni2 = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.PodstawaChorobowa)
                Else
                    dni2 = GetSrednieDzienneWynagrodzenie()
                End If
        End Select


        ' The same two-step rounding as the early-return branches. For example, base 200.00 × 0.7
        ' = 140.00 a day, × 4.5 days = 630.00.
        Wynik = Zaokr(dni2 * ile, 0.01)
        Wynik = Zaokr(Wynik * Dni, 0.01)



        Return Wynik
    End Function

    ''' <summary>
    ''' Returns True when any stored component of the current employee and period, flagged
    ''' DOD_PODSTOPOD=1, has a positive value. Rows whose TRAKTUJ_JAKO is one of the listed
    ''' allowance types do not count.
    ''' </summary>
    Private Function SprCzyLiczycKoszty() As Boolean
        Dim ret As Boolean = False
        Dim rw As DataRow
        Dim SQL As String

        SQL = "SELECT placeskladniki.traktuj_jako,pl_obliczone.skl_wartosc FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki." & _
                 "id "
        SQL &= "WHERE prac_id=" & Pracownik.ID & " and okres_id=" & _currentOkres.ID
        SQL &= " and placeskladniki.DOD_PODSTOPOD=1"

        With Lanlerix.Common.ADONET.GetQuery(Me.GetConnectionString, SQL, False)
            For Each rw In .Rows
                Select Case rw("TRAKTUJ_JAKO")
                    ' These Case groups have empty bodies, so rows of these types are skipped
                    ' whatever their value; only types reaching Case Else can set ret.
                    Case Logic.Place.enSkladnikiTraktujJako.ZasilekChorobowyNaDziecko, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekOpiekunczy80, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekChorobowyNaDziecko2, _
                        Logic.Place.enSkladnikiTraktujJako.ZasileKOpiekunczeINNY, _
                        Logic.Place.enSkladnikiTraktujJako.ZasileKOpiekuncze1do28
                    Case Logic.Place.enSkladnikiTraktujJako.ZasilekWGranicachPoOdliczeniach, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekWGranicachMniejLimit, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekWGranicachMniejLimit3012, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekWGranicachRwnLimit
                    Case Logic.Place.enSkladnikiTraktujJako.ZasilekPielegnacyjny5_3, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekPielegnacyjny5
                    Case Logic.Place.enSkladnikiTraktujJako.ZasilekWGranicachUzawodowy, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekWGranicach60, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekConajmnie50
                    Case Logic.Place.enSkladnikiTraktujJako.ChouloparesEkwiwalent, _
                        Logic.Place.enSkladnikiTraktujJako.EkwOdDniWolnych, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekMacierzynskiInny, _
                        Logic.Place.enSkladnikiTraktujJako.ZasilekWspolnieZInnaOs
                    Case Else
                        ' A single positive value is enough; ret is never reset, so later rows
                        ' cannot turn it back to False.
                        If rw.Item("skl_wartosc") > 0 Then ret = True
                End Select
            Next
        End With

        Return ret
    End Function

    ''' <summary>
    ''' Builds a 5×2 table from financial constants. Column 0 is compared with income in FindProg,
    ''' and column 1 multiplies the base. The method picks a 1-based row iProg and records that
    ''' row's rate. It returns (current-month base + AktPodstOpodat) × rate, minus reliefs, minus
    ''' KosztyUZK and the net component, floored at 0.
    ''' </summary>
    Private Function Ppodatek(ByVal AktPodstOpodat As Decimal) As Decimal
        Dim podstawa1 As Decimal
        Dim podstawaX As Decimal
        Dim koszty As Decimal
        Dim koszty1 As Decimal
        Dim Ustawienia(4, 1) As Decimal
        Dim Prog() As Decimal = {0, 0, 0, 0, 0}
        Dim iProg As Integer
        Dim PodMat As Lanlerix.Common.Matematics
        Dim UZGrp As Logic.Place.structUmowaZlecenieWynagrodzenie
        Dim I As Integer

        With Ustawienia
            ' Row i holds the values for bracket i+1, so row iProg - 1 below is the chosen
            ' bracket.
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgIOd), 0, 0)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgISkladkaProc), 0, 1)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgIIOd), 1, 0)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgIISkladkaProc), 1, 1)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgIIIOd), 2, 0)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgIIISkladkaProc), 2, 1)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgIVOd), 3, 0)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgIVSkladkaProc), 3, 1)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgVOd), 4, 0)
            .SetValue(StalaGetWartoscEx(Logic.Place.enStaleFinansowe.ProgVSkladkaProc), 4, 1)
        End With

        Prog(0) = 0
        Prog(1) = Zaokr(Ustawienia(1, 0) * Ustawienia(0, 1), 0.01)
        For I = 2 To 4
            Prog(I) = Zaokr((Ustawienia(I, 0) - Ustawienia(I - 1, 0)) * Ustawienia(I - 1, 1), 0.01)
            Prog(I) = Prog(I) + Prog(I - 1)
        Next

        'UZyskane dochody
        podstawa1 = ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & Logic.Place.enSkladnikiTraktujJako.PodstawaUZK, Logic.Place.enSkladnikOkresySum.SumaMiesiecBiezacyMin1, 0)
        UZGrp = PlaceLogic.UZObliczoneGetPop(Pracownik.ID, _currentOkres, Logic.Place.enSkladnikiWedlugTypu.Najnizsze, Logic.Place.enSkladnikOkresySum.SumaRokDoMiesiaca)
        podstawa1 = podstawa1 + PlaceLogic.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.PodstawaUZK, UZGrp)
        ' When UsMiesiac is 1 the income is reset to 0, so the bracket search starts from zero.
        If _currentOkres.UsMiesiac = 1 Then
            podstawa1 = 0
        End If

        Dim AktSklNetto As Decimal = 0
        ' The summing period depends on Podstawowy. For a primary period, an empty sum falls back
        ' to the value computed in the current run.
        If _currentOkres.Podstawowy Then
            AktSklNetto = ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & Logic.Place.enSkladnikiTraktujJako.SkladnikNettoP, Logic.Place.enSkladnikOkresySum.SumaRokDoMiesOstat)
        Else
            AktSklNetto = ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & Logic.Place.enSkladnikiTraktujJako.SkladnikNettoP, Logic.Place.enSkladnikOkresySum.SumaRokDoMiesiaca)
        End If
        If _currentOkres.Podstawowy And AktSklNetto = 0 Then
            AktSklNetto = ObliczonyGetWartosc(Logic.Place.enSkladnikiTraktujJako.SkladnikNettoP)
        End If
        Dim ile_zwolnien As Long
        'ile jest zaznaczone przez uzytkonika jezeli jest 0 to liczymy
        ile_zwolnien = CType(ObliczonyGetWartosc(Logic.Place.enSkladnikiTraktujJako.IleMiesiecyWStaluZwolnienieZPodatku), Long)
        If ile_zwolnien > 0 Then
            iProg = ile_zwolnien
        Else
            PodMat = New Lanlerix.Common.Matematics
            ' iProg from FindProg is treated as zero-based; adding 1 gives the row number that is
            ' later indexed as iProg - 1.
            PodMat.FindProg(Ustawienia, podstawa1, iProg)
            iProg = iProg + 1
            ' When CzyNaZleceMamyODoU equals 1 the bracket drops by one, but never below row 1;
            ' the following line also lifts any lower result to 1.
            If iProg > 1 AndAlso ObliczonyGetWartosc(Logic.Place.enSkladnikiTraktujJako.CzyNaZleceMamyODoU) = 1 Then
                iProg = iProg - 1
            End If
            If iProg < 1 Then iProg = 1
        End If

        'zapamietujemy ktory prog aktualnie liczymy
        If Pracownik.Pracodawca = False Then
            ' The chosen rate is written as the PodatekNalezny component (passed in both value
            ' positions), but only for records where Pracownik.Pracodawca is False.
            ZapiszSkladnik(PlaceLogic.PodajIdzTraktujJako(Logic.Place.enSkladnikiTraktujJako.PodatekNalezny), Ustawienia(iProg - 1, 1), Ustawienia(iProg - 1, 1))
        End If

        ' Unlike podstawa1, this uses current-month sums. UZGrp is reloaded for the current month,
        ' so KosztyUZK below is taken from this group.
        podstawaX = ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & Logic.Place.enSkladnikiTraktujJako.PodstawaUZK, Logic.Place.enSkladnikOkresySum.SumaMiesiecBiezacy, 0)
        UZGrp = PlaceLogic.UZObliczoneGetPop(Pracownik.ID, _currentOkres, Logic.Place.enSkladnikiWedlugTypu.Najnizsze, Logic.Place.enSkladnikOkresySum.SumaMiesiecBiezacy)
        podstawaX = podstawaX + PlaceLogic.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.PodstawaUZK, UZGrp)
        Dim podstawa As Decimal
        podstawa = (podstawaX + AktPodstOpodat) * Ustawienia(iProg - 1, 1)

        ' Reliefs are the stored current-month sum plus the value computed in this run.
        koszty1 = ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & Logic.Place.enSkladnikiTraktujJako.UlgaPodatkowa, Logic.Place.enSkladnikOkresySum.SumaMiesiecBiezacy, 0) + ObliczonyGetWartosc(Logic.Place.enSkladnikiTraktujJako.UlgaPodatkowa)
        koszty = podstawa - koszty1
        koszty = koszty - PlaceLogic.UzObliczoneGetWartosc(Logic.Place.enSkladnikiTraktujJako.KosztyUZK, UZGrp)
        koszty = koszty - AktSklNetto
        ' Any negative result is clipped. For example, base 180, reliefs 30, UZ costs 0 and net
        ' component 200 gives −50, so 0 is returned.
        If koszty < 0 Then koszty = 0

        Return koszty
    End Function

    Private Sub frmPlaceObliczanie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists get the same entries. Selecting the first in "Od" and the last in "Do" makes
        ' the default range cover every level.
        FillPoziomyWyplaty(lstPoziomDo)
        FillPoziomyWyplaty(lstPoziomOd)
        lstPoziomOd.SelectedIndex = 0
        lstPoziomDo.SelectedIndex = lstPoziomDo.Items.Count - 1
    End Sub

    Private Sub frmPlaceObliczanie_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub

    ''' <summary>
    ''' Adds 150 entries: 10–99 are added as plain numbers, while 1–9 and 100–150 are added as text
    ''' with an " R" suffix (for example "5 R", "120 R"). The list therefore mixes numeric and
    ''' string items.
    ''' </summary>
    Private Sub FillPoziomyWyplaty(ByVal Obiekt As ComboBox)
        For l As Long = 1 To 150
            Select Case l
                Case 10 To 99
                    Obiekt.Items.Add(l)
                Case Else
                    Obiekt.Items.Add(l & " R")
            End Select
        Next
    End Sub

    Private Sub StaleLoad()
        ' Only a stored value of exactly 1 checks the box; any other value unchecks it. StaleSave
        ' writes 1 or 0 back, so the two round-trip.
        If StalaGetWartoscEx(Place.enStaleFinansowe.EkwiwUrlopObliczZOdDniWoln) = 1 Then
            ckhEkwiwalentUrlopEtat.Checked = True
        Else
            ckhEkwiwalentUrlopEtat.Checked = False
        End If
        If StalaGetWartoscEx(Place.enStaleFinansowe.EkwiwZaUrlopZaokr) = 1 Then
            ckhEkwiwalentUrlopZaokr.Checked = True
        Else
            ckhEkwiwalentUrlopZaokr.Checked = False
        End If
    End Sub

    Private Sub StaleSave()
        ' Both settings are stored with _CurrentDate as their effective date.
        PlaceLogic.StalaFinansowaUpdate(Place.enStaleFinansowe.EkwiwUrlopObliczZOdDniWoln, CDec(IIf(ckhEkwiwalentUrlopEtat.Checked, 1, 0)), _CurrentDate)
        PlaceLogic.StalaFinansowaUpdate(Place.enStaleFinansowe.EkwiwZaUrlopZaokr, CDec(IIf(ckhEkwiwalentUrlopZaokr.Checked, 1, 0)), _CurrentDate)
    End Sub


    Private Sub cmdOblicz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOblicz.Click
        ' The button toggles. The first click marks a run in progress, relabels the button and
        ' repaints before ObliczPlace runs on this thread. A click during the run only sets
        ' _PrzerwijLiczenie for the calculation to read. _TrwaLiczenie is not reset in this
        ' handler.
        If _TrwaLiczenie = False Then
            _TrwaLiczenie = True
            _PrzerwijLiczenie = False
            cmdOblicz.Text = "Przerwij liczenie"
            cmdOblicz.Refresh()
            Me.Refresh()
            ObliczPlace()

        Else
            _PrzerwijLiczenie = True
        End If

    End Sub

    Private Sub ShowOkres()

        ' Chooses index 0 or 2 depending on PlaceStaleIsCount; index 1 is never selected here.
        If PlaceStaleIsCount() = False Then
            lstObliczStale.SelectedIndex = 0
        Else
            lstObliczStale.SelectedIndex = 2
        End If

    End Sub

    Private Sub FillPrac()
        ' In group mode, with chkObliczone checked, the list is filtered for the first day of
        ' _CurrentRok/_CurrentMies; otherwise it holds the whole group. Outside group mode only
        ' the selected employee is listed. The ExtendedList helper is disposed right after
        ' filling.
        If rdGrupa.Checked Then
            Dim GrupaID As Long = fMain.PracownicyWybor1.CurrentGroupID
            Dim K As New Kadry
            Dim Z As New Lanlerix.Controls.Managers.ExtendedList(Me.PracList)
            If chkObliczone.Checked Then
                Dim _data As DateTime = DateSerial(_CurrentRok, _CurrentMies, 1)
                Z.FillFromDT(K.PracownicyIDFromGroupFIltr(GrupaID, 1, _data, 0, ""))
            Else
                Z.FillFromDT(K.PracownicyNameFromGrup(GrupaID))
            End If
            Z.Dispose()
        Else
            Dim PracID As Long = fMain.PracownicyWybor1.CurrentID
            Dim K As New Kadry
            Dim Z As New Lanlerix.Controls.Managers.ExtendedList(Me.PracList)
            Z.FillFromDT(K.PracownikListFromID(PracID))
            Z.Dispose()
        End If
    End Sub


    Private Sub cmbOsobyWybor_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub rdGrupa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdGrupa.CheckedChanged
        ' Refreshes first, then enables chkObliczone only in group mode, which is the only mode
        ' where FillPrac reads it.
        Me.Execute("refresh")
        If rdGrupa.Checked Then
            chkObliczone.Enabled = True
        Else
            chkObliczone.Enabled = False
        End If
    End Sub

    Private Sub chkObliczone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkObliczone.CheckedChanged
        ' Re-runs the same "refresh" command so the list reflects the new filter state.
        Call Execute("refresh")
    End Sub


End Class
