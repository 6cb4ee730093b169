' Builds the ZZA and RCA declaration records by calling section fillers in a fixed order, each of
' which passes formatted values to PID. Fill_RCA walks the people in _Osoby, sets the shared
' _Osoba field and runs ObliczUmowyZlecenia for each person before any check. The first characters
' of the insurance code then decide whether that person gets a regular block, an all-zero block or
' none. Each block is wrapped in DDORCA tags and built from FillB_DekDaneUB, then FillB_RCA or
' FillB_RCA_Zerowe, then fillB_SYSTEM. Extra 1240 and 1211 blocks may follow, and the Spr
' functions decide eligibility from computed payroll and contract amounts.
Imports Lanlerix.Common
Imports Lanlerix.Business.Remote.Interfaces

Partial Public Class ZUS
    Inherits BaseLogic

    ''' <summary>
    ''' Passed to fillB_Oswiadczenie as the last section of the ZZA record.
    ''' </summary>
    Private Const OPL1 As String = "OPL1"

#Region "Prywatne Zmienne"
#End Region

#Region "przypisanie parametrow dla wydruków"

#End Region


#Region "przypisanie parametrow dla wydruków"

#End Region

#Region "ZZA"
    ''' <summary>
    ''' Sections are emitted in this order. The payer and person identity fillers both get 2, and
    ''' the address filler runs once each for the seat, residence and correspondence address types.
    ''' </summary>
    Private Sub Fill_ZZA()
        FillB_DaneOrganizacyjne(ZZA)
        FillB_DaneIdentPlatnika(2)
        FIllB_DaneIdentOsoby(2)
        FIllB_DaneEwidOsoby()
        FIllB_TytulUbezpieczenia(ZZA)
        FIllB_DaneOObowUbezpZdrow()
        FIllB_DaneODobrowUbezpZdrow()
        FIllB_KasaChorych()
        FIllB_AdresOsoby(Firma.enAdresTyp.Siedziby)
        FIllB_AdresOsoby(Firma.enAdresTyp.Zamieszkania)
        FIllB_AdresOsoby(Firma.enAdresTyp.Korespondencji)
        fillB_Oswiadczenie(ZUS.OPL1)

    End Sub
#End Region
#Region "RCA"
    Private Sub Fill_RCA()
        ' The header and payer data are written once before the per-person blocks, and
        ' fillB_Oswiadczenie with OPLR closes the record after the loop.
        FIllB_DekDaneOrgan(ZUS.RCA, IdentRaportu, 0)
        FillB_DaneIdentPlatnika(2)

        For Each row As DataRow In _Osoby.Rows

            ' _Osoba is shared state: FillB_RCA reads its ID, so it must be set before any block
            ' for this row is built.
            _Osoba = New Kadry.cPracownik(CLng(row("id")))
            ' Runs before the checks below, which, like FillB_RCA, read the UZkwoty amounts.
            ObliczUmowyZlecenia(CLng(row("id")))

            Dim KodUbezpieczenia As String = _Osoba.KodUbezpieczenia

            ' A code shorter than six characters after trimming is reported and gets no main
            ' block, but the jump still reaches the 1211 check and the progress update.
            If KodUbezpieczenia.Trim.Length < 6 Then
                MsgBox("Brak prawidłowego kodu ZUS dla: " & _Osoba.Name, MsgBoxStyle.Information, " Generowanie RCA")
                GoTo PominRCA
            End If

            ' The first two characters choose the branch. A prefix with no Case emits no main
            ' block and no 1240 extra block.
            Select Case KodUbezpieczenia.Substring(0, 2)
                Case "02", "03", "30", "50"

                    ' A regular block needs a contribution base or an allowance. Without one,
                    ' nothing is emitted for these codes, not even a zero block.
                    If SprSaPodstawyZUS(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) OrElse _
                    SprSaZasilki(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then
                        PID("<DDORCA>")
                        FillB_DekDaneUB("")
                        FillB_RCA()
                        fillB_SYSTEM()
                        PID("</DDORCA>")
                    End If

                    ' Runs whether or not a block was emitted above, so a person with maternity or
                    ' parental amounts can get a separate 1240 block.
                    Spr1240_dodatkowe(_Osoba)

                Case "22"
                    ' Only the four-character codes 2241 and 2242 are handled. Other codes
                    ' starting with 22 emit nothing here, including no 1240 extra block.
                    Dim tkodUbezpieczenia As String = KodUbezpieczenia.Substring(0, 4)
                    Select Case tkodUbezpieczenia
                        Case "2241", "2242"
                            ' The health base is ignored here (third argument False), so a person
                            ' with only a health base falls through to the zero-block test.
                            If SprSaPodstawyZUS(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy, False) OrElse _
                           SprSaZasilki(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then

                                PID("<DDORCA>")
                                FillB_DekDaneUB("")
                                FillB_RCA()
                                fillB_SYSTEM()
                                PID("</DDORCA>")

                            ElseIf SprPodleganieZUS(_Osoba) AndAlso SprRcaZerowe04(_Osoba.ID) Then

                                ' A zero block is written only when the person has a social
                                ' insurance flag set and SprRcaZerowe04 returns True.
                                PID("<DDORCA>")
                                FillB_DekDaneUB("")
                                FillB_RCA_Zerowe()
                                fillB_SYSTEM()
                                PID("</DDORCA>")

                            End If
                            Spr1240_dodatkowe(_Osoba)
                    End Select

                Case "04"
                    ' Same rule as for 2241 and 2242: the health base alone does not count, and a
                    ' zero block is the fallback.
                    If SprSaPodstawyZUS(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy, False) OrElse _
                    SprSaZasilki(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then

                        PID("<DDORCA>")
                        FillB_DekDaneUB("")
                        FillB_RCA()
                        fillB_SYSTEM()
                        PID("</DDORCA>")

                    ElseIf SprPodleganieZUS(_Osoba) AndAlso SprRcaZerowe04(_Osoba.ID) Then

                        PID("<DDORCA>")
                        FillB_DekDaneUB("")
                        FillB_RCA_Zerowe()
                        fillB_SYSTEM()
                        PID("</DDORCA>")

                    End If
                    Spr1240_dodatkowe(_Osoba)

                Case "05"
                    ' Both conditions are required, and And evaluates both calls. There is no
                    ' zero-block fallback for this code.
                    If SprPodleganieZUS(_Osoba) And SprSaPodstawyZUS(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then
                        PID("<DDORCA>")
                        FillB_DekDaneUB("")
                        FillB_RCA()
                        fillB_SYSTEM()
                        PID("</DDORCA>")
                    End If
                    Spr1240_dodatkowe(_Osoba)

                Case "01", "11"
                    ' Falls back to a zero block when the attendance record for privMIES and
                    ' privROK shows days worked, or when SprRcaZerowe01 returns True.
                    If SprSaPodstawyZUS(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) OrElse
                    SprSaZasilki(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then

                        PID("<DDORCA>")
                        FillB_DekDaneUB("")
                        FillB_RCA()
                        fillB_SYSTEM()
                        PID("</DDORCA>")

                    ElseIf _CzasPracyLogic.ObecnoscGet(_Osoba.ID, privMIES, privROK).DniPrzepracowane > 0 OrElse
                        SprRcaZerowe01(_Osoba.ID) Then

                        PID("<DDORCA>")
                        FillB_DekDaneUB("")
                        FillB_RCA_Zerowe()
                        fillB_SYSTEM()
                        PID("</DDORCA>")

                    End If

                    Spr1240_dodatkowe(_Osoba)

                Case "12"
                    ' Records whether a regular block was written, so that the 1240 block below
                    ' fills the allowance fields only when no regular block was written.
                    Dim zwykleRca As Boolean = True

                    If SprSaPodstawyZUS(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Or
                    SprSaZasilki(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then
                        PID("<DDORCA>")
                        ' This branch is the only caller in the file that passes filtr to
                        ' FillB_DekDaneUB.
                        FillB_DekDaneUB("filtr")
                        FillB_RCA()
                        fillB_SYSTEM()
                        PID("</DDORCA>")

                        zwykleRca = False
                    End If

                    ' This branch does not call Spr1240_dodatkowe. Only the ZasilekMacierzynski
                    ' amount is checked, and only for codes starting with 1240.
                    If KodUbezpieczenia.Substring(0, 4) = "1240" AndAlso GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0) > 0 Then
                        PID("<DDORCA>")
                        FillB_DekDaneUB("")
                        FillB_RCA("1240", zwykleRca)
                        fillB_SYSTEM()
                        PID("</DDORCA>")
                    End If

            End Select
PominRCA:

            ' Runs for every person, including those skipped for a short code.
            Spr1211_dodatkowe(_Osoba)

            ' CInt rounds halves to even, so a step of 2.5 shows 2, 5 and 8 after one, two and
            ' three people.
            MessageZaawansowanie += MessageStep
            Message.ShowStatus(CInt(MessageZaawansowanie))
        Next

        fillB_Oswiadczenie("OPLR")
    End Sub

    ''' <summary>
    ''' Emits an extra 1240 block when any maternity or parental benefit amount is positive.
    ''' FillB_RCA gets False, so the family and care allowance fields stay zero and are not repeated
    ''' from the main block.
    ''' </summary>
    Private Sub Spr1240_dodatkowe(ByVal osoba As Kadry.cPracownik)

        If GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0) > 0 Or _
            GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0) > 0 Or _
            GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski80, Place.enTObliczOkres.enWszystkie, 0) > 0 Or _
            GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, Place.enTObliczOkres.enWszystkie, 0) > 0 Or _
            GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.ZasilekRodzicielski60, Place.enTObliczOkres.enWszystkie, 0) > 0 Or _
            GetObliczonaKwota(osoba.ID, Place.enSkladnikiTraktujJako.ZasilekRodzicielski80, Place.enTObliczOkres.enWszystkie, 0) > 0 Then

            PID("<DDORCA>")
            FillB_DekDaneUB("1240")
            FillB_RCA("1240", False)
            fillB_SYSTEM()
            PID("</DDORCA>")

        End If

    End Sub

    ''' <summary>
    ''' Emits an extra 1211 block when the 1211 base for privMIES of privROK is positive. zwyklyRca
    ''' becomes False when the person has bases or allowances that allow a regular block, so the
    ''' allowance fields are not filled twice.
    ''' </summary>
    Private Sub Spr1211_dodatkowe(ByVal osoba As Kadry.cPracownik)

        Dim zwyklyRca As Boolean = True
        If SprSaPodstawyZUS(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Or SprSaZasilki(_Osoba.ID, Place.enOkresTyp.PlaceIUmowy) Then
            zwyklyRca = False
        End If

        ' Queried with False as the eighth argument, while FillB_RCA queries the same amount with
        ' True.
        If _PlaceLogic.GetObliczonaKwotaExt(osoba.ID, Place.enSkladnikiTraktujJako.PodstawaEmeryRentUrlopuWychowKod1211, privROK, privMIES, privMIES, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "") > 0 Then

            PID("<DDORCA>")
            FillB_DekDaneUB("1211")
            FillB_RCA("1211", zwyklyRca)
            fillB_SYSTEM()
            PID("</DDORCA>")

        End If
    End Sub

#Region "FILL B"

    ''' <summary>
    ''' Computes and emits the contribution fields of one block for _Osoba. With an empty Spec, the
    ''' bases and contributions are payroll totals plus contract amounts from UZkwoty. With 1211 or
    ''' 1240 those totals are skipped, so every field the Spec branch does not set stays zero.
    ''' WypelnijZasilki False zeroes the family and care allowance fields and leaves DodatkiRodzinne
    ''' out of bmu_cwg.
    ''' </summary>
    Private Sub FillB_RCA(Optional ByVal Spec As String = "", Optional ByVal WypelnijZasilki As Boolean = True)

        ' DElc. B1
        Dim PracID As Long, i As Decimal, suma As Decimal, SumaGus As Decimal, SumaF As Decimal, _
            SumaZl As Decimal, SumaChorob As Decimal
        ' Pension base and paid parts, disability base and paid parts, sickness, accident and
        ' bmu_ceaf amounts, each starting at zero.
        Dim bmu_BaseEYF_t, bmu_PaidEYF_t, bmu_BaseREF_t, bmu_PaidREF_t, bmu_ZL1_t, bmu_ZL2_t, bmu_ceaf As Decimal
        PracID = _Osoba.ID
        If Spec = "" Then
            SumaGus = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstZdrow, Place.enTObliczOkres.enWszystkie, 0)
            SumaZl = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklZdrow, Place.enTObliczOkres.enWszystkie, 0)

            SumaF = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, Place.enTObliczOkres.enWszystkie, 0)
            SumaChorob = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, Place.enTObliczOkres.enWszystkie, 0)

            ' Several source categories are added per field. For example, pension sums UB and
            ' PFRON into bmu_BaseEYF_t, and PL and BP into bmu_PaidEYF_t.
            bmu_BaseEYF_t = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytUB, Place.enTObliczOkres.enWszystkie, 0) + _
                            GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytPFRON, Place.enTObliczOkres.enWszystkie, 0)
            bmu_PaidEYF_t = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytPL, Place.enTObliczOkres.enWszystkie, 0) + _
                            GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytBP, Place.enTObliczOkres.enWszystkie, 0)
            bmu_BaseREF_t = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklRentUB, Place.enTObliczOkres.enWszystkie, 0)
            bmu_PaidREF_t = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklRentPL, Place.enTObliczOkres.enWszystkie, 0) + _
                            GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklRentBP, Place.enTObliczOkres.enWszystkie, 0)
            bmu_ZL1_t = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklChorobUB, Place.enTObliczOkres.enWszystkie, 0) + _
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklChorobPL, Place.enTObliczOkres.enWszystkie, 0) + _
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklChorobPFRON, Place.enTObliczOkres.enWszystkie, 0)

            bmu_ZL2_t = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPL, Place.enTObliczOkres.enWszystkie, 0) + _
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklWypUB, Place.enTObliczOkres.enWszystkie, 0) + _
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPFRON, Place.enTObliczOkres.enWszystkie, 0)
            bmu_ceaf = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklPPE, Place.enTObliczOkres.enWszystkie, 0)

            '04841 9oct12
            SumaGus = SumaGus + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstZdrow, UZkwoty)
            SumaZl = SumaZl + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)

            SumaF = SumaF + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, UZkwoty)
            SumaChorob = SumaChorob + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, UZkwoty)

            ' Contract amounts are added on top of payroll. Each contribution takes only its UB or
            ' PL part from UZkwoty, except accident, which adds both. bmu_ceaf gets nothing from
            ' contracts.
            bmu_BaseEYF_t = bmu_BaseEYF_t + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytUB, UZkwoty)
            bmu_PaidEYF_t = bmu_PaidEYF_t + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytPL, UZkwoty)
            bmu_BaseREF_t = bmu_BaseREF_t + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentUB, UZkwoty)
            bmu_PaidREF_t = bmu_PaidREF_t + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentPL, UZkwoty)
            bmu_ZL1_t = bmu_ZL1_t + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklChorobUB, UZkwoty)
            bmu_ZL2_t = bmu_ZL2_t + (_PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypUB, UZkwoty) + _
                                        _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypPL, UZkwoty))
        End If

        ' DElC. B2 DeclCons0

        Dim bmu_cwg As Decimal

        ' These two amounts are added regardless of Spec and WypelnijZasilki; only DodatkiRodzinne
        ' depends on the flag.
        bmu_cwg = (GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasWychowawczy, Place.enTObliczOkres.enWszystkie, 0) + GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasWychowawczySamMat, Place.enTObliczOkres.enWszystkie, 0))
        If WypelnijZasilki Then
            bmu_cwg += DodatkiRodzinne(PracID)
        End If
        Dim stopa As Decimal
        Select Case Spec
            Case "1211"
                ' For 1211 the health base is a fixed financial constant and the pension base is
                ' the 1211 amount. Each contribution is base times rate, kept to a 0.01 step by
                ' Formating.Zaokr; for example, 2000.00 at a rate of 0.05 gives 100.00.
                SumaGus = Me(Place.enStaleFinansowe.podstawa_emerytalno_rentowa_dla_zdrowotnego)
                SumaF = _PlaceLogic.GetObliczonaKwotaExt(PracID, Place.enSkladnikiTraktujJako.PodstawaEmeryRentUrlopuWychowKod1211, privROK, privMIES, privMIES, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, True, 0, "")
                stopa = Me(Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent_2)
                SumaZl = Formating.Zaokr(SumaGus * stopa, 0.01D)
                bmu_PaidEYF_t = Formating.Zaokr(SumaF * Me(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent), 0.01D)
                bmu_PaidREF_t = Formating.Zaokr(SumaF * Me(Place.enStaleFinansowe.ubezpieczenie_rentowe_procent), 0.01D)
            Case "1240"
                ' For 1240 the pension and disability base is the sum of five benefit amounts, and
                ' only the paid parts are computed from it. The health fields and the sickness
                ' base stay zero.
                SumaF = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0) +
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski80, Place.enTObliczOkres.enWszystkie, 0) +
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, Place.enTObliczOkres.enWszystkie, 0) +
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekRodzicielski60, Place.enTObliczOkres.enWszystkie, 0) +
                        GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekRodzicielski80, Place.enTObliczOkres.enWszystkie, 0)
                bmu_PaidEYF_t = Formating.Zaokr(SumaF * Me(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent), 0.01D)
                bmu_PaidREF_t = Formating.Zaokr(SumaF * Me(Place.enStaleFinansowe.ubezpieczenie_rentowe_procent), 0.01D)

        End Select

        ' Field order and widths must match FillB_RCA_Zerowe, which writes the same sequence with
        ' zeros: three amounts of width 8, eight of width 7, then the total.
        PID(Fmt(SumaF, enfTyp.fcur, 8))
        PID(Fmt(SumaChorob, enfTyp.fcur, 8))
        PID(Fmt(SumaGus, enfTyp.fcur, 8))      'Suma podstawy wymiaru składek na ubezpiecz. zdrowotne - Pole 2361
        ' suma totals the seven contribution fields but not bmu_ceaf. For example, 100, 15, 2.45,
        ' 90, 97.6, 15 and 1.67 give 321.72.
        i = bmu_BaseEYF_t : suma = suma + i : PID(Fmt(i, enfTyp.fcur, 7))
        i = bmu_BaseREF_t : suma = suma + i : PID(Fmt(i, enfTyp.fcur, 7))
        i = bmu_ZL1_t : suma = suma + i : PID(Fmt(i, enfTyp.fcur, 7))
        i = SumaZl : suma = suma + i : PID(Fmt(i, enfTyp.fcur, 7))
        i = bmu_PaidEYF_t : suma = suma + i : PID(Fmt(i, enfTyp.fcur, 7))
        i = bmu_PaidREF_t : suma = suma + i : PID(Fmt(i, enfTyp.fcur, 7))
        i = bmu_ZL2_t : suma = suma + i : PID(Fmt(i, enfTyp.fcur, 7))      '2369
        PID(Fmt(bmu_ceaf, enfTyp.fcur, 7))
        PID(Fmt(suma, enfTyp.fcur, 8)) 'Kolumna 31

        'DeclConsQ
        suma = 0 : Dim suma1, suma2 As Decimal : Dim bmu_prost As Int64 = 0
        If WypelnijZasilki Then
            suma1 = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasRodzinny1d, Place.enTObliczOkres.enWszystkie, 0)
            ' SkladnikPracGet is queried only when an amount exists, and its Typ is written as a
            ' two-digit number.
            If suma1 > 0 Then bmu_prost = _PlaceLogic.SkladnikPracGet(PracID, Place.enSkladnikiTraktujJako.ZasRodzinny1d, -1, Date.MinValue, 0).Typ
        End If
        PID(Fmt(bmu_prost, enfTyp.fnum, 2))
        PID(Fmt(suma1, enfTyp.fcur, 7))
        suma = suma1

        'Dodatki Rodzinne
        suma1 = bmu_cwg
        PID(Fmt(suma1, enfTyp.fcur, 7))
        suma = suma + suma1

        'Dodatki Pielegnacyjne
        suma2 = 0 : bmu_prost = 0
        If WypelnijZasilki Then
            suma2 = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasPielegnacyjny, Place.enTObliczOkres.enWszystkie, 0)
            If suma2 > 0 Then bmu_prost = _PlaceLogic.SkladnikPracGet(PracID, Place.enSkladnikiTraktujJako.ZasPielegnacyjny, -1, Date.MinValue, 0).Typ
        End If
        PID(Fmt(bmu_prost, enfTyp.fnum, 2))
        PID(Fmt(suma2, enfTyp.fcur, 7))
        suma = suma + suma2

        ' Allowance total: family allowance, plus bmu_cwg, plus care allowance. For example, 95.00
        ' + 0 + 215.84 gives 310.84.
        PID(Fmt(suma, enfTyp.fcur, 8))

    End Sub

