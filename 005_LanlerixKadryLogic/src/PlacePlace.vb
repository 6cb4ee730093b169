' Computes one employee's ZUS contributions for a pay period in stages chosen by Etap, writing
' bases, contribution amounts and a stage marker into the structZUS the caller passes by
' reference. Stages 0 and 1 derive the pension, disability, sickness, accident, FP and FGSP
' contributions from rate constants for the payout month and from the employee's per-insurance
' split flags. Stage 1 also first adds to each base the amounts already computed this month. Any
' stage above 0 subtracts contributions already charged this month, so only the difference is
' produced. Stage 2 computes health contributions from a base reduced by SklSumaUB, which stage 0
' or 1 fills, and stage 3 caps them at the tax passed in Podatek, so each stage builds on the
' fields the previous one left in Zus.
Imports Lanlerix.Common

Partial Public Class Place
    Inherits BaseLogic

    ''' <summary>
    ''' Zus is both input and output: the caller seeds the bases and the Policz flags, and later
    ''' stages read fields earlier stages set. Podatek is read only in stage 3, and an Etap outside
    ''' 0 to 3 matches no case and leaves Zus untouched.
    ''' </summary>
    Public Sub ZusPolicz(ByVal Pracownik As Kadry.cPracownik, ByVal Okres As structOkres, ByRef Zus As structZUS, ByVal Etap As Integer, Optional ByVal Podatek As Decimal = -1)
        ' Rate constants are looked up once for the first day of the payout month, so stages 0 to
        ' 2 use that month's table whatever the payout day is.
        Dim ht As Hashtable = StaleFinansoweGetHT(False, DateSerial(Okres.WyplataRok, Okres.WyplataMiesiac, 1))
        ' Contract amounts already computed for this employee in the current month; the ZUS values
        ' taken from it are added to bases or subtracted from contributions below, so a repeated
        ' calculation charges only what remains.
        Dim UZObliczPop As structUmowaZlecenieWynagrodzenie = UZObliczoneGetPop(Pracownik.ID, Okres, enSkladnikiWedlugTypu.ZUS, enSkladnikOkresySum.AktualnyMies)
        ' Stages 0 and 1 share the contribution code; they differ only in the base top-up block
        ' run for stage 1 and in the "If Etap > 0" subtractions of amounts already charged.
        Select Case Etap
            Case 0, 1
                If Etap = 1 Then
                    ' A base that arrives as zero switches its contributions off instead of being
                    ' topped up, so amounts computed earlier this month never revive a
                    ' contribution the caller left at zero. Example: a base of 2000 with 500
                    ' already computed this month becomes 2500.
                    If Zus.PodstawaEmerytalnoRentowa > 0 Then
                        ' The filter selects items computed earlier in the current month whose
                        ' treat-as type is the pension and disability base.
                        Zus.PodstawaEmerytalnoRentowa += ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusPodstEmerytRent, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Zus.PodstawaEmerytalnoRentowa += UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstEmerytRent, UZObliczPop)
                    Else
                        ' Pension and disability share PodstawaEmerytalnoRentowa, so both are
                        ' switched off together.
                        Zus.PoliczEmerytalna = False
                        Zus.PoliczRentowa = False
                    End If
                    If Zus.PodstawaChorobowa > 0 Then
                        Zus.PodstawaChorobowa += ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusPodstChorob, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Zus.PodstawaChorobowa += UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstChorob, UZObliczPop)
                        ' For periods before the cut-off year the combined sickness-and-accident
                        ' items are added here and again to the accident base below, so the same
                        ' amount feeds both bases.
                        If Okres.Rok < 2014 Then
                            Zus.PodstawaChorobowa += ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusPodstChorobWyp, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            Zus.PodstawaChorobowa += UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstChorobWyp, UZObliczPop)
                        End If
                    Else
                        Zus.PoliczChorobowa = False
                    End If
                    If Zus.PodstawaWypadkowa > 0 Then
                        Zus.PodstawaWypadkowa += ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusPodstWyp, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Zus.PodstawaWypadkowa += UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstWyp, UZObliczPop)
                        If Okres.Rok < 2014 Then
                            Zus.PodstawaWypadkowa += ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusPodstChorobWyp, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            Zus.PodstawaWypadkowa += UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstChorobWyp, UZObliczPop)
                        End If
                    Else
                        Zus.PoliczWypadkowa = False
                    End If
                    ' FP and FGSP share one base, so a zero base disables both.
                    If Zus.PodstawaFPiFGSP > 0 Then
                        Zus.PodstawaFPiFGSP += ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusPodstFPiFGSP, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Zus.PodstawaFPiFGSP += UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstFPiFGSP, UZObliczPop)
                    Else
                        Zus.PoliczFP = False
                        Zus.PoliczFGSP = False
                    End If

                    ' The PPE deduction is taken from the accident base times the employee's
                    ' ZUS_PPE value (0 when absent), rounded to 0.01, and then removed from the
                    ' pension base. Example: accident base 5000 and ZUS_PPE 0.03 give 150.00, so a
                    ' pension base of 5000 drops to 4850. The pension base is floored at zero.
                    Dim EmerytalnaPPE As Decimal = Formating.Zaokr(CDec(Zus.PodstawaWypadkowa * Pracownik("ZUS_PPE", 0)), 0.01D)
                    If EmerytalnaPPE > 0 Then
                        Zus.PodstawaEmerytalnoRentowa -= EmerytalnaPPE
                        If Zus.PodstawaEmerytalnoRentowa < 0 Then Zus.PodstawaEmerytalnoRentowa = 0
                    End If
                End If

                ' A missing constant defaults to 0, which yields a zero contribution for that
                ' insurance rather than an error.
                Dim StalaEmerytalnaProcentPracodawcy As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_emerytalne_procent, ht, 0)
                Dim StalaRentowaProcentPracodawcy As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_rentowe_procent, ht, 0)
                Dim StalaChorobowaProcentPracodawcy As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_chorobowe_procent, ht, 0)
                Dim StalaWypadkowaProcentPracodawcy As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_wypadkowe_procent, ht, 0)
                Dim StalaFPProcentPracodawcy As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_fundusz_pracy_procent, ht, 0)
                Dim StalaFGSPProcentPracodawcy As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_fundusz_gsp_procent, ht, 0)

                ' SklPPE is computed in both stages from the sickness base, unlike the stage-1
                ' deduction above, and is later counted in SklSumaUB.
                Zus.SklPPE = Formating.Zaokr(CDec(Zus.PodstawaChorobowa * Pracownik("ZUS_PPE", 0)), 0.01D)

                If Zus.PoliczEmerytalna Then
                    ' UbezpSpol_EMER_F decides who carries the pension contribution. 0 splits the
                    ' rate in half between UB and PL, 1 splits it between BP and PFRON, and 2, 3
                    ' and 4 charge the full rate to PL, UB or BP. Any other value computes
                    ' nothing. Example: base 4000 and a rate of 0.1952 give 390.40 to each side in
                    ' case 0.
                    Select Case CInt(Pracownik("UbezpSpol_EMER_F", 0))
                        Case 0
                            Zus.SklEmerytUB = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * (StalaEmerytalnaProcentPracodawcy / 2))
                            ' From stage 1 on, amounts already charged this month are subtracted
                            ' so the field holds only what is still due. Nothing floors it, so it
                            ' goes negative if more was charged earlier.
                            If Etap > 0 Then Zus.SklEmerytUB -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklEmerytUB, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklEmerytUB -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklEmerytUB, UZObliczPop)

                            Zus.SklEmerytPL = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * (StalaEmerytalnaProcentPracodawcy / 2))
                            If Etap > 0 Then Zus.SklEmerytPL -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklEmerytPL, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklEmerytPL -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklEmerytPL, UZObliczPop)
                        Case 1
                            Zus.SklEmerytBP = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * (StalaEmerytalnaProcentPracodawcy / 2))
                            ' The BP and PFRON fields, and PL in case 2, subtract only amounts
                            ' charged under regular items; contract amounts are subtracted only
                            ' for UB and the split PL.
                            If Etap > 0 Then Zus.SklEmerytBP -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklEmerytBP, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)

                            Zus.SklEmerytPFRON = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * (StalaEmerytalnaProcentPracodawcy / 2))
                            If Etap > 0 Then Zus.SklEmerytPFRON -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklEmerytPFRON, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Case 2
                            Zus.SklEmerytPL = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * StalaEmerytalnaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklEmerytPL -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklEmerytPL, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Case 3
                            Zus.SklEmerytUB = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * StalaEmerytalnaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklEmerytUB -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklEmerytUB, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklEmerytUB -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklEmerytUB, UZObliczPop)
                        Case 4
                            Zus.SklEmerytBP = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * StalaEmerytalnaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklEmerytBP -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklEmerytBP, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                    End Select
                End If

                If Zus.PoliczRentowa Then
                    Dim RentowaProcent As Decimal = 0
                    Dim RentowaProcentPracownika As Decimal = 0

                    ' Split flags 0 and 1 use these fixed rate pairs instead of the constants
                    ' table. The first branch tests ZusRok and ZusMiesiac, but the second tests
                    ' WyplataRok, so the ZUS year and the payout year decide different branches.
                    ' Example: in the first branch a base of 4000 gives 60.00 and 260.00 in case
                    ' 0.
                    If (Okres.ZusRok > 2012) Or (Okres.ZusRok > 2011 And Okres.ZusMiesiac > 1) Then
                        RentowaProcent = 0.015D
                        RentowaProcentPracownika = 0.065D
                    ElseIf Okres.WyplataRok > 2007 Then
                        RentowaProcent = 0.015D
                        RentowaProcentPracownika = 0.045D
                    Else
                        RentowaProcent = 0.035D
                        RentowaProcentPracownika = 0.065D
                    End If

                    ' Cases 0 and 1 charge RentowaProcent to UB and the second rate to PL or BP.
                    ' Cases 2 to 4 charge the table constant in full to PL, UB or BP. Other values
                    ' compute nothing.
                    Select Case CInt(Pracownik("UbezpSpol_RENT_F", 0))
                        Case 0
                            Zus.SklRentUB = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * RentowaProcent)
                            If Etap > 0 Then Zus.SklRentUB -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklRentUB, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklRentUB -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklRentUB, UZObliczPop)

                            Zus.SklRentPL = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * RentowaProcentPracownika)
                            If Etap > 0 Then Zus.SklRentPL -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklRentPL, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklRentPL -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklRentPL, UZObliczPop)
                        Case 1
                            Zus.SklRentUB = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * RentowaProcent)
                            If Etap > 0 Then Zus.SklRentUB -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklRentUB, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklRentUB -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklRentUB, UZObliczPop)

                            Zus.SklRentBP = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * RentowaProcentPracownika)
                            If Etap > 0 Then Zus.SklRentBP -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklRentBP, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Case 2
                            Zus.SklRentPL = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * StalaRentowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklRentPL -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklRentPL, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Case 3
                            Zus.SklRentUB = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * StalaRentowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklRentUB -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklRentUB, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklRentUB -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklRentUB, UZObliczPop)
                        Case 4
                            Zus.SklRentBP = ZusZaokrSpec(Zus.PodstawaEmerytalnoRentowa * StalaRentowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklRentBP -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklRentBP, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                    End Select
                End If

                If Zus.PoliczChorobowa Then
                    ' Flags 0, 1 and 2 send the whole sickness contribution to UB, PFRON or PL;
                    ' other values compute nothing.
                    Select Case CInt(Pracownik("UbezpSpol_CHOR_F", 0))
                        Case 0
                            Zus.SklChorobUB = ZusZaokrSpec(Zus.PodstawaChorobowa * StalaChorobowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklChorobUB -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklChorobUB, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklChorobUB -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklChorobUB, UZObliczPop)
                        Case 1
                            Zus.SklChorobPFRON = ZusZaokrSpec(Zus.PodstawaChorobowa * StalaChorobowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklChorobPFRON -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklChorobPFRON, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        Case 2
                            Zus.SklChorobPL = ZusZaokrSpec(Zus.PodstawaChorobowa * StalaChorobowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklChorobPL -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklChorobPL, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                    End Select

                    ' For contract work with KodUbezpieczenia2 of "04", the UB sickness
                    ' contribution is capped at 2.5 times the previous quarter's average monthly
                    ' wage constant times the sickness rate. The cap applies after the stage-1
                    ' subtraction, so it limits the remaining amount rather than the month's
                    ' total.
                    If Zus.UmowaZlecenie Then
                        If Pracownik.KodUbezpieczenia2 = "04" Then
                            Dim DataWyplaty As Date = DateSerial(Okres.WyplataRok, Okres.WyplataMiesiac, Okres.WyplataDzien)
                            ' This constant is looked up by the exact payout date rather than from
                            ' ht, and a missing or zero value skips the cap.
                            Dim PrzecietneMiesieczneWynagrodzenieWPoprzednimKwartale As Decimal = StalaFinansowaGet(enStaleFinansowe.PrzecietneMiesieczneWynagrodzeniewPoprzednimKwartale, DataWyplaty, False)
                            If PrzecietneMiesieczneWynagrodzenieWPoprzednimKwartale > 0 Then
                                ' Example: a constant of 6000 and a rate of 0.0245 give 2.5 × 6000
                                ' × 0.0245 = 367.50.
                                Dim NajwyzszaMoznaNaliczycSkladkeNaChorUB As Decimal = ZusZaokrSpec(2.5 * PrzecietneMiesieczneWynagrodzenieWPoprzednimKwartale * StalaChorobowaProcentPracodawcy)
                                If Zus.SklChorobUB > NajwyzszaMoznaNaliczycSkladkeNaChorUB Then Zus.SklChorobUB = NajwyzszaMoznaNaliczycSkladkeNaChorUB
                            End If
                        End If
                    End If
                End If

                If Zus.PoliczWypadkowa Then
                    ' Flags 0, 1 and 2 send the accident contribution to PL, PFRON or UB, an order
                    ' that differs from the other insurances.
                    Select Case CInt(Pracownik("UbezpSpol_WYPAD_F", 0))
                        Case 0
                            Zus.SklWypPL = ZusZaokrSpec(Zus.PodstawaWypadkowa * StalaWypadkowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklWypPL -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklWypPL, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklWypPL -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklWypPL, UZObliczPop)
                        Case 1
                            Zus.SklWypPFRON = ZusZaokrSpec(Zus.PodstawaWypadkowa * StalaWypadkowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklWypPFRON -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklWypPFRON, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklWypPFRON -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklWypPFRON, UZObliczPop)
                        Case 2
                            Zus.SklWypUB = ZusZaokrSpec(Zus.PodstawaWypadkowa * StalaWypadkowaProcentPracodawcy)
                            If Etap > 0 Then Zus.SklWypUB -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklWypUB, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                            If Etap > 0 Then Zus.SklWypUB -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklWypUB, UZObliczPop)
                    End Select
                End If

                ' FP and FGSP are charged unless the age exemption below clears this flag.
                Dim LiczFP_FGSP As Boolean = True
                ' Any exception in this block, such as a birth date CDate cannot convert, is
                ' swallowed and leaves the flag True, so a failure still charges FP and FGSP.
                Try
                    ' The age check runs only when this constant is present and 0; a missing
                    ' constant returns -1 and keeps both contributions.
                    If StalaFinansowaGet(enStaleFinansowe.LiczSkladkiFPFPGS5560lat, ht, -1) = 0 Then
                        Dim DataGraniczna As Date
                        ' The second constant picks the boundary: 0 uses the payout day itself,
                        ' and any other value, including -1 for a missing constant, uses the first
                        ' of the payout month.
                        If StalaFinansowaGet(enStaleFinansowe.LiczSkladkiFPFPGS5560latOdNastMies, ht, -1) = 0 Then
                            DataGraniczna = DateSerial(Okres.WyplataRok, Okres.WyplataMiesiac, Okres.WyplataDzien)
                        Else
                            DataGraniczna = DateSerial(Okres.WyplataRok, Okres.WyplataMiesiac, 1)
                        End If
                        ' Men from 60 and women from 55 are exempt once that birthday falls
                        ' strictly before the boundary. Example: a man whose 60th birthday is the
                        ' 10th of the payout month is exempt with a payout on the 25th, but with
                        ' the first-of-month boundary the 10th is not earlier, so he is still
                        ' charged. Other PlecSymbol values are never exempt.
                        Select Case Pracownik.PlecSymbol
                            Case "M"
                                If CDate(Pracownik.DataUrodzenia).AddYears(60) < DataGraniczna Then LiczFP_FGSP = False
                            Case "K"
                                If CDate(Pracownik.DataUrodzenia).AddYears(55) < DataGraniczna Then LiczFP_FGSP = False
                        End Select
                    End If
                Catch
                End Try

                If LiczFP_FGSP Then
                    If Zus.PoliczFP Then
                        ' The FP base is reduced by the computed value fetched for this period
                        ' under key 78 by TraktujJako before the rate is applied. FGSP below uses
                        ' the full shared base.
                        Zus.SklFP = ZusZaokrSpec((Zus.PodstawaFPiFGSP - ObliczonyGetWartosc(Pracownik.ID, Okres.ID, 78, enSkladnikWg.TraktujJako)) * StalaFPProcentPracodawcy)
                        If Etap > 0 Then Zus.SklFP -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklFP, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        If Etap > 0 Then Zus.SklFP -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklFP, UZObliczPop)
                    End If
                    If Zus.PoliczFGSP Then
                        Zus.SklFGSP = ZusZaokrSpec(Zus.PodstawaFPiFGSP * StalaFGSPProcentPracodawcy)
                        If Etap > 0 Then Zus.SklFGSP -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklFGSP, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                        If Etap > 0 Then Zus.SklFGSP -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklFGSP, UZObliczPop)
                    End If
                End If

                ' Every contribution field is rounded to 0.01 after ZusZaokrSpec. This includes
                ' fields this call did not set, such as SklRentPFRON, which keeps whatever the
                ' caller stored.
                Zus.SklChorobPFRON = Formating.Zaokr(Zus.SklChorobPFRON, 0.01D)
                Zus.SklChorobPL = Formating.Zaokr(Zus.SklChorobPL, 0.01D)
                Zus.SklChorobUB = Formating.Zaokr(Zus.SklChorobUB, 0.01D)
                Zus.SklEmerytBP = Formating.Zaokr(Zus.SklEmerytBP, 0.01D)
                Zus.SklEmerytPFRON = Formating.Zaokr(Zus.SklEmerytPFRON, 0.01D)
                Zus.SklEmerytPL = Formating.Zaokr(Zus.SklEmerytPL, 0.01D)
                Zus.SklEmerytUB = Formating.Zaokr(Zus.SklEmerytUB, 0.01D)
                Zus.SklFGSP = Formating.Zaokr(Zus.SklFGSP, 0.01D)
                Zus.SklFP = Formating.Zaokr(Zus.SklFP, 0.01D)
                Zus.SklPPE = Formating.Zaokr(Zus.SklPPE, 0.01D)
                Zus.SklRentBP = Formating.Zaokr(Zus.SklRentBP, 0.01D)
                Zus.SklRentPFRON = Formating.Zaokr(Zus.SklRentPFRON, 0.01D)
                Zus.SklRentPL = Formating.Zaokr(Zus.SklRentPL, 0.01D)
                Zus.SklRentUB = Formating.Zaokr(Zus.SklRentUB, 0.01D)
                Zus.SklWypPFRON = Formating.Zaokr(Zus.SklWypPFRON, 0.01D)
                Zus.SklWypPL = Formating.Zaokr(Zus.SklWypPL, 0.01D)
                Zus.SklWypUB = Formating.Zaokr(Zus.SklWypUB, 0.01D)

                ' SklSumaUB totals the UB parts, PPE, and the pension and sickness PFRON parts;
                ' the BP parts and SklWypPFRON are left out. Stage 2 subtracts this total from the
                ' health base, so it must be current before stage 2 runs.
                Zus.SklSumaUB = Zus.SklEmerytUB + Zus.SklRentUB + Zus.SklChorobUB + Zus.SklWypUB + Zus.SklPPE
                Zus.SklSumaUB += Zus.SklEmerytPFRON + Zus.SklChorobPFRON

                ' Stages 0 and 1 set the same marker.
                Zus.Obliczony = enZusPoliczony.Etap1_skladki
            Case 2
                ' The second rate applies only to SklZdrowOdliczana; SklZdrow and
                ' SklZdrowNaliczona both use the first.
                Dim ProcentPracownika As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_zdrowotne_procent, ht, 0)
                Dim ProcentOdliczany As Decimal = StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_zdrowotne_procent_2, ht, 0)

                ' The health base amounts already computed this month, from regular items and from
                ' contracts, are added only for this calculation and removed again at the end of
                ' the stage.
                Dim PodstZdrowotnaAngaz As Decimal = ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusPodstZdrow, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                Zus.PodstawaZdrowotna += PodstZdrowotnaAngaz
                Dim PodstZdrowotnaUZ As Decimal = UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstZdrow, UZObliczPop)
                Zus.PodstawaZdrowotna += PodstZdrowotnaUZ
                ' Only for entries that are not the employer. This subtraction remains after the
                ' stage, so stage 2 must run once per Zus value to keep the base right.
                If Not Pracownik.Pracodawca Then Zus.PodstawaZdrowotna -= Zus.SklSumaUB

                ' Unlike stages 0 and 1, amounts already charged this month are always subtracted
                ' here. Example: a base of 3500 at 0.09 gives 315.00, and at 0.0775 gives 271.25,
                ' each less what was already charged.
                If Zus.PoliczZdrowotna Then
                    Zus.SklZdrowNaliczona = ZusZaokrSpec(Zus.PodstawaZdrowotna * ProcentPracownika)
                    Zus.SklZdrowNaliczona -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklZdrowNaliczona, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                    Zus.SklZdrowNaliczona -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrowNaliczona, UZObliczPop)

                    Zus.SklZdrow = ZusZaokrSpec(Zus.PodstawaZdrowotna * ProcentPracownika)
                    Zus.SklZdrow -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklZdrow, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                    Zus.SklZdrow -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrow, UZObliczPop)

                    Zus.SklZdrowOdliczana = ZusZaokrSpec(Zus.PodstawaZdrowotna * ProcentOdliczany)
                    Zus.SklZdrowOdliczana -= ObliczonyPopGetSuma(Pracownik.ID, Okres, "placeskladniki.traktuj_jako=" & enSkladnikiTraktujJako.ZusSklZdrowOdliczana, enSkladnikOkresySum.AktualnyMies, 0, 0, False, enSkladnikiWedlugTypu.ZUS, True, 0, Nothing, False)
                    Zus.SklZdrowOdliczana -= UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrowOdliczana, UZObliczPop)

                    ' Rounding happens only inside this If, so with PoliczZdrowotna False the
                    ' three fields keep their earlier values.
                    Zus.SklZdrow = Formating.Zaokr(Zus.SklZdrow, 0.01D)
                    Zus.SklZdrowNaliczona = Formating.Zaokr(Zus.SklZdrowNaliczona, 0.01D)
                    Zus.SklZdrowOdliczana = Formating.Zaokr(Zus.SklZdrowOdliczana, 0.01D)
                End If

                Zus.PodstawaZdrowotna -= PodstZdrowotnaAngaz
                Zus.PodstawaZdrowotna -= PodstZdrowotnaUZ

                Zus.Obliczony = enZusPoliczony.Etap2_zdrowotnePodstawa
            Case 3
                ' Stage 3 only caps the SklZdrow and SklZdrowOdliczana values left by stage 2. It
                ' needs the actual tax in Podatek, because the default of -1 would replace any
                ' non-negative contribution with -1.
                If Zus.PoliczZdrowotna Then
                    If Not Pracownik.Pracodawca Then
                        'Do podatku nie mozna spuscic skladki zdrow wieksze niz sam podatek
                        If Zus.SklZdrow > Podatek Then Zus.SklZdrow = Podatek
                        If Zus.SklZdrowOdliczana > Podatek Then Zus.SklZdrowOdliczana = Podatek
                    End If
                End If
                ' The marker is set even when nothing was capped, for example for an employer
                ' entry or with PoliczZdrowotna False.
                Zus.Obliczony = enZusPoliczony.Etap3_zdrowotneSkladki
        End Select
    End Sub

End Class
