' Builds the per-person RCA blocks of a ZUS XML declaration through the shared Writer, using
' payroll amounts for the month held in privRok and privMies and civil-contract amounts held in
' UZkwoty. Fill_RCA_Prac reads the prefix of the person's insurance code and the presence of ZUS
' bases or benefits, then decides whether to write a normal block, a zero block, or extra blocks
' for title codes 1240 and 1211. Every block goes through FillB_RCA_Sekcja. FillB_RCA_Sekcja opens
' the section and writes the identity data. FullB_RCA_begin then opens element B, and FillB_RCA or
' FillB_RCA_Zerowe finishes B and writes C, plus D in the normal path. Element nesting depends on
' this call order, because B is opened in one method and closed in another.
Imports System.Xml
Imports Lanlerix.Common.Formating

Partial Public Class ZUSXML
    Inherits BaseLogic

#Region "RCA"

#Region "wypełnianie"

    ''' <summary>
    ''' Returns True when nothing was written for the person and False as soon as any block was
    ''' written, since every FillB_RCA_Sekcja call here and in the two helpers is followed by fOK =
    ''' False. Code prefixes not listed below write nothing in the Select, but the 1211 check at the
    ''' end still runs for them.
    ''' </summary>
    Private Function Fill_RCA_Prac(ByVal PracID As Int64) As Boolean
        Dim fRet As Boolean
        Dim fOK As Boolean


        Dim Prac As New Kadry.cPracownik(PracID)

        fOK = True
        ' This recalculation runs before any SprSaPodstawyZUS call, because that check reads the
        ' shared UZkwoty without filtering by PracID.
        ObliczUmowyZlecenia(PracID) 'przeliczenie umów zleceń w celu sprawdzenia czy wystąpił wymóg wystawienia RCA
        Dim KodZus As String
        KodZus = Prac.KodUbezpieczenia
        ' The length is checked on the trimmed code, so a code like "01" shows the message and
        ' skips the whole Select; the 1211 check below still runs.
        If KodZus.Trim.Length < 6 Then
            MsgBox("Brak prawidłowego kodu ZUS dla: " + Prac.Name, MsgBoxStyle.Information, " Generowanie RCA")
        Else
            ' The first two characters choose the branch; branches "22" and "12" then look at the
            ' first four.
            Select Case KodZus.Substring(0, 2)

                Case "02", "03", "30", "50" 'Wypełnianie za zolnierzy niezawodowych
                    ' In this branch the health base counts towards "bases present", and there is
                    ' no zero-block fallback.
                    If SprSaPodstawyZUS(PracID, Place.enOkresTyp.PlaceIUmowy) OrElse SprSaZasilki(PracID, Place.enOkresTyp.PlaceIUmowy) Then 'RCA normalny       
                        FillB_RCA_Sekcja(Prac)
                        fOK = False
                    End If
                    If Not Spr1240_dodatkowe(Prac) Then
                        fOK = False
                    End If

                Case "22"

                    ' Only 2241 and 2242 are handled, so any other 22xx code writes no block in
                    ' this Select.
                    Select Case KodZus.Substring(0, 4)
                        Case "2241", "2242" 'uczniowie i studenci
                            ' This replaces the earlier recalculation with one limited to
                            ' contracts subject to ZUS, so the check below sees only those
                            ' amounts.
                            ObliczUmowyZleceniaTylkoPodlegZUS(PracID)
                            ' Passing False leaves the health base out, so a person whose only
                            ' base is health insurance falls through to the zero-block test.
                            If SprSaPodstawyZUS(PracID, Place.enOkresTyp.PlaceIUmowy, False) OrElse _
                                    SprSaZasilki(PracID, Place.enOkresTyp.PlaceIUmowy) Then
                                FillB_RCA_Sekcja(Prac)
                                fOK = False
                            ElseIf SprPodleganieZUS(Prac) AndAlso SprRcaZerowe04(PracID) Then
                                FillB_RCA_Sekcja(Prac, True)
                                fOK = False
                            End If

                            If Not Spr1240_dodatkowe(Prac) Then
                                fOK = False
                            End If

                    End Select

                ' Same rules as 2241/2242, but it uses the contract amounts from the full
                ' recalculation above.
                Case "04" 'Kontraktowy
                    If SprSaPodstawyZUS(PracID, Place.enOkresTyp.PlaceIUmowy, False) OrElse SprSaZasilki(PracID, Place.enOkresTyp.PlaceIUmowy) Then 'RCA normalny       
                        FillB_RCA_Sekcja(Prac)
                        fOK = False
                    ElseIf SprPodleganieZUS(Prac) AndAlso SprRcaZerowe04(PracID) Then
                        FillB_RCA_Sekcja(Prac, True)
                        fOK = False
                    End If


                    If Not Spr1240_dodatkowe(Prac) Then
                        fOK = False
                    End If
                Case "05" 'Wojskowi
                    ' Both conditions are required; with And, both calls are evaluated even when
                    ' the first is False.
                    If SprPodleganieZUS(Prac) And SprSaPodstawyZUS(PracID, Place.enOkresTyp.PlaceIUmowy) Then
                        FillB_RCA_Sekcja(Prac)
                        fOK = False
                    End If
                    If Not Spr1240_dodatkowe(Prac) Then
                        fOK = False
                    End If

                Case "01", "11"

                    If SprSaPodstawyZUS(PracID, Place.enOkresTyp.PlaceIUmowy) OrElse _
                        SprSaZasilki(PracID, Place.enOkresTyp.PlaceIUmowy) Then 'RCA normalny       
                        FillB_RCA_Sekcja(Prac)
                        fOK = False

                    ElseIf Me.CzasPracyLogic.ObecnoscGet(PracID, privMies, privRok).DniPrzepracowane > 0 OrElse SprRcaZerowe01(PracID) Then 'RCA zerowe
                        FillB_RCA_Sekcja(Prac, True)
                        fOK = False
                    End If
                    If Not Spr1240_dodatkowe(Prac) Then
                        fOK = False
                    End If

                Case "12"

                    ' Despite its name, this flag is passed as WypelnijZasilki. It stays True only
                    ' when no normal block was written, so family allowances are counted in the
                    ' 1240 block only if they were not already counted in the normal one.
                    Dim NieWypelnijZasilku As Boolean
                    NieWypelnijZasilku = True

                    ' The "filtr" mode takes the title code from KodFiltr instead of the person's
                    ' own code.
                    If SprSaPodstawyZUS(PracID, Place.enOkresTyp.PlaceIUmowy) Or SprSaZasilki(PracID, Place.enOkresTyp.PlaceIUmowy) Then 'RCA wypełnianie normalnie
                        FillB_RCA_Sekcja(Prac, , "filtr")
                        NieWypelnijZasilku = False
                        fOK = False
                    End If

                    ' For code 1240 only the own-car lump sum triggers the extra block, and
                    ' Spr1240_dodatkowe is skipped. All other 12xx codes use the wider
                    ' five-component check.
                    Select Case KodZus.Substring(0, 4)
                        Case "1240"

                            If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.RyczaltWLasnymSamochodzie, Place.enTObliczOkres.Place, 0, 0) > 0 Then
                                FillB_RCA_Sekcja(Prac, , "1240", NieWypelnijZasilku)
                                fOK = False
                            End If
                        Case Else
                            If Not Spr1240_dodatkowe(Prac) Then
                                fOK = False
                            End If
                    End Select


            End Select

        End If
        ' Runs for every person, whatever the code prefix or code validity, so a 1211 block can be
        ' added next to any other block.
        If Not Spr1211_dodatkowe(Prac) Then
            fOK = False
        End If

        fRet = fOK

        Return fRet

    End Function

    ''' <summary>
    ''' Writes one extra block with title 1240 when any of the five listed payroll components is
    ''' positive for the month. It returns False when that block was written. Family allowances are
    ''' never added to this block.
    ''' </summary>
    Private Function Spr1240_dodatkowe(ByVal osoba As Kadry.cPracownik) As Boolean
        Dim fRet As Boolean
        Dim fOK As Boolean
        Dim fZalacz1240 As Boolean



        fOK = True

        ' Or evaluates all five lookups. For example, amounts of 0, 0, 120.00, 0, 0 give True and
        ' a block whose pension base is the sum, 120.00.
        fZalacz1240 = _
        Me.GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.RyczaltWLasnymSamochodzie, Place.enTObliczOkres.Place, 0, 0) > 0 Or _
        Me.GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.PraceWWarunkachSzczegolnychStalychLubPodwyzszonych, Place.enTObliczOkres.Place, 0, 0) > 0 Or _
        Me.GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.PraceSzczegolneWarunki11, Place.enTObliczOkres.Place, 0, 0) > 0 Or _
        Me.GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.PraceSzczegolneWarunki12, Place.enTObliczOkres.Place, 0, 0) > 0 Or _
        Me.GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.WynagrodzenieZaCzasPoborowPrzeszkolenieWojskowe, Place.enTObliczOkres.Place, 0, 0) > 0

        If fZalacz1240 Then
            FillB_RCA_Sekcja(osoba, , "1240", False)
            fOK = False
        End If

        fRet = fOK

        Return fRet

    End Function

    ''' <summary>
    ''' Writes an extra block with title 1211 when the 1211 base for privRok/privMies is positive.
    ''' It returns False when that block was written.
    ''' </summary>
    Private Function Spr1211_dodatkowe(ByVal osoba As Kadry.cPracownik) As Boolean
        Dim fRet As Boolean
        Dim fOK As Boolean
        Dim fNieWypelnijZasiowkow As Boolean
        Dim fZalacz1211 As Boolean

        ' Starts True and becomes False when normal bases or benefits exist. It is passed as
        ' WypelnijZasilki, so family allowances reach the 1211 block only when a normal block is
        ' unlikely to have carried them.
        fNieWypelnijZasiowkow = True
        fOK = True

        If SprSaPodstawyZUS(osoba.ID, Place.enOkresTyp.PlaceIUmowy) Or SprSaZasilki(osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then
            fNieWypelnijZasiowkow = False
        End If

        ' The month range privMies to privMies limits the lookup to one month. Here the flag
        ' argument is False, whereas FillB_RCA reads the same base with True.
        fZalacz1211 = Me.PlaceLogic.GetObliczonaKwotaExt(osoba.ID, Place.enSkladnikiTraktujJako.PodstawaEmeryRentUrlopuWychowKod1211, privRok, privMies, privMies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "") > 0

        If fZalacz1211 Then
            FillB_RCA_Sekcja(osoba, , "1211", fNieWypelnijZasiowkow)
            fOK = False
        End If

        fRet = fOK

        Return fRet
    End Function

    ''' <summary>
    ''' Adds one complete block for the person. Zerowe takes priority and ignores Filtr and
    ''' WypelnijZasilki. A four-character Filtr also becomes the title code and the calculation mode
    ''' in FillB_RCA.
    ''' </summary>
    Private Sub FillB_RCA_Sekcja(ByRef Prac As Kadry.cPracownik, Optional ByVal Zerowe As Boolean = False, Optional ByVal Filtr As String = "", Optional ByVal WypelnijZasilki As Boolean = True)
        WriteBlok("III")
        FillB_DaneIdentUB(Prac, "A")
        If Zerowe Then
            FillB_RCA_Zerowe(Prac)
        Else
            ' Any other Filtr value, including the default empty string, keeps the person's own
            ' title code and uses normal amounts.
            Select Case Filtr
                Case "filtr"
                    FullB_RCA_begin(Prac, KodFiltr(Prac.KodUbezpieczenia, ""))
                    FillB_RCA(Prac, , WypelnijZasilki)
                Case "1240", "1211"
                    FullB_RCA_begin(Prac, Filtr)
                    FillB_RCA(Prac, Filtr, WypelnijZasilki)
                Case Else
                    FullB_RCA_begin(Prac, Filtr)
                    FillB_RCA(Prac, , WypelnijZasilki)

            End Select
        End If

        ' The B, C and D writers each close their own elements, so this closes the element left
        ' open before section B.
        Writer.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Writes a block in which every amount is zero. Unlike FillB_RCA, it leaves out p19–p27 in B
    ''' and p2 and p5 in C, and never writes D. Spec is left empty by the only caller, so the title
    ''' code is the person's own.
    ''' </summary>
    Private Sub FillB_RCA_Zerowe(ByVal Prac As Kadry.cPracownik, Optional ByVal Spec As String = "")

        FullB_RCA_begin(Prac, Spec)

        ' Element names are built from the index, giving p4 through p18.
        For Idx As Integer = 4 To 18
            Writer.WriteElementString("p" & Idx, FNum2(0))
        Next

        Writer.WriteElementString("p28", FNum2(0))

        ' Closes the B element opened by FullB_RCA_begin.
        Writer.WriteEndElement()

        Writer.WriteStartElement("C")
        Writer.WriteElementString("p1", FNum2(0))
        Writer.WriteElementString("p3", FNum2(0))
        Writer.WriteElementString("p4", FNum2(0))
        Writer.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Opens element B and leaves it open, so the caller must write the remaining B fields and
    ''' close it.
    ''' </summary>
    Private Sub FullB_RCA_begin(ByRef Prac As Kadry.cPracownik, Optional ByVal Spec As String = "")

        Writer.WriteStartElement("B")

        Writer.WriteStartElement("p1")
        If Spec <> "" Then
            ' A four-character title is padded to six characters, so "1240" becomes "124000" and
            ' "1211" becomes "121100". Both branches then make the same call.
            If Spec.Length = 4 Then Spec = Spec & "00"
            FIllB_TytulUbezpieczenia(Prac, Spec)
        Else
            FIllB_TytulUbezpieczenia(Prac, Spec)
        End If
        Writer.WriteEndElement()


        Dim PodstRocznaPrzekroczona As Integer
        ' When the PODST_ROCZNA_PRZEKROCZ item is missing, the default is 0. A value of 0 writes
        ' an empty p2, and a value such as 1 writes "1".
        PodstRocznaPrzekroczona = CInt(Prac.Item("PODST_ROCZNA_PRZEKROCZ", 0))
        If PodstRocznaPrzekroczona = 0 Then
            Writer.WriteElementString("p2", "")
        Else
            Writer.WriteElementString("p2", CStr(PodstRocznaPrzekroczona))
        End If


        FillB_WymiarEtatu(Prac, "p3")


    End Sub

    ''' <summary>
    ''' Fills the rest of B, then C, then optionally D. With an empty Spec it reports the person's
    ''' computed payroll plus civil-contract amounts. With "1211" or "1240" it reports only the
    ''' pension base and the _BP contributions, and in the 1211 case also the health fields. All
    ''' other amounts keep the Decimal default of 0.
    ''' </summary>
    Private Sub FillB_RCA(ByRef Prac As Kadry.cPracownik, Optional ByVal Spec As String = "", Optional ByVal WypelnijZasilki As Boolean = True)

        Dim Podstawa_emer_ochr_zdrowotnego As Decimal
        Dim Podstawa_emerytalno_rentowa As Decimal
        Dim Podstawa_chorobowa As Decimal
        Dim Podstawa_wypadkowa As Decimal
        Dim ZdrowotneSkl_PodlegDoOdliczenia As Decimal
        Dim ZdrowotneSkl_Obliczone As Decimal
        Dim EmerytalneSKL_UB As Decimal
        Dim RentoweSKL_UB As Decimal
        Dim ChoroboweSKL_UB As Decimal
        Dim WypadkoweSKL_UB As Decimal
        Dim EmerytalneSKL_PL As Decimal
        Dim RentoweSKL_PL As Decimal
        Dim ChoroboweSKL_PL As Decimal
        Dim WypadkoweSKL_PL As Decimal
        Dim EmerytalneSKL_BP As Decimal
        Dim RentoweSKL_BP As Decimal
        Dim SklUBEmerytalne_DoOdliczenia As Decimal
        Dim SklUbRentowe_DoOdliczenia As Decimal

        Dim CPracownikID As Int64
        Dim SumaBrutto As Decimal

        CPracownikID = Prac.ID

        ' Each amount is the month's payroll figure plus the matching figure from UZkwoty. The
        ' sickness base is the exception: its contract part comes from UZGetPodstChorobowa.
        If Spec = "" Then

            Podstawa_emer_ochr_zdrowotnego = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusPodstZdrow, Place.enTObliczOkres.Place, 0, 0)
            ZdrowotneSkl_PodlegDoOdliczenia = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklZdrow, Place.enTObliczOkres.Place, 0, 0)
            Podstawa_emerytalno_rentowa = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, Place.enTObliczOkres.Place, 0, 0)
            ' The combined sickness-and-accident component is added to both the sickness base and
            ' the accident base. For example, 500.00 sickness, 300.00 accident and 100.00 combined
            ' give bases of 600.00 and 400.00.
            Podstawa_chorobowa = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusPodstChorob, Place.enTObliczOkres.Place, 0, 0) + _
                                 GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, Place.enTObliczOkres.Place, 0, 0)
            Podstawa_wypadkowa = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusPodstWyp, Place.enTObliczOkres.Place, 0, 0) + _
                                 GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, Place.enTObliczOkres.Place, 0, 0)

            ' The additional pension contribution is merged into the insured person's pension
            ' contribution and reported in the same field.
            EmerytalneSKL_UB = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklEmerytUB, Place.enTObliczOkres.Place, 0, 0) + _
                               GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklEmerytUBDodatkowa, Place.enTObliczOkres.Place, 0, 0)
            EmerytalneSKL_PL = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklEmerytPL, Place.enTObliczOkres.Place, 0, 0)
            RentoweSKL_UB = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklRentUB, Place.enTObliczOkres.Place, 0, 0)
            RentoweSKL_PL = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklRentPL, Place.enTObliczOkres.Place, 0, 0)
            ChoroboweSKL_UB = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklChorobUB, Place.enTObliczOkres.Place, 0, 0)
            WypadkoweSKL_UB = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklWypUB, Place.enTObliczOkres.Place, 0, 0)
            ChoroboweSKL_PL = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklChorobPL, Place.enTObliczOkres.Place, 0, 0)
            WypadkoweSKL_PL = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklWypPL, Place.enTObliczOkres.Place, 0, 0)

            EmerytalneSKL_BP = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklEmerytBP, Place.enTObliczOkres.Place, 0, 0)
            RentoweSKL_BP = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZusSklRentBP, Place.enTObliczOkres.Place, 0, 0)

            SklUBEmerytalne_DoOdliczenia = 0
            SklUbRentowe_DoOdliczenia = 0

            Podstawa_emer_ochr_zdrowotnego = Podstawa_emer_ochr_zdrowotnego + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstZdrow, UZkwoty)
            ZdrowotneSkl_PodlegDoOdliczenia = ZdrowotneSkl_PodlegDoOdliczenia + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)

            Podstawa_emerytalno_rentowa = Podstawa_emerytalno_rentowa + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, UZkwoty)

            ' This is the only contract amount taken by person and period rather than from
            ' UZkwoty.
            Podstawa_chorobowa = Podstawa_chorobowa + Me.PlaceLogic.UZGetPodstChorobowa(CPracownikID, privRok, privMies)

            Podstawa_wypadkowa = Podstawa_wypadkowa + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstWyp, UZkwoty)

            EmerytalneSKL_UB = EmerytalneSKL_UB + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytUB, UZkwoty)
            EmerytalneSKL_PL = EmerytalneSKL_PL + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytPL, UZkwoty)
            RentoweSKL_UB = RentoweSKL_UB + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentUB, UZkwoty)
            RentoweSKL_PL = RentoweSKL_PL + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentPL, UZkwoty)
            ChoroboweSKL_UB = ChoroboweSKL_UB + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklChorobUB, UZkwoty)
            WypadkoweSKL_UB = WypadkoweSKL_UB + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypUB, UZkwoty)
            ChoroboweSKL_PL = ChoroboweSKL_PL + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklChorobPL, UZkwoty)
            WypadkoweSKL_PL = WypadkoweSKL_PL + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypPL, UZkwoty)

            EmerytalneSKL_BP = EmerytalneSKL_BP + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytBP, UZkwoty)
            RentoweSKL_BP = RentoweSKL_BP + Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentBP, UZkwoty)
        End If

        ' This sum is computed in every mode, including 1240 and 1211, and it feeds section D
        ' below.
        SumaBrutto = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.WynagrodzenieChorobowe, Place.enTObliczOkres.Place, 0, 0) + _
                     GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.BrutoBezZasilkow, Place.enTObliczOkres.Place, 0, 0)
        If WypelnijZasilki Then
            SumaBrutto = SumaBrutto + DodatkiRodzinne(CPracownikID)
        End If

        ' Both spec cases overwrite the pension base and recompute the two _BP contributions from
        ' the financial-constant rates. The spec values replace all other amounts, which were
        ' never read in those modes.
        Select Case Spec
            Case "1211"


                ' The health base comes from a financial constant, not from the person's pay.
                ' ZdrowotneSkl_Obliczone is assigned only in this case, so it is 0 in every other
                ' mode.
                Podstawa_emer_ochr_zdrowotnego = Me(Place.enStaleFinansowe.podstawa_emerytalno_rentowa_dla_zdrowotnego)
                Podstawa_emerytalno_rentowa = Me.PlaceLogic.GetObliczonaKwotaExt(CPracownikID, Place.enSkladnikiTraktujJako.PodstawaEmeryRentUrlopuWychowKod1211, privRok, privMies, privMies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, True, 0, "")

                Dim ProcentUbZdrIPod2 As Decimal = Me(Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent_2)

                ' For example, a base of 2000.00 at a rate of 0.0976 gives 195.20, rounded by
                ' Zaokr to the 0.01 step. The deductible health amount is cleared, so C/p4 or C/p2
                ' stays 0.
                ZdrowotneSkl_Obliczone = Zaokr(Podstawa_emer_ochr_zdrowotnego * ProcentUbZdrIPod2, 0.01D)
                ZdrowotneSkl_PodlegDoOdliczenia = 0

                EmerytalneSKL_BP = Zaokr(Podstawa_emerytalno_rentowa * Me(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent), 0.01D)
                RentoweSKL_BP = Zaokr(Podstawa_emerytalno_rentowa * Me(Place.enStaleFinansowe.ubezpieczenie_rentowe_procent), 0.01D)

            Case "1240"


                Dim Podstawa1240 As Decimal

                ' The base is the sum of the same five components that Spr1240_dodatkowe tests, so
                ' the block exists only when this sum is positive.
                Podstawa1240 = Me.GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.RyczaltWLasnymSamochodzie, Place.enTObliczOkres.Place, 0, 0)
                Podstawa1240 = Podstawa1240 + Me.GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.PraceWWarunkachSzczegolnychStalychLubPodwyzszonych, Place.enTObliczOkres.Place, 0, 0)
                Podstawa1240 = Podstawa1240 + Me.GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.PraceSzczegolneWarunki11, Place.enTObliczOkres.Place, 0, 0)
                Podstawa1240 = Podstawa1240 + Me.GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.PraceSzczegolneWarunki12, Place.enTObliczOkres.Place, 0, 0)
                Podstawa1240 = Podstawa1240 + Me.GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.WynagrodzenieZaCzasPoborowPrzeszkolenieWojskowe, Place.enTObliczOkres.Place, 0, 0)

                Podstawa_emerytalno_rentowa = Podstawa1240

                EmerytalneSKL_BP = Zaokr(Podstawa_emerytalno_rentowa * Me(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent), 0.01D)
                RentoweSKL_BP = Zaokr(Podstawa_emerytalno_rentowa * Me(Place.enStaleFinansowe.ubezpieczenie_rentowe_procent), 0.01D)

        End Select

        ' The order of p4–p28 is fixed by the declaration layout and must not be changed.
        Writer.WriteElementString("p4", FNum2(Podstawa_emerytalno_rentowa))
        Writer.WriteElementString("p5", FNum2(Podstawa_chorobowa))
        Writer.WriteElementString("p6", FNum2(Podstawa_wypadkowa))
        Writer.WriteElementString("p7", FNum2(EmerytalneSKL_UB))
        Writer.WriteElementString("p8", FNum2(RentoweSKL_UB))
        Writer.WriteElementString("p9", FNum2(ChoroboweSKL_UB))
        Writer.WriteElementString("p10", FNum2(WypadkoweSKL_UB))
        Writer.WriteElementString("p11", FNum2(EmerytalneSKL_PL))
        Writer.WriteElementString("p12", FNum2(RentoweSKL_PL))
        Writer.WriteElementString("p13", FNum2(ChoroboweSKL_PL))
        Writer.WriteElementString("p14", FNum2(WypadkoweSKL_PL))
        Writer.WriteElementString("p15", FNum2(EmerytalneSKL_BP))
        Writer.WriteElementString("p16", FNum2(RentoweSKL_BP))
        ' Both deduction fields are always 0 here, because they are only ever set to 0 or keep
        ' their default.
        Writer.WriteElementString("p17", FNum2(SklUBEmerytalne_DoOdliczenia))
        Writer.WriteElementString("p18", FNum2(SklUbRentowe_DoOdliczenia))

        Dim SumaSkl_doOdliczenia As Decimal
        ' p19–p27 are written as zeros between p18 and p28 so the B element keeps its full
        ' sequence.
        For Idx As Integer = 19 To 27
            Writer.WriteElementString("p" & Idx.ToString, FNum2(0))

        Next
        ' p28 is the total of the reported contributions p7–p18. For example, p7 = 100.00, p8 =
        ' 15.00 and p15 = 50.00 give 165.00.
        SumaSkl_doOdliczenia = EmerytalneSKL_UB + RentoweSKL_UB + ChoroboweSKL_UB + WypadkoweSKL_UB
        SumaSkl_doOdliczenia = SumaSkl_doOdliczenia + (EmerytalneSKL_PL + RentoweSKL_PL + ChoroboweSKL_PL + WypadkoweSKL_PL)
        SumaSkl_doOdliczenia = SumaSkl_doOdliczenia + (EmerytalneSKL_BP + RentoweSKL_BP + SklUBEmerytalne_DoOdliczenia + SklUbRentowe_DoOdliczenia)

        Writer.WriteElementString("p28", FNum2((SumaSkl_doOdliczenia)))
        Writer.WriteEndElement()

        Writer.WriteStartElement("C")
        ' C/p1 is the health base. In the 1211 mode it is the constant set above.
        Writer.WriteElementString("p1", FNum2(Podstawa_emer_ochr_zdrowotnego))

        Dim kodZus4 As String
        kodZus4 = Prac.KodUbezpieczenia4
        ' Only title 0511 reports the deductible health amount in p2 and zero in p4. Every other
        ' title swaps these positions, and both branches write the computed amount in p3.
        If kodZus4 = "0511" Then
            Writer.WriteElementString("p2", FNum2(ZdrowotneSkl_PodlegDoOdliczenia))
            Writer.WriteElementString("p3", FNum2(ZdrowotneSkl_Obliczone))
            Writer.WriteElementString("p4", FNum2(0))
        Else
            Writer.WriteElementString("p2", FNum2(0))
            Writer.WriteElementString("p3", FNum2(ZdrowotneSkl_Obliczone))
            Writer.WriteElementString("p4", FNum2(ZdrowotneSkl_PodlegDoOdliczenia))
        End If

        ' p5 is written as zero in every case.
        Writer.WriteElementString("p5", FNum2(0))

        Writer.WriteEndElement()

        'Wolne chorobowego
        'świadczenia - 
        Dim Zasilki82 As Decimal
        Dim Zasilki41 As Decimal


        ' Two more benefit amounts are added to the gross sum. Section D is written only when the
        ' result is positive; for example, 3000.00 gross plus 200.00 sickness benefit gives D/p4 =
        ' 3200.00, while all zeros leave D out.
        Zasilki82 = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.FundZdrowRekompensata, Place.enTObliczOkres.Place, 0, 0)
        Zasilki41 = GetObliczonaKwota(CPracownikID, Place.enSkladnikiTraktujJako.ZasilekChorobowy, Place.enTObliczOkres.Place, 0, 0)


        SumaBrutto = Zasilki82 + SumaBrutto + Zasilki41
        If SumaBrutto > 0 Then
            Writer.WriteStartElement("D")

            Writer.WriteElementString("p4", FNum2(SumaBrutto))


            Writer.WriteEndElement()
        End If
    End Sub

    ''' <summary>
    ''' Sprawdza istnienie jakichkolwiek podstaw zus w celach ewentualnego wypełniania RCA
    ''' </summary>
    ''' <param name="PracID">PracownikID</param>
    ''' <param name="TrybPlaceUmowy">Tryb sprawdzania - dla Pracowników jest  to Place</param>
    Private Function SprSaPodstawyZUS(ByVal PracID As Int64, ByVal TrybPlaceUmowy As Place.enOkresTyp, Optional ByVal SprawdzZdrowotna As Boolean = True) As Boolean

        ' There are two independent checks. PlaceIUmowy matches both, so civil-contract amounts
        ' are tested first and payroll second, and the first positive base returns True.
        Select Case TrybPlaceUmowy

            ' These values come from UZkwoty, which is not filtered by PracID, so it must already
            ' hold the current person's contract amounts.
            Case Place.enOkresTyp.UmowyZlecenia, Place.enOkresTyp.PlaceIUmowy
                If Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, UZkwoty) > 0 Then
                    Return True
                End If
                If Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstChorob, UZkwoty) > 0 Then
                    Return True
                End If
                If Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstWyp, UZkwoty) > 0 Then
                    Return True
                End If

                If SprawdzZdrowotna AndAlso Me.PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstZdrow, UZkwoty) > 0 Then
                    Return True
                End If
        End Select

        Select Case TrybPlaceUmowy

            Case Place.enOkresTyp.Place, Place.enOkresTyp.PlaceIUmowy
                If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, Place.enTObliczOkres.Place, 0, 0) > 0 Then
                    Return True
                End If
                If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstChorob, Place.enTObliczOkres.Place, 0, 0) > 0 Then
                    Return True
                End If
                If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstWyp, Place.enTObliczOkres.Place, 0, 0) > 0 Then
                    Return True
                End If

                ' The health base counts only when SprawdzZdrowotna is True, which is the default.
                ' Callers pass False when only the health base is present and the zero-block path
                ' should be taken.
                If SprawdzZdrowotna Then
                    If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstZdrow, Place.enTObliczOkres.Place, 0, 0) > 0 Then
                        Return True
                    End If
                End If

        End Select


        ' Reached when no tested base is positive, or when the mode matches neither Select.
        Return False

    End Function
#End Region

#End Region

End Class