#End Region
#End Region

#Region "Sprawdzenia"

    ''' <summary>
    ''' Checks contract amounts in UZkwoty for UmowyZlecenia, payroll totals for Place, and both for
    ''' PlaceIUmowy. It returns True at the first positive pension-disability base, sickness base
    ''' or, when SprawdzZdrowotna is True, health base.
    ''' </summary>
    Private Function SprSaPodstawyZUS(ByVal PracID As Long, _
    ByVal TrybPlaceUmowy As Place.enOkresTyp, Optional ByVal SprawdzZdrowotna As Boolean = True) As Boolean

        Select Case TrybPlaceUmowy
            Case Place.enOkresTyp.UmowyZlecenia, Place.enOkresTyp.PlaceIUmowy
                ' UZkwoty is not keyed by PracID here, so it must already hold the current
                ' person's contract amounts.
                If _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, UZkwoty) > 0 Then Return True
                If _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, UZkwoty) > 0 Then Return True
                If SprawdzZdrowotna AndAlso _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstZdrow, UZkwoty) > 0 Then Return True

        End Select

        Select Case TrybPlaceUmowy
            Case Place.enOkresTyp.Place, Place.enOkresTyp.PlaceIUmowy
                'W umowach zlecenie i Własciwych jeżeli jest podstawa zdrowotna to jest również socjalna
                If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
                If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
                If SprawdzZdrowotna AndAlso GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstZdrow, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True

        End Select

        Return False

    End Function

    ''' <summary>
    ''' True when any family, care or extra family allowance amount is positive. TrybPlaceUmowy is
    ''' not read, so the result is the same for every mode.
    ''' </summary>
    Private Function SprSaZasilki(ByVal PracID As Long, _
    ByVal TrybPlaceUmowy As Place.enOkresTyp) As Boolean

        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasRodzinny1d, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasPielegnacyjny, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True

        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania2, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka2, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyRozpoczecieNauki, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyUrodzenieDziecka, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True

        Return False

    End Function


    ''' <summary>
    ''' True as soon as any of seven mandatory or voluntary social insurance flags on the person is
    ''' True. Each flag is read with False as the second argument.
    ''' </summary>
    Private Function SprPodleganieZUS(ByVal osoba As Kadry.cPracownik) As Boolean

        If osoba("UbezpSpol_EMER", False) = True Then Return True
        If osoba("UbezpSpol_RENT", False) = True Then Return True
        If osoba("UbezpSpol_CHOR", False) = True Then Return True
        If osoba("UbezpSpol_WYPAD", False) = True Then Return True
        If osoba("UbezpSpolDobr_EMER", False) = True Then Return True
        If osoba("UbezpSpolDobr_RENT", False) = True Then Return True
        If osoba("UbezpSpolDobr_CHOR", False) = True Then Return True

        SprPodleganieZUS = False
    End Function

    ''' <summary>
    ''' Looks only at the first base pay period of privMIES and privROK. If its payout month differs
    ''' from privMIES, the result is whether the person has a positive sick-day amount; otherwise it
    ''' is False. With no periods the loop never runs and the function returns the default False.
    ''' </summary>
    Private Function SprRcaZerowe01(ByVal PracID As Long) As Boolean
        '12682 Podniesienie WV
        Dim ok As DataTable = _PlaceLogic.OkresyPlacowePodstawoweList(privMIES, privROK)

        For Each row As DataRow In ok.Rows
            Dim PlID As Long = CLng(row("id"))
            Dim okres As Place.structOkres = _PlaceLogic.OkresGetStruct(PlID)

            If okres.WyplataMiesiac <> privMIES Then
                'wyplata innego miesiąca

                If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DniChoroby, Place.enTObliczOkres.enWszystkie, 0) > 0 Then
                    Return True
                Else
                    Return False
                End If

            Else
                'wyplata z tego miesiąca 
                Return False
            End If
        Next

    End Function

    ''' <summary>
    ''' The result comes directly from UZsawmiesiacu for the person, privROK and privMIES.
    ''' </summary>
    Private Function SprRcaZerowe04(ByVal PracID As Long) As Boolean

        '13415 
        SprRcaZerowe04 = _PlaceLogic.UZsawmiesiacu(PracID, privROK, privMIES)

    End Function

#End Region


    ''' <summary>
    ''' Emits a block with the same field sequence and widths as FillB_RCA, all zero.
    ''' DodatkiROdzinneKwota goes only into the family allowance field, not into the allowance
    ''' total, and the calls in this file leave it at 0.
    ''' </summary>
    Private Sub FillB_RCA_Zerowe(Optional ByVal DodatkiROdzinneKwota As Decimal = 0)
        PID(Fmt(0, enfTyp.fcur, 8))
        PID(Fmt(0, enfTyp.fcur, 8))
        PID(Fmt(0, enfTyp.fcur, 8))

        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fcur, 8))

        PID(Fmt(0, enfTyp.fnum, 2))
        PID(Fmt(0, enfTyp.fcur, 7))
        PID(Fmt(DodatkiROdzinneKwota, enfTyp.fcur, 7))
        PID(Fmt(0, enfTyp.fnum, 2))
        PID(Fmt(0, enfTyp.fcur, 7))

        PID(Fmt(0, enfTyp.fcur, 8))

    End Sub

    ''' <summary>
    ''' False when the attendance record shows no days worked or the health base is positive. True
    ''' only when days were worked and there is no health base.
    ''' </summary>
    Private Function SPrRcaZerowe(ByVal PracID As Long) As Boolean
        Dim kwota As Decimal

        If Me._CzasPracyLogic.ObecnoscGet(PracID, privMIES, privROK).DniPrzepracowane = 0 Then
            Return False
        End If

        kwota = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstZdrow, Place.enTObliczOkres.enWszystkie, 0)
        If kwota > 0 Then
            Return False
        End If

        Return True

    End Function


End Class	'ZUS
