' Calculates the value of one system payroll component for the current employee and period,
' choosing the rule by the component's traktuj_jako kind. The sources are absence, attendance,
' calendar and seniority data, sums of components flagged by a placeskladniki column, financial
' constants from StalaGetWartoscEx, and values of other kinds already calculated in the same run
' through ObliczonyGetWartosc. Many cases give a value only in the primary period
' (_currentOkres.Podstawowy), and several give owners (Pracownik.Pracodawca) their own rule. State
' is shared with other kinds through PracZUS and the OddelegowanieZaGranice flag, so the order of
' calculation matters. After the Select, every result goes through the same steps: unreduced
' value, rounding, sign change for deductions, optional manual correction, and recording with
' TemporaryObliczoneAdd.
Imports System.Data.SqlClient
Imports Lanlerix.Common
Imports Lanlerix.Kadry.CommonLib
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.CzasPracy
Imports Lanlerix.Kadry.Logic.Place
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Kadry.Wydruki
Imports KadryApplication.Controls.CustomControls
Imports KadryApplication.Controls

Partial Public Class frmPlaceObliczanie
    Inherits BaseForm

#Region "Obliczanie"

    ''' <summary>
    ''' Writes the result into Skladnik by reference, setting Wartosc and WartoscNieZmniejszona. The
    ''' benefit cases also pass Skladnik on to GetZasilek. The caller's structure holds the final
    ''' rounded and signed value once the Sub returns.
    ''' </summary>
    Private Sub ObliczSystemowy(ByVal SklDef As DataRow, ByRef Skladnik As structSkladnik)
        ' Starts at 0, so any case that assigns nothing (a gated branch that is skipped, an
        ' unmatched pptyp, or Case Else) records a zero value.
        Dim Wart As Decimal = 0
        ' -1 marks that no unreduced value was set. If it is still -1 after the Select, the final
        ' Wart is used instead. Several sum cases pass this variable to ObliczonyGetSuma, while
        ' others pass a literal -1.
        Dim WartNieZmniejszona As Decimal = -1
        ' Holds the minimum ZUS base for employees posted abroad. It is used only as a floor
        ' inside the ZUS base cases and is reloaded each time it is needed.
        Dim PodstawaZUS As Decimal

        ' Reads the kind from the definition row. The row value is converted implicitly to the
        ' enum, and that kind drives both the Select and the key used by TemporaryObliczoneAdd at
        ' the end.
        Dim Traktuj_jako As enSkladnikiTraktujJako = SklDef("traktuj_jako")

        Select Case Traktuj_jako
            Case enSkladnikiTraktujJako.UrlopWymiar
                ' Leave, sickness and private-exit figures are taken only in the primary period.
                ' In any other period these kinds stay at 0.
                If _currentOkres.Podstawowy Then Wart = PracNieobecnosci.DniUrlopu
            Case enSkladnikiTraktujJako.ChorobowyWymiar
                If _currentOkres.Podstawowy Then Wart = PracNieobecnosci.DniChoroby
            Case enSkladnikiTraktujJako.PrywatneWyjscia
                If _currentOkres.Podstawowy Then Wart = PracNieobecnosci.GodzinyWyjscPrywatnych

            Case enSkladnikiTraktujJako.DniDelegacji
                Wart = PracNieobecnosci.DniDelegacji

            Case enSkladnikiTraktujJako.DniKalendarzowe
                ' Calendar figures are looked up per employee through Kalendarz(Pracownik.ID), so
                ' each case below reads that employee's own calendar for the period.
                Wart = Kalendarz(Pracownik.ID).DniKalendarzowe
            Case enSkladnikiTraktujJako.DniRobocze
                ' For an owner, working days are counted as all calendar days, free days are 0,
                ' and the three hour-based calendar kinds below stay at 0.
                If Pracownik.Pracodawca Then
                    Wart = Kalendarz(Pracownik.ID).DniKalendarzowe
                Else
                    Wart = Kalendarz(Pracownik.ID).DniRobocze
                End If
            Case enSkladnikiTraktujJako.DniWolne
                If Pracownik.Pracodawca Then
                    Wart = 0
                Else
                    Wart = Kalendarz(Pracownik.ID).DniWolne
                End If
            Case enSkladnikiTraktujJako.DniW
                ' Owner: calendar days minus sick days, so 30 calendar days with 4 sick days gives
                ' 26. Others: days actually worked from attendance.
                If Pracownik.Pracodawca Then
                    Wart = Kalendarz(Pracownik.ID).DniKalendarzowe - PracNieobecnosci.DniChoroby
                Else
                    Wart = PracObecnosci.DniPrzepracowane
                End If
            Case enSkladnikiTraktujJako.GodzinyKalendarzowe
                ' Eight hours per calendar day, so a 31-day month gives 248 hours. Owners get 0.
                If Pracownik.Pracodawca = False Then
                    Wart = Kalendarz(Pracownik.ID).DniKalendarzowe * 8
                End If
            Case enSkladnikiTraktujJako.GodzinyRobocze
                If Pracownik.Pracodawca = False Then
                    Wart = Kalendarz(Pracownik.ID).GodzinyRobocze
                End If
            Case enSkladnikiTraktujJako.GodzinyDomyslnieWolne
                If Pracownik.Pracodawca = False Then
                    ' Free days are also converted at eight hours each, so 9 free days gives 72
                    ' hours.
                    Wart = Kalendarz(Pracownik.ID).DniWolne * 8
                End If
            Case enSkladnikiTraktujJako.GodzinyPrzepracowane
                Wart = PracObecnosci.GodzinyRazem
            Case enSkladnikiTraktujJako.GodzinyNormalne
                Wart = PracObecnosci.GodzinyNormalne
            Case enSkladnikiTraktujJako.NadGodziny0
                Wart = PracObecnosci.NadGodziny0
            Case enSkladnikiTraktujJako.NadGodziny1
                Wart = PracObecnosci.NadGodziny1
            Case enSkladnikiTraktujJako.NadGodziny2
                ' Adds the overtime counted for the settlement period (NadgodzinyOkres) to the
                ' daily class-2 overtime, so both are reported under one kind.
                Wart = PracObecnosci.NadGodziny2 + PracObecnosci.NadgodzinyOkres
            Case enSkladnikiTraktujJako.NadGodziny3
                Wart = PracObecnosci.NadGodziny3
            Case enSkladnikiTraktujJako.GodzinyNocne
                Wart = PracObecnosci.GodzinyNocne
            Case enSkladnikiTraktujJako.GodzinyOdpracowaniaWyjsc
                Wart = PracObecnosci.GodzinyOdpracowaniaWyjsc
            Case enSkladnikiTraktujJako.StazLat
                ' The seniority kinds copy the matching field of Pracownik.Staz without any
                ' conversion. The Firma* fields cover the company, the others cover the total or
                ' the industry.
                Wart = Pracownik.Staz.FirmaLat
            Case enSkladnikiTraktujJako.StazMies
                Wart = Pracownik.Staz.FirmaMiesiecy
            Case enSkladnikiTraktujJako.StazDni
                Wart = Pracownik.Staz.FirmaDni
            Case enSkladnikiTraktujJako.StazOgolem
                Wart = Pracownik.Staz.Lat
            Case enSkladnikiTraktujJako.StazOgolemMies
                Wart = Pracownik.Staz.Miesiecy
            Case enSkladnikiTraktujJako.StazOgolemDni
                Wart = Pracownik.Staz.Dni
            Case enSkladnikiTraktujJako.StazBranzowyLat
                Wart = Pracownik.Staz.BranzowyLat
            Case enSkladnikiTraktujJako.StazBranzowyRazemLat
                Wart = Pracownik.Staz.BranzowyRazemLat
            Case enSkladnikiTraktujJako.PodUrlop
                Wart = GetSrednieWynUrlop()
            Case enSkladnikiTraktujJako.PodUrlopStale
                Wart = GetSrednieWynUrlopStale()
            Case enSkladnikiTraktujJako.PodChoroba
                Wart = GetSrednieWynChoroba()
            Case enSkladnikiTraktujJako.PodStaz
                ' Each Pod* kind sums components whose flag column equals 1. PodStaz, PodPremia,
                ' the PodPom kinds, PodstDo13 and PrzychoduAutora pass WartNieZmniejszona, while
                ' PodNetto, PodBrutto, PodStOpodatkowana and DoplatyNetto pass a literal -1.
                Wart = ObliczonyGetSuma("placeskladniki.DOD_Stazpracy=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPremia
                Wart = ObliczonyGetSuma("placeskladniki.DOD_PREMIA=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodNetto
                Wart = ObliczonyGetSuma("placeskladniki.DOD_NETTO=1", -1)
            Case enSkladnikiTraktujJako.PodBrutto
                Wart = ObliczonyGetSuma("placeskladniki.DOD_BRUTTO=1", -1)
            Case enSkladnikiTraktujJako.PodStOpodatkowana
                Wart = ObliczonyGetSuma("placeskladniki.DOD_PODSTOPOD=1", -1)
            Case enSkladnikiTraktujJako.PotracaneBrutto
                ' Unlike the other sums, this one goes through PlaceLogic.ObliczonyGetSumaABS with
                ' the employee and period IDs given explicitly, for components flagged
                ' DOD_POTRWYPLATY.
                Wart = PlaceLogic.ObliczonyGetSumaABS(Pracownik.ID, _currentOkres.ID, "placeskladniki.DOD_POTRWYPLATY=1")
            Case enSkladnikiTraktujJako.DoplatyNetto
                Wart = ObliczonyGetSuma("placeskladniki.DOD_DOWYPLATY=1", -1)

            Case enSkladnikiTraktujJako.PodPom1
                ' The fifteen PodPom kinds form one pattern: each sums the components flagged by
                ' its own DOD_POMn column.
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM1=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom2
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM2=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom3
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM3=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom4
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM4=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom5
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM5=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom6
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM6=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom7
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM7=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom8
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM8=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom9
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM9=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom10
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM10=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom11
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM11=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom12
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM12=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom13
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM13=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom14
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM14=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PodPom15
                Wart = ObliczonyGetSuma("placeskladniki.DOD_POM15=1", WartNieZmniejszona)

            Case enSkladnikiTraktujJako.PodstDo13
                Wart = ObliczonyGetSuma("placeskladniki.DOD_PODSTdo13=1", WartNieZmniejszona)
            Case enSkladnikiTraktujJako.PrzychoduAutora
                Wart = ObliczonyGetSuma("placeskladniki.DOD_PrzychAut=1", WartNieZmniejszona)


            Case enSkladnikiTraktujJako.KPWynagMies
                ' pptyp acts as a count multiplier of the constant. For example, a constant of
                ' 3000 with pptyp 1 gives 3000. When days were worked, this becomes 3000 / 30 =
                ' 100 per day, and 4 days of the care-allowance absence give 400.
                Dim Ilosc As Integer = SklDef("pptyp")
                Dim StalaKwotaUop As Decimal = StalaGetWartoscEx(enStaleFinansowe.KwotaUop0)
                Wart = StalaKwotaUop * Ilosc
                ' If no days were worked in the period, the full multiplied monthly amount is kept
                ' and no absence days are read.
                If PracObecnosci.DniPrzepracowane > 0 Then
                    Dim Kwota1Dzien As Decimal = Wart / 30
                    Dim Nieob As structNieobecnosc = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, Me._currentOkres.Rok, Me._currentOkres.Miesiac, enGrupyNieobecnosci.UmowaOPrace, enNieobecnosciTypy.UopZasilekOpiekunczy, "")

                    Wart = Kwota1Dzien * Nieob.DniNieobecnosci
                End If
            Case enSkladnikiTraktujJako.KPWynagDzien
                ' A daily rate taken straight from its constant, multiplied by the pptyp count.
                ' There is no absence lookup and no division by 30.
                Dim Ilosc As Integer = SklDef("pptyp")
                Dim StalaKwotaUop As Decimal = StalaGetWartoscEx(enStaleFinansowe.KwotaUop2wynagrodzenie)
                Wart = StalaKwotaUop * Ilosc
            Case enSkladnikiTraktujJako.KPWynagDzien2
                ' Follows the same scheme as KPWynagMies but without a pptyp multiplier, and it
                ' counts the sick-pay absence type instead of the care allowance.
                Dim StalaKwotaUop As Decimal = StalaGetWartoscEx(enStaleFinansowe.KwotaMiesUop)
                Wart = StalaKwotaUop
                If PracObecnosci.DniPrzepracowane > 0 Then
                    Dim Kwota1Dzien As Decimal = Wart / 30
                    Dim Nieob As structNieobecnosc = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, Me._currentOkres.Rok, Me._currentOkres.Miesiac, enGrupyNieobecnosci.UmowaOPrace, enNieobecnosciTypy.UopChorobyWynagrodzenia, "")

                    Wart = Kwota1Dzien * Nieob.DniNieobecnosci
                End If
            Case enSkladnikiTraktujJako.Koszty20Praw
                Dim KwotaMin = StalaGetWartoscEx(enStaleFinansowe.Koszty20PrawMin)
                Dim KwotaMax = StalaGetWartoscEx(enStaleFinansowe.Koszty20PrawMax)
                Dim KwotaPlus = StalaGetWartoscEx(enStaleFinansowe.Koszty20PrawPlus)
                ' pptyp is a step count. 1 gives min, 2 gives 2×min, 3 adds max, and each step
                ' above 3 adds one plus. For example, with min 100, max 150, plus 20 and pptyp 5,
                ' the value is 200 + 150 + 2×20 = 390. A value of 0 or below also falls into Case
                ' Else.
                Dim ProcStala As Integer = SklDef("pptyp")
                Select Case ProcStala
                    Case 1 : Wart = KwotaMin
                    Case 2 : Wart = 2 * KwotaMin
                    Case 3 : Wart = 2 * KwotaMin + KwotaMax
                    Case Else : Wart = 2 * KwotaMin + KwotaMax + ((ProcStala - 3) * KwotaPlus)
                End Select
            Case enSkladnikiTraktujJako.KosztyB30
                ' In the fixed-cost kinds from here down, pptyp is a multiplier of the matching
                ' constant, so pptyp 2 doubles it and 0 gives 0.
                Dim Ilosc As Integer = SklDef("pptyp")
                Wart = StalaGetWartoscEx(enStaleFinansowe.KosztyB30) * Ilosc

            Case enSkladnikiTraktujJako.KosztyB10
                Dim Ilosc As Integer = SklDef("pptyp")
                Wart = StalaGetWartoscEx(enStaleFinansowe.KosztyB10) * Ilosc

            Case enSkladnikiTraktujJako.KosztyB0
                Dim Ilosc As Integer = SklDef("pptyp")
                Wart = StalaGetWartoscEx(enStaleFinansowe.KosztyB0) * Ilosc
            Case enSkladnikiTraktujJako.KosztyStale
                Dim Ilosc As Integer = SklDef("pptyp")
                Wart = StalaGetWartoscEx(enStaleFinansowe.KosztyStale1) * Ilosc
            Case enSkladnikiTraktujJako.KosztyStale4
                ' This kind yields an amount only when the current month is 9. In every other
                ' month it is 0.
                If _CurrentMies = 9 Then
                    Dim Ilosc As Integer = SklDef("pptyp")
                    Wart = StalaGetWartoscEx(enStaleFinansowe.KosztyStale5) * Ilosc
                Else
                    Wart = 0
                End If
            Case enSkladnikiTraktujJako.KosztyStale5
                Dim Ilosc As Integer = SklDef("pptyp")
                Wart = StalaGetWartoscEx(enStaleFinansowe.KosztyStale6) * Ilosc
            Case enSkladnikiTraktujJako.OddelegowanieZagranice
                ' Only a ppwartosc of 1 sets the flag, and a null value is read as 0. The flag is
                ' never cleared in this Sub, so it stays set for the ZUS base kinds calculated
                ' after it. This kind itself always records 0.
                Dim Swartosc As Integer = ADONET.CorrectNull(SklDef("ppwartosc"), 0)
                If Swartosc = 1 Then OddelegowanieZaGranice = True
                Wart = 0

            Case enSkladnikiTraktujJako.PodstawaZUS
                ' Owners get their own ZUS base. For others the sum of DOD_ZUS1 components is
                ' capped by the yearly limit, after a floor for employees posted abroad.
                If Pracownik.Pracodawca = True Then
                    Wart = GetPodstawaZUSWlasciciela()
                Else
                    If SprCzyPrzekroczonyZUS(True) = True Then
                        Wart = 0 'Jeżeli podstawa podt. przekroczona jest podstawa jest 0
                    Else
                        ' The sum of components flagged DOD_ZUS1 forms the base before the
                        ' posted-abroad floor and the yearly cap are applied.
                        Wart = ObliczonyGetSuma("placeskladniki.DOD_ZUS1=1", -1)
                        If OddelegowanieZaGranice = True Then
                            ' For employees posted abroad, the base is raised to at least the
                            ' minimum given by PodstawaZusDlaOddelegowanychZaGranice.
                            PodstawaZUS = PodstawaZusDlaOddelegowanychZaGranice(Pracownik.ID)
                            If Wart < PodstawaZUS Then Wart = PodstawaZUS
                        End If
                        Dim Limit As Decimal = StalaGetWartoscEx(enStaleFinansowe.PodstawaZusRoczna)
                        ' The yearly cap works as follows. If earlier bases (Kumulacja) plus this
                        ' one exceed Limit, only the remainder is allowed. With Limit 1000,
                        ' Kumulacja 900 and Wart 250, the result is 100. With Kumulacja 1100, it
                        ' is -100 and is then clamped to 0.
                        Dim Kumulacja = ObliczonyPopGetSumaWgZUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.PodstawaZUS, enSkladnikOkresySum.Podatkowe, 0, 0, False)
                        If Kumulacja + Wart > Limit Then
                            Wart = Limit - Kumulacja
                            If Wart < 0 Then Wart = 0
                            ' Marks the employee's yearly limit as exceeded by setting
                            ' PODST_ROCZNA_PRZEKROCZ to 2. The WHERE clause changes the row only
                            ' while the column is still 0, so an existing non-zero state is left
                            ' as it is.
                            ADONET.ExecuteQuery(GetConnectionString, "UPDATE pracownicy SET PODST_ROCZNA_PRZEKROCZ=2 WHERE id=" & Pracownik.ID & " and PODST_ROCZNA_PRZEKROCZ=0;", False)
                        End If
                        If Wart < 0 Then Wart = 0
                    End If
                End If
            Case enSkladnikiTraktujJako.SrPodstawaZUS
                ' Copies the PodstawaZUS value already recorded for this run, so PodstawaZUS has
                ' to be calculated before this kind.
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodstawaZUS)


            Case enSkladnikiTraktujJako.PodstawaZUSZdrow
                If Pracownik.Pracodawca = True Then
                    ' pptyp selects which owner health base GetPodstawaZUSZdrowotnaWlasciciela
                    ' returns. A null value defaults to 1.
                    Dim PodstWlasc As Integer = ADONET.CorrectNull(SklDef("pptyp"), 1)
                    Wart = GetPodstawaZUSZdrowotnaWlasciciela(PodstWlasc)
                Else
                    Wart = ObliczonyGetSuma("placeskladniki.DOD_ZUS3=1", -1)
                    If OddelegowanieZaGranice = True Then
                        PodstawaZUS = PodstawaZusDlaOddelegowanychZaGranice(Pracownik.ID)
                        If Wart < PodstawaZUS Then Wart = PodstawaZUS
                    End If
                End If
                ' The base is written into the shared PracZUS before ZusPolicz(2) runs. For
                ' non-owners the value is then read back from PracZUS.PodstawaZdrowotna, so
                ' whatever ZusPolicz leaves there becomes the result. Owners keep the value
                ' computed above.
                PracZUS.PodstawaZdrowotna = Wart
                ZusPolicz(2)
                If Pracownik.Pracodawca Then
                Else
                    Wart = PracZUS.PodstawaZdrowotna
                End If
                If Wart < 0 Then Wart = 0

            Case enSkladnikiTraktujJako.PodstawaFP
                'nie dziala, uzywane w formulach

            Case enSkladnikiTraktujJako.PodstawaZUSChoroboweWyrAS
                ' The sickness base is calculated only when either the compulsory or the voluntary
                ' sickness insurance field is set. Otherwise it stays 0.
                If Pracownik.Field("UbezpSpol_CHOR", False) Or Pracownik.Field("UbezpSpolDobr_CHOR", False) Then
                    If Pracownik.Pracodawca = True Then
                        Wart = GetPodstawaZUSWlasciciela()
                    Else
                        Wart = ObliczonyGetSuma("placeskladniki.DOD_ZUS2=1", -1)
                        If OddelegowanieZaGranice = True Then
                            PodstawaZUS = PodstawaZusDlaOddelegowanychZaGranice(Pracownik.ID)
                            If Wart < PodstawaZUS Then Wart = PodstawaZUS
                        End If
                    End If
                End If
            Case enSkladnikiTraktujJako.PodstawaZUSWypadkWyrAS
                ' The accident base is calculated only when the accident insurance field is set.
                ' Like the sickness base, it sums DOD_ZUS2 components with the posted-abroad
                ' floor.
                If Pracownik.Field("UbezpSpol_WYPAD", False) Then
                    If Pracownik.Pracodawca = True Then
                        Wart = GetPodstawaZUSWlasciciela()
                    Else
                        Wart = ObliczonyGetSuma("placeskladniki.DOD_ZUS2=1", -1)
                        If OddelegowanieZaGranice = True Then
                            PodstawaZUS = PodstawaZusDlaOddelegowanychZaGranice(Pracownik.ID)
                            If Wart < PodstawaZUS Then Wart = PodstawaZUS
                        End If
                    End If
                End If
            Case enSkladnikiTraktujJako.PodstawaZUSPapiery
                ' pptyp 0 gives the DOD_ZUS4 base (or the owner base). pptyp 1, or any other
                ' value, leaves 0.
                Select Case ADONET.CorrectNull(SklDef("pptyp"), 0)
                    Case 0
                        If Pracownik.Pracodawca = True Then
                            Wart = GetPodstawaZUSWlasciciela()
                        Else
                            Wart = ObliczonyGetSuma("placeskladniki.DOD_ZUS4=1", -1)
                            If OddelegowanieZaGranice = True Then
                                PodstawaZUS = PodstawaZusDlaOddelegowanychZaGranice(Pracownik.ID)
                                If Wart < PodstawaZUS Then Wart = PodstawaZUS
                            End If
                        End If

                    Case 1
                        Wart = 0

                End Select

            Case enSkladnikiTraktujJako.SrMiesPodstZUS
                Wart = GetSredniaMiesPodstZUS()
            Case enSkladnikiTraktujJako.NieoplacUrlopMacierz
                ' This kind and the average-pay kinds below are taken only in the primary period.
                ' The two averages are also skipped for owners.
                If _currentOkres.Podstawowy Then
                    Wart = PodstawaEmeryRentUrlopuWychowKod1211()
                End If
            Case enSkladnikiTraktujJako.SredniaDzienneUrlop
                If _currentOkres.Podstawowy = True And Pracownik.Pracodawca = False Then
                    Wart = GetSrednieDzienneWynagrodzenie()
                End If
            Case enSkladnikiTraktujJako.SrednieDzienneRehab
                If _currentOkres.Podstawowy = True And Pracownik.Pracodawca = False Then
                    Wart = GetSrednieDzienneWynagrodzenieRehab()
                End If

            Case enSkladnikiTraktujJako.UrlopWynagrodzenieStale
                If _currentOkres.Podstawowy = True Then
                    ' The leave-pay kinds are calculated only when the employee has paid leave
                    ' days in the period. Otherwise they stay 0.
                    If PracNieobecnosci.DniUrlopuzWynagrodzeniem > 0 Then
                        Wart = GetWynagrodzenieZaUrlopStale()
                    End If
                End If
            Case enSkladnikiTraktujJako.UrlopyWyploconeZmienne
                If _currentOkres.Podstawowy = True Then
                    If PracNieobecnosci.DniUrlopuzWynagrodzeniem > 0 Then
                        Wart = GetWynagrodzenieZaUrlopZmienne(False)
                    End If
                End If
            Case enSkladnikiTraktujJako.UrlopUlgaZmienne
                If _currentOkres.Podstawowy = True Then
                    If PracNieobecnosci.DniUrlopuzWynagrodzeniem > 0 Then
                        ' The variable-pay leave relief is added only when its constant equals 1.
                        ' It calls the same routine as UrlopyWyploconeZmienne, but with True.
                        If StalaGetWartoscEx(enStaleFinansowe.UrlopUlgaDodatkowe_NieWliczacEkwiwalentu) = 1 Then
                            Wart = GetWynagrodzenieZaUrlopZmienne(True)
                        End If
                    End If
                End If
            Case enSkladnikiTraktujJako.UrlopWynagrodzeniaWszystkie
                If _currentOkres.Podstawowy = True Then
                    If PracNieobecnosci.DniUrlopuzWynagrodzeniem > 0 Then
                        ' Adds three leave kinds recorded earlier in this run, so those three must
                        ' be calculated before this total.
                        Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.UrlopWynagrodzenieStale) +
                                ObliczonyGetWartosc(enSkladnikiTraktujJako.UrlopyWyploconeZmienne) +
                                ObliczonyGetWartosc(enSkladnikiTraktujJako.UrlopUlgaZmienne)
                    End If
                End If
            ' All benefit types are computed by GetZasilek, which also receives Skladnik by
            ' reference (the last names are the kinds its cases price). This happens only in the
            ' primary period, and only when there are sick days or corrections.
            Case enSkladnikiTraktujJako.ChorobowyZasilekChorobowy, enSkladnikiTraktujJako.ChorobowyZasilelUopieka, enSkladnikiTraktujJako.ChorobowaPotracenieBrutto, enSkladnikiTraktujJako.ChorobStale,
                enSkladnikiTraktujJako.ChorobBezprawne, enSkladnikiTraktujJako.UrlopSanator, enSkladnikiTraktujJako.SwiadczenieRehabilitacyjne, enSkladnikiTraktujJako.ZasilekOpiekunczy,
                enSkladnikiTraktujJako.ZasilekOpiekunczyRat, enSkladnikiTraktujJako.ZasilekMacierzynski, enSkladnikiTraktujJako.ZasilekMacierzynskiStale, enSkladnikiTraktujJako.ZasilekOjcowski,
                enSkladnikiTraktujJako.ZasilekRodzicielski, enSkladnikiTraktujJako.ZasilekWychowawczy, enSkladnikiTraktujJako.ChorobowyWyrownanie, enSkladnikiTraktujJako.ZasilekChorobowyWyrownanie,
                enSkladnikiTraktujJako.ZasilekOpiekunczyWyrownanie, enSkladnikiTraktujJako.SwiadczenieRehabilitacyjneWyrownanie,
                enSkladnikiTraktujJako.ZasilekChorobowyNaDziecko, enSkladnikiTraktujJako.ZasilekChorobowyNaDziecko2, enSkladnikiTraktujJako.ZasileKOpiekuncze1do28, enSkladnikiTraktujJako.ZasilekOpiekunczy80,
                enSkladnikiTraktujJako.ZasileKOpiekunczeINNY, enSkladnikiTraktujJako.ZasilekWGranicachRwnLimit, enSkladnikiTraktujJako.ZasilekWGranicachMniejLimit, enSkladnikiTraktujJako.ZasilekWGranicachMniejLimit3012,
                enSkladnikiTraktujJako.ZasilekConajmnie50, enSkladnikiTraktujJako.ZasilekWGranicach60, enSkladnikiTraktujJako.ChouloparesEkwiwalent, enSkladnikiTraktujJako.EkwOdDniWolnych,
                enSkladnikiTraktujJako.ZasilekWspolnieZInnaOs, enSkladnikiTraktujJako.ZasilekMacierzynskiInny
                If _currentOkres.Podstawowy = True Then
                    If PracNieobecnosci.DniChoroby > 0 Or PracNieobecnosciWyrownaniaSa = True Then
                        ' Passes the kind, the definition id and ppwartosc (null read as 0) to
                        ' GetZasilek, which returns the amount and works on Skladnik by reference.
                        Wart = GetZasilek(Traktuj_jako, SklDef("id"), ADONET.CorrectNull(SklDef("ppwartosc"), 0), Skladnik)
                    End If
                End If

            Case enSkladnikiTraktujJako.UlgaPodatkowaUprzyw
                If _currentOkres.Podstawowy = True Then
                    If Pracownik.Pracodawca <> True Then
                        ' If the relief was already charged this month, the user only gets a
                        ' warning. The calculation still goes on.
                        If CzySKladnikJuzPoliczonyWMies(Pracownik.ID, _currentOkres, enSkladnikiTraktujJako.UlgaPodatkowaUprzyw) Then
                            MsgBox("Uwaga: ulga podatkowa była już w tym miesiącu naliczana", MsgBoxStyle.Exclamation)
                        End If
                        ' pptyp 0 gives one relief amount, 2 gives double, 1 gives 0. Any other
                        ' value also leaves 0 because no case matches.
                        Select Case CInt(ADONET.CorrectNull(SklDef("pptyp"), 0))
                            Case 0
                                Wart = StalaGetWartoscEx(enStaleFinansowe.KwotaUlgiPodatkowej)
                            Case 1
                                Wart = 0
                            Case 2
                                Wart = 2 * StalaGetWartoscEx(enStaleFinansowe.KwotaUlgiPodatkowej)
                        End Select
                    End If
                End If

            Case enSkladnikiTraktujJako.KUprzywileje
                If _currentOkres.Podstawowy = True Then
                    If Pracownik.Pracodawca <> True Then
                        ' As with the tax relief, an earlier charge this month only produces a
                        ' warning.
                        If CzySKladnikJuzPoliczonyWMies(Pracownik.ID, _currentOkres, enSkladnikiTraktujJako.KUprzywileje) Then
                            MsgBox("Uwaga: koszty uzyskania przychodu były już w tym miesiącu naliczane", MsgBoxStyle.Exclamation)
                        End If
                        ' pptyp 0 gives the minimum cost, 1 the maximum, 2 gives 0.
                        Select Case ADONET.CorrectNull(SklDef("pptyp"), 0)
                            Case 0
                                Wart = StalaGetWartoscEx(enStaleFinansowe.KZMSloaMin)
                            Case 1
                                Wart = StalaGetWartoscEx(enStaleFinansowe.KZMSloaMax)
                            Case 2
                                Wart = 0
                        End Select
                        If StalaGetWartoscEx(enStaleFinansowe.UdzialKosztowDoPodstawyDlaAutorow) = 1 Then
                            ' When the constant equals 1, costs are capped at the taxable base
                            ' minus author income, floored at 0. With a base of 3000, author
                            ' income of 2900 and costs of 250, the result is 100.
                            Dim WartPodst As Decimal = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodstOpodatkowana) - ObliczonyGetWartosc(enSkladnikiTraktujJako.PrzychoduAutora)
                            If WartPodst < 0 Then WartPodst = 0
                            If Wart > WartPodst Then Wart = WartPodst
                        End If
                    End If
                End If

            Case enSkladnikiTraktujJako.KosztyAutorskie
                ' pptyp 0 starts from author income. pptyp 1 (or any other value) gives 0, which
                ' skips the contribution and limit steps below.
                Select Case ADONET.CorrectNull(SklDef("pptyp"), 0)
                    Case 0
                        Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PrzychoduAutora)
                    Case 1
                        Wart = 0
                End Select
                If Wart > 0 Then
                    Dim SkladkiZus As Decimal = 0
                    ' A local structZUS, separate from the shared PracZUS, is used so that the
                    ' author's contributions can be computed without changing the employee's main
                    ' ZUS results.
                    Dim ZusAutora As structZUS
                    ZusAutora.PodstawaEmerytalnoRentowa = Wart
                    ZusAutora.PodstawaChorobowa = Wart
                    ZusAutora.PodstawaWypadkowa = Wart
                    ' Once the yearly ZUS limit has been exceeded, pension and disability
                    ' contributions are no longer charged on author income. Sickness is always
                    ' charged, and accident, FP and FGSP never are.
                    If SprCzyPrzekroczonyZUS(False) Then
                        ZusAutora.PoliczEmerytalna = False
                        ZusAutora.PoliczRentowa = False
                    Else
                        ZusAutora.PoliczEmerytalna = True
                        ZusAutora.PoliczRentowa = True
                    End If
                    ZusAutora.PoliczChorobowa = True
                    ZusAutora.PoliczWypadkowa = False
                    ZusAutora.PoliczFP = False
                    ZusAutora.PoliczFGSP = False
                    PlaceLogic.ZusPolicz(Pracownik, _currentOkres, ZusAutora, 0, -1)
                    SkladkiZus = ZusAutora.SklEmerytUB + ZusAutora.SklRentUB + ZusAutora.SklChorobUB
                    If SkladkiZus < 0 Then SkladkiZus = 0
                    ' Costs are half of the income after the employee's own contributions. For
                    ' example, income 1000 with contributions of 137 gives (1000 - 137) × 0.5 =
                    ' 431.5. Negative contributions are treated as 0.
                    Wart = (Wart - SkladkiZus) * 0.5
                    ' The yearly limit is halved and compared with the author costs charged
                    ' earlier plus this one. Going over only shows a message, and the value is not
                    ' capped.
                    Dim LimitRoczny As Decimal = StalaGetWartoscEx(enStaleFinansowe.LimitKosztowAutorskich) / 2
                    Dim Przed As Decimal = ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.KosztyAutorskie, enSkladnikOkresySum.Podatkowe, 0, 0, False)
                    If Przed + Wart > LimitRoczny Then
                        MsgBox("UWAGA: podatnik przekroczył roczny limit kosztów autorskich", MsgBoxStyle.Information, "Koszty autorskie")
                    End If
                End If

            Case enSkladnikiTraktujJako.PodstawaOpodatkObnizona
                ' The taxable base minus KUprzywileje and KosztyAutorskie, floored at 0.
                ' KUprzywileje is subtracted only in the primary period.
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodstOpodatkowana)
                If _currentOkres.Podstawowy Then
                    ' Costs are subtracted without asking for owners, or when SprCzyLiczycKoszty
                    ' agrees. Otherwise the user decides, with No as the default button.
                    If Pracownik.Pracodawca = True OrElse SprCzyLiczycKoszty() Then
                        Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.KUprzywileje)
                    Else
                        If MsgBox("Program stwierdził, że 'koszty uzyskania przychodu' nie powinny być liczone." & vbCrLf & "Naliczać koszty ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.KUprzywileje)
                        Else
                            ' If the user refuses, KUprzywileje is saved as 0 and its recorded
                            ' value is set to 0, so later kinds that read it also see 0.
                            ZapiszSkladnik(PlaceLogic.PodajIdzTraktujJako(enSkladnikiTraktujJako.KUprzywileje), 0, 0)
                            TemporaryObliczoneChange(enSkladnikiTraktujJako.KUprzywileje, 0)
                        End If
                    End If
                End If
                ' Author costs are subtracted in every period, even where KUprzywileje was not.
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.KosztyAutorskie)
                If Wart < 0 Then Wart = 0
            Case enSkladnikiTraktujJako.PodstawaOpodatkObnizona20
                ' 20 and 20B use the same formula: the reduced base minus the employee's total ZUS
                ' contributions, floored at 0.
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodstawaOpodatkObnizona)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.ZusSumaMyPlatnicy)
                If Wart < 0 Then Wart = 0
            Case enSkladnikiTraktujJako.PodstawaOpodatkObnizona20B
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodstawaOpodatkObnizona)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.ZusSumaMyPlatnicy)
                If Wart < 0 Then Wart = 0
            Case enSkladnikiTraktujJako.PodstawaOpodatkObnizona20M3
                ' Passes the ZUS-reduced base to Ppodatek, and its result becomes this kind's
                ' value.
                Wart = Ppodatek(ObliczonyGetWartosc(enSkladnikiTraktujJako.PodstawaOpodatkObnizona20))
            Case enSkladnikiTraktujJako.PodOpodPomnDaneProg
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodstawaOpodatkObnizona20M3)
                ' Subtracts the deductible part of the health contribution
                ' (NadplaconaSklUbezpZdrow) from the tax figure, with a floor of 0.
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.NadplaconaSklUbezpZdrow)
                If Wart < 0 Then Wart = 0
            Case enSkladnikiTraktujJako.UbezpZdrow7
                ' WymagDoPodstawy9 acts as a cap for the period. If it is 0, this kind is 0.
                Dim Skladka9 As Decimal = ObliczonyGetWartosc(enSkladnikiTraktujJako.WymagDoPodstawy9)
                If Skladka9 <> 0 Then
                    Dim Nal9 = ObliczonyPopGetSuma(Pracownik.ID, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.UbezpZdrow7, enSkladnikOkresySum.Podatkowe, 0, 0, False)
                    Dim Skladka7 = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodOpodPomnDaneProg)
                    ' With a cap of 500, 450 already charged in earlier periods and 100 now, the
                    ' total of 550 exceeds the cap, so only 500 - 450 = 50 is charged.
                    If Nal9 + Skladka7 <= Skladka9 Then
                        Wart = Skladka7
                    Else
                        Wart = Skladka9 - Nal9
                        If Wart < 0 Then Wart = 0
                    End If
                Else
                    Wart = 0
                End If
            Case enSkladnikiTraktujJako.UbezpZdrow7M3
                ' Sums this month's earlier PodOpodPomnDaneProg values. If there are none, the
                ' current value is used as it is.
                Wart = ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.PodOpodPomnDaneProg, enSkladnikOkresySum.Miesieczne, 0, 0, False)
                If Wart = 0 Then
                    Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodOpodPomnDaneProg)
                Else
                    ' If there are earlier values, the month total including the current value is
                    ' rounded with the component's Zaokr setting, and the amounts already charged
                    ' under this kind this month are subtracted.
                    Wart += ObliczonyGetWartosc(enSkladnikiTraktujJako.PodOpodPomnDaneProg)
                    Wart = Formating.Zaokr(Wart, SklDef("Zaokr"))
                    Wart -= ObliczonyPopGetSumaWgUS(Pracownik.ID, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.UbezpZdrow7M3, enSkladnikOkresySum.Miesieczne, 0, 0, False)
                End If
                ' UbezpZdrow7 is subtracted last, with a floor of 0, so it has to be calculated
                ' before this kind.
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.UbezpZdrow7)
                If Wart < 0 Then Wart = 0

            Case enSkladnikiTraktujJako.ZaliczkaPoTerminie
                ' The advance chain: ZaliczkaPoTerminie copies gross pay, and ZaliczkaEnadeZaplaty
                ' subtracts ZUS and the two health kinds from it, floored at 0.
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PodBrutto)
            Case enSkladnikiTraktujJako.ZaliczkaEnadeZaplaty
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.ZaliczkaPoTerminie)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.ZusSumaMyPlatnicy)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.UbezpZdrow7M3)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.UbezpZdrowotneZAliment)
                If Wart < 0 Then Wart = 0
            Case enSkladnikiTraktujJako.ZaliczkaEnadeTerminie
                If Pracownik.Pracodawca = False Then
                    ' Owners leave this at 0. Others copy ZaliczkaEnadeZaplaty.
                    Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.ZaliczkaEnadeZaplaty)
                End If
            Case enSkladnikiTraktujJako.ZaliczkaDoZaplaty
                ' These two kinds return the raw pptyp or ppwartosc from the definition row,
                ' without any calculation.
                Wart = SklDef("pptyp")
            Case enSkladnikiTraktujJako.WymagDoPodstawy9
                Wart = SklDef("ppwartosc")
            Case enSkladnikiTraktujJako.SkladkaUbezpZdrowotnego
                ' Takes the charged health contribution from the shared PracZUS, floored at 0.
                Wart = PracZUS.SklZdrowNaliczona
                If Wart < 0 Then Wart = 0
            Case enSkladnikiTraktujJako.UbezpZdrowotneZAliment, enSkladnikiTraktujJako.NadplaconaSklUbezpZdrow
                ' ZusPolicz(3) runs only when PracZUS is marked as partially calculated. After
                ' that, both health kinds read their field from PracZUS.
                If PracZUS.Obliczony = enZusPoliczony.CzesciowoNaliczony Then ZusPolicz(3)
                Select Case Traktuj_jako
                    Case enSkladnikiTraktujJako.UbezpZdrowotneZAliment : Wart = PracZUS.SklZdrow
                    Case enSkladnikiTraktujJako.NadplaconaSklUbezpZdrow : Wart = PracZUS.SklZdrowOdliczana
                End Select
                If Wart < 0 Then Wart = 0
            Case enSkladnikiTraktujJako.ZusEmeryt, enSkladnikiTraktujJako.ZusRent,
                enSkladnikiTraktujJako.ZusChorob, enSkladnikiTraktujJako.ZusWyp, enSkladnikiTraktujJako.ZusPPE, enSkladnikiTraktujJako.ZusEmerytPL, enSkladnikiTraktujJako.ZusRentPL, enSkladnikiTraktujJako.ZusChorobPL,
                enSkladnikiTraktujJako.ZusWypPL, enSkladnikiTraktujJako.ZusEmerytPFRON, enSkladnikiTraktujJako.ZusRentPFRON, enSkladnikiTraktujJako.ZusChorobPFRON, enSkladnikiTraktujJako.ZusWypPFRON, enSkladnikiTraktujJako.ZusEmerytBP,
                enSkladnikiTraktujJako.ZusRentBP, enSkladnikiTraktujJako.ZusFP, enSkladnikiTraktujJako.ZusFGSP, enSkladnikiTraktujJako.ZusSumaMyPlatnicy
                ' ZusPolicz(1) runs only while PracZUS is still marked as not calculated. Later
                ' ZUS kinds in the same run just read the stored fields.
                If PracZUS.Obliczony = enZusPoliczony.Nie Then ZusPolicz(1)
                Select Case Traktuj_jako
                    Case enSkladnikiTraktujJako.ZusEmeryt : Wart = PracZUS.SklEmerytUB
                    Case enSkladnikiTraktujJako.ZusRent : Wart = PracZUS.SklRentUB
                    Case enSkladnikiTraktujJako.ZusChorob : Wart = PracZUS.SklChorobUB
                    Case enSkladnikiTraktujJako.ZusWyp : Wart = PracZUS.SklWypUB
                    Case enSkladnikiTraktujJako.ZusPPE : Wart = PracZUS.SklPPE
                    Case enSkladnikiTraktujJako.ZusEmerytPL : Wart = PracZUS.SklEmerytPL
                    Case enSkladnikiTraktujJako.ZusRentPL : Wart = PracZUS.SklRentPL
                    Case enSkladnikiTraktujJako.ZusChorobPL : Wart = PracZUS.SklChorobPL
                    Case enSkladnikiTraktujJako.ZusWypPL : Wart = PracZUS.SklWypPL
                    Case enSkladnikiTraktujJako.ZusEmerytPFRON : Wart = PracZUS.SklEmerytPFRON
                    Case enSkladnikiTraktujJako.ZusRentPFRON : Wart = PracZUS.SklRentPFRON
                    Case enSkladnikiTraktujJako.ZusChorobPFRON : Wart = PracZUS.SklChorobPFRON
                    Case enSkladnikiTraktujJako.ZusWypPFRON : Wart = PracZUS.SklWypPFRON
                    Case enSkladnikiTraktujJako.ZusEmerytBP : Wart = PracZUS.SklEmerytBP
                    Case enSkladnikiTraktujJako.ZusRentBP : Wart = PracZUS.SklRentBP
                    Case enSkladnikiTraktujJako.ZusFP : Wart = PracZUS.SklFP
                    Case enSkladnikiTraktujJako.ZusFGSP
                        ' Owners get 0 for FGSP regardless of what PracZUS holds.
                        If Pracownik.Pracodawca Then
                            Wart = 0
                        Else
                            Wart = PracZUS.SklFGSP
                        End If
                    Case enSkladnikiTraktujJako.ZusSumaMyPlatnicy : Wart = PracZUS.SklSumaUB
                End Select
            Case enSkladnikiTraktujJako.TerminowaZaliczka
                If _currentOkres.Podstawowy Then
                    ' The advance from PlaceLogic.GetZaliczka is taken only in the primary period.
                    Wart = PlaceLogic.GetZaliczka(Pracownik.ID, _currentOkres.Miesiac, _currentOkres.Rok)
                End If
            Case enSkladnikiTraktujJako.PotraceniePozyczkaKredytStala
                ' All three loan kinds call GetRataKredyt, with 0, 1 or 2 choosing the instalment
                ' variant. They apply only in the primary period.
                If _currentOkres.Podstawowy = True Then Wart = GetRataKredyt(0)
            Case enSkladnikiTraktujJako.PotraceniePozyczkaKredytMies
                If _currentOkres.Podstawowy = True Then Wart = GetRataKredyt(1)
            Case enSkladnikiTraktujJako.PotraceniePozyczkaKredytProcent
                If _currentOkres.Podstawowy = True Then Wart = GetRataKredyt(2)
            Case enSkladnikiTraktujJako.PrzelewNadplatyPodatku
                ' The tax refund and the tax top-up are taken from PlaceLogic only in the primary
                ' period.
                If _currentOkres.Podstawowy Then Wart = PlaceLogic.GetZwrotPodatku(Pracownik.ID, _currentOkres.Miesiac, _currentOkres.Rok)
            Case enSkladnikiTraktujJako.DoplataPodDochodowy
                If _currentOkres.Podstawowy Then Wart = PlaceLogic.GetDoplataPodatku(Pracownik.ID, _currentOkres.Miesiac, _currentOkres.Rok)
            Case enSkladnikiTraktujJako.PotrVyplataPodstawa2
                ' Net payout: DoplatyNetto minus ZUS, both health kinds and PotracaneBrutto, plus
                ' the tax refund and the tax top-up. All these kinds must already be recorded.
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.DoplatyNetto)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.ZusSumaMyPlatnicy)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.UbezpZdrow7M3)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.UbezpZdrowotneZAliment)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.PotracaneBrutto)
                Wart += ObliczonyGetWartosc(enSkladnikiTraktujJako.PrzelewNadplatyPodatku)
                Wart += ObliczonyGetWartosc(enSkladnikiTraktujJako.DoplataPodDochodowy)

                ' A negative payout is reported to the user and set to 0, so later kinds never see
                ' a negative payout.
                If Wart < 0 Then
                    MsgBox("Uwaga podczas obliczeń kwota 'Do wypłaty razem' uzyskała wartość poniżej 0." & vbCrLf & "Wyzerowano kwotę", MsgBoxStyle.Information, "Uwaga")
                    Wart = 0
                End If

            Case enSkladnikiTraktujJako.DoWyplatyBank
                ' The bank part of the payout. pptyp 0 gives none, 1 gives the whole payout, 2
                ' gives a fixed amount from ppwartosc, and 3 gives ppwartosc as a factor, so 0.4 ×
                ' 2000 gives 800.
                Select Case ADONET.CorrectNull(SklDef("pptyp"), 0)
                    Case 0
                        Wart = 0
                    Case 1
                        Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PotrVyplataPodstawa2)
                    Case 2
                        Wart = ADONET.CorrectNull(SklDef("ppwartosc"), 0)
                    Case 3
                        Wart = ADONET.CorrectNull(SklDef("ppwartosc"), 0) * ObliczonyGetWartosc(enSkladnikiTraktujJako.PotrVyplataPodstawa2)
                End Select
            Case enSkladnikiTraktujJako.PotrVyplataPodstawa1
                ' The cash remainder is the payout minus the bank part. A fixed bank amount of
                ' 2500 against a payout of 2000 would give -500, which triggers the message and is
                ' set to 0.
                Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.PotrVyplataPodstawa2)
                Wart -= ObliczonyGetWartosc(enSkladnikiTraktujJako.DoWyplatyBank)
                If Wart < 0 Then
                    MsgBox("Uwaga podczas obliczeń kwota 'Do wypłaty' uzyskała wartość poniżej 0." & vbCrLf & "Wyzerowano kwotę", MsgBoxStyle.Information, "Uwaga")
                    Wart = 0
                End If
            Case enSkladnikiTraktujJako.WymiarEtatu
                Wart = Pracownik.WymiarEtatu
            Case enSkladnikiTraktujJako.NiewykorTypEkwiwal
                ' The hours suggested to the user are the remaining leave (Pozostalo) for the
                ' current year.
                Dim UrlopDni = CzasPracyLogic.UrlopyGetDni(Pracownik.ID, _currentOkres.Rok)
                Dim ekwiwW_godz = UrlopDni.Pozostalo

                Dim ekwiwW_wpis As String = InputBox("Liczba godzin niewykorzystanego urlopu:", "Ekwiwalent za urlop", ekwiwW_godz)
                ' An empty answer, which is also what InputBox returns on Cancel, keeps the
                ' suggested number of hours.
                If ekwiwW_wpis <> "" Then ekwiwW_godz = ekwiwW_wpis
                ' Each constant equal to 1 switches on its option. PodstawaEkwiwalentu 0 selects
                ' monthly amounts, and any other value selects the latest payments.
                Dim pomniejszPodstawuZUSzaWyplate As Boolean = IIf(StalaGetWartoscEx(enStaleFinansowe.EkwiwalentPomniejszenieZUS) = 1, True, False)
                Dim pomniejszPodstawuPodatkowazaZUS As Boolean = IIf(StalaGetWartoscEx(enStaleFinansowe.EkwiwalentPomniejszenieUS) = 1, True, False)
                Dim logikaPodstawyEkwiwW As enSkladnikiWedlugTypu = IIf(StalaGetWartoscEx(enStaleFinansowe.PodstawaEkwiwalentu) = 0, enSkladnikiWedlugTypu.EkwiwW_granatMiesieczne, enSkladnikiWedlugTypu.EkwiwW_ostatnieWyplaty)
                Dim CzyUwzglednicKalendarzBiezacyPrzyLiczeniuL_dniLiczbaWyplat As Boolean = IIf(StalaGetWartoscEx(enStaleFinansowe.UwzglKalLiczbaMiesiecy) = 1, True, False)

                Wart = PlaceLogic.GetEkwiwalentZaUrlop(Pracownik.ID,
                                                                                  _currentOkres,
                                                                                  ekwiwW_godz,
                                                                                  pomniejszPodstawuZUSzaWyplate,
                                                                                  pomniejszPodstawuPodatkowazaZUS,
                                                                                  logikaPodstawyEkwiwW,
                                                                                  CzyUwzglednicKalendarzBiezacyPrzyLiczeniuL_dniLiczbaWyplat,
                                                                                  [Global].SystemGodzinowy)

            Case enSkladnikiTraktujJako.PodstAlimentow
                ' Sums PodstDo13 over the Od_Wypracowane range and multiplies it by the row's
                ' WARTOSC factor. A null factor makes the result 0.
                Wart = ObliczonyPopGetSumaWgOblicz(Pracownik.ID, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.PodstDo13, enSkladnikOkresySum.Od_Wypracowane, 0, 0, False)
                Dim SPodst As Decimal = ADONET.CorrectNull(SklDef("WARTOSC"), 0)
                Wart = Wart * SPodst
            Case enSkladnikiTraktujJako.DziecPracPodstDoWiek
                ' The same formula, but over the Od_WypracowaneRok range.
                Wart = ObliczonyPopGetSumaWgOblicz(Pracownik.ID, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.PodstDo13, enSkladnikOkresySum.Od_WypracowaneRok, 0, 0, False)
                Dim SPodst As Decimal = ADONET.CorrectNull(SklDef("WARTOSC"), 0)
                Wart = Wart * SPodst
            Case enSkladnikiTraktujJako.DziecPracujOd4111Wielkosc
                ' Only employees with the funduszEP field set get SrPodstawaZUS times the
                ' percentage constant. Everyone else gets 0.
                If Pracownik.Field("funduszEP", False) = True Then
                    Wart = ObliczonyGetWartosc(enSkladnikiTraktujJako.SrPodstawaZUS) * StalaGetWartoscEx(enStaleFinansowe.DziecPracOd4111WielkoscPowyzejProc)
                Else
                    Wart = 0
                End If
            Case enSkladnikiTraktujJako.AutomatyczneRRTermin
                Wart = 1
            Case Else
                ' An unhandled kind only shows a message. Wart stays 0 and is still rounded and
                ' recorded below.
                MsgBox("Błąd obliczenie niezdefiniowanego systemowego:" & Traktuj_jako & " [" & Skladnik.Nazwa & "]")
        End Select
        Skladnik.Wartosc = Wart
        ' If no unreduced value was set, the final value is used, so both fields start equal.
        If WartNieZmniejszona = -1 Then WartNieZmniejszona = Wart
        Skladnik.WartoscNieZmniejszona = WartNieZmniejszona

        ' Rounding uses the Zaokr setting of the component. WartoscNieZmniejszona is not rounded.
        Skladnik.Wartosc = Formating.Zaokr(Skladnik.Wartosc, SklDef("Zaokr"))
        ' Deduction components store both values negated, so a calculated 100 becomes -100 after
        ' rounding.
        If SklDef("POTRACENIE") = True Then
            Skladnik.Wartosc = -CDec(Skladnik.Wartosc)
            Skladnik.WartoscNieZmniejszona = -CDec(Skladnik.WartoscNieZmniejszona)
        End If

        ' Components marked kontrola with a non-zero value are offered to the user for correction.
        ' When the dialog returns True, Wart becomes the final value directly, without the
        ' rounding and sign change above, and WartoscNieZmniejszona is left unchanged.
        If SklDef("kontrola") AndAlso Skladnik.Wartosc <> 0 Then
            If Utility.MyInputBox("Składnik: " & Skladnik.Nazwa, Wart, Skladnik.Wartosc, "Możesz skorygować wartość składnika") Then
                Skladnik.Wartosc = Wart
            End If
        End If
        ' Records the final value under its kind, where later cases in this Sub read results of
        ' other kinds through ObliczonyGetWartosc.
        TemporaryObliczoneAdd(Traktuj_jako, Skladnik.Wartosc, Skladnik.Nazwa)
    End Sub

#End Region

End Class
