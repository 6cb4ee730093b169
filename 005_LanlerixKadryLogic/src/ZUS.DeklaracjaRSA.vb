' Builds the RSA declaration. It fills the organisational and payer-identification blocks once,
' then walks every row of _Osoby, loads each person into _Osoba and reports absence periods,
' benefit and wage amounts as separate entries through FillRSA_FillPrac. One TNBChor record is
' reused for all entries, so each branch overwrites only the fields it sends and the fields it
' skips keep earlier values. The shared field _OkresyOrygOkres is reset per person and switched
' from the firm's ZakladDo20osob flag before the benefit queries. The result is True when no entry
' was produced, and in that case RSA is also appended to _EmptyList.
Imports Lanlerix.BG.Kth
Partial Public Class ZUS
    Inherits BaseLogic

#Region "RSA"
#End Region

#Region "Zmienne lokalne"

#End Region

#Region "Fill"
#Region "Fill_RSA"
    ''' <summary>
    ''' Returns True when no person produced any entry and False once a single entry is written; the
    ''' header blocks and the closing OPLR statement are filled in both cases.
    ''' </summary>
    Private Function Fill_RSA() As Boolean
        ' Set to False by every branch that calls FillRSA_FillPrac; stays True only if no branch
        ' fires for any person, which includes the case where _Osoby has no rows.
        Dim b_Pusty As Boolean = True

        ' Filled by each GetNB2 and GetNBtb call, which also returns the entry count; entries are
        ' read from index 1 up to that count, so index 0 is never read and a count of 0 skips the
        ' loop body.
        Dim NB2() As TNBChor = Nothing
        Dim R As Integer
        Dim NBil As Long
        ' Single record shared by every entry of every person; whatever FillRSA_FillPrac receives
        ' is the state of this object at the moment of the call.
        Dim NB As New TNBChor

        ' Filled once before the person loop; nothing inside the loop touches these blocks again.
        FIllB_DekDaneOrgan(RSA, IdentRaportu, 0)
        FillB_DaneIdentPlatnika(2)

        Dim bZakladDo20 As Boolean
        Dim DR As DataRow
        For Each DR In _Osoby.Rows
            ' _Osoba is replaced for every row and every query below is keyed by _Osoba.ID, so
            ' each row of _Osoby needs an ID column.
            _Osoba = New Kadry.cPracownik(DR.Item("ID"))

            ' Only Ldni, KodChor and Kwota are cleared per person; DataOD, DataDo and Kod still
            ' hold the previous person's last values until a branch overwrites them.
            NB.Ldni = 0
            NB.KodChor = ""
            NB.Kwota = 0

            ' Reset for each person, so the absence and wage queries below always run with it
            ' False; it changes only just before the benefit section.
            _OkresyOrygOkres = False

            ' Absence entries from GetNB2 take dates, day count and both codes from NB2, but Kwota
            ' is forced to 0, so they report periods without amounts. Example: two unpaid-leave
            ' periods give NBil = 2 and two calls to FillRSA_FillPrac.
            NBil = GetNB2(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Urlopbezplatny, NB2, True)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = 0
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Each GetNB2 call refills NB2, so the entries of the previous type must be sent
            ' before this call, as the loop above does.
            NBil = GetNB2(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopBezplatnyObligatoryjny, NB2, True)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = 0
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' GetNB returns at most one match as a Boolean, so this type yields at most one entry
            ' per person. The entry is sent with the DataOD, DataDo and Kod that NB holds after
            ' the call, Ldni and Kwota are forced to 0, and KodChor keeps whatever value the last
            ' entry left there.
            If GetNB(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopZdrowotny, NB.DataOD, NB.DataDo, NB.Kod, "", True) Then
                NB.Ldni = 0
                NB.Kwota = 0
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If

            ' Same handling as the previous block, giving at most one more entry for the
            ' replacement variant.
            If GetNB(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopZdrowotnyZast, NB.DataOD, NB.DataDo, NB.Kod, "", True) Then
                NB.Ldni = 0
                NB.Kwota = 0
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If


            ' GetNB2 is passed True for its last argument here and for both unpaid-leave types.
            NBil = GetNB2(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobecnoscnieusprawiedliwiona, NB2, True)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = 0
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' The only GetNB2 call that passes False as its last argument; entries are otherwise
            ' handled like the other absences.
            NBil = GetNB2(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobecnoscusprawiedliwiona, NB2, False)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = 0
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Dates are cleared so the amount-only entries below carry no period; each of them
            ' sets Ldni to 1.
            NB.DataOD = Nothing
            NB.DataDo = Nothing

            ' GetObliczonaKwota totals one component type over all periods (enWszystkie), and the
            ' entry is sent only when that total is non-zero, so a negative total is reported too.
            ' Example: a total of 350.00 gives one entry with Kod 211, Ldni 1 and no dates, while
            ' 0 gives none.
            NB.Kwota = GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasPorodowy, Place.enTObliczOkres.enWszystkie, 0)
            If NB.Kwota <> 0 Then
                NB.Kod = "211"
                NB.Ldni = 1
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If

            ' Both this component and the next map to code 212; when both totals are non-zero they
            ' go out as two separate entries, not one summed entry.
            NB.Kwota = GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasWyrownawczy, Place.enTObliczOkres.enWszystkie, 0)
            If NB.Kwota <> 0 Then
                NB.Kod = "212"
                NB.Ldni = 1
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If

            NB.Kwota = GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasWyrownawczy100, Place.enTObliczOkres.enWszystkie, 0)
            If NB.Kwota <> 0 Then
                NB.Kod = "212"
                NB.Ldni = 1
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If

            ' Both this component and the next map to code 213 and, like 212, produce one entry
            ' each when non-zero.
            NB.Kwota = GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasPogrzebowy, Place.enTObliczOkres.enWszystkie, 0)
            If NB.Kwota <> 0 Then
                NB.Kod = "213"
                NB.Ldni = 1
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If

            NB.Kwota = GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasPogrzebowy100, Place.enTObliczOkres.enWszystkie, 0)
            If NB.Kwota <> 0 Then
                NB.Kod = "213"
                NB.Ldni = 1
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If


            'UZUPEŁNIENIE RSA 


            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, "331", Place.enSkladnikiTraktujJako.WynChorob, NB2, False, 0)
            ' From here on, GetNBtb pairs an absence type with a code and a component type and
            ' returns entries with their own Kwota, which is copied, unlike in the GetNB2 loops.
            ' Kod is taken from the returned entry, not from the literal passed in. The wage calls
            ' pass False where the benefit calls further down pass bZakladDo20.
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"331"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Nieobzpowoduchoroby100Wyn is queried three times, with code and component pairs
            ' 331/WynChorob, 333/WynChorob100 and 334/WynChorob100FGSP; each call returns its own
            ' entries.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, "331", Place.enSkladnikiTraktujJako.WynChorob, NB2, False, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"331"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' NieobzpowoduchorobyWyn is queried a second time, now paired with code 332 and
            ' WynChorobFGSP.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, "332", Place.enSkladnikiTraktujJako.WynChorobFGSP, NB2, False, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"332"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn, "331", Place.enSkladnikiTraktujJako.WynChorob70, NB2, False, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"331"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, "333", Place.enSkladnikiTraktujJako.WynChorob100, NB2, False, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"333"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, "334", Place.enSkladnikiTraktujJako.WynChorob100FGSP, NB2, False, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"334"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Read from _Firma inside the person loop; it feeds both the flag passed to every
            ' following GetNBtb call and _OkresyOrygOkres.
            bZakladDo20 = _Firma.ZakladDo20osob
            ' Stays at this value until the next person resets it. Example: when ZakladDo20osob is
            ' False, _OkresyOrygOkres becomes True and the benefit queries receive False.
            _OkresyOrygOkres = Not bZakladDo20

            ' Sickness benefit: four absence and component combinations follow, three sent under
            ' 313 and one under 314.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, "313", Place.enSkladnikiTraktujJako.ZasilekChorobowy100UbezpChor, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod  '"313"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, "313", Place.enSkladnikiTraktujJako.ZasilekChorobowy70, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod  '"313"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, "314", Place.enSkladnikiTraktujJako.ZasilekChorobowy100, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas, "313", Place.enSkladnikiTraktujJako.ZasilekChorobowy, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"313"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Two care-leave absence types both use code 312 and ZasilekOpiekunczy, each giving
            ' its own entries.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Urlopopiekunczy, "312", Place.enSkladnikiTraktujJako.ZasilekOpiekunczy, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"312"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopopiekunczyCzlonek, "312", Place.enSkladnikiTraktujJako.ZasilekOpiekunczy, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"312"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' All absence types from here to the paternity call are queried with code 311. The
            ' last argument is 141 here, 8001 and 8002 in two later calls and 0 in every other
            ' call; it is passed through unchanged.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Urlopmacierzynski, "311", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, NB2, bZakladDo20, 141)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod '"311"
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopMacierzynski80, "311", Place.enSkladnikiTraktujJako.ZasilekMacierzynski80, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy, "311", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, NB2, bZakladDo20, 8001)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80, "311", Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80, "311", Place.enSkladnikiTraktujJako.ZasilekRodzicielski80, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60, "311", Place.enSkladnikiTraktujJako.ZasilekRodzicielski60, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.UrlopOjcowski, "311", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, NB2, bZakladDo20, 8002)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = NB2(R).Ldni
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' For the three rehabilitation types, Ldni is always sent as 1 instead of NB2's day
            ' count, while dates, codes and amount come from the entry.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, "321", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 1
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90, "321", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny90, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 1
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100, "322", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny100, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 1
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Each call from here to code 326 sends Ldni 0, so these entries carry dates, codes
            ' and an amount but no day count.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpChor, "323", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpWyp, "324", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny100, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpChor, "317", Place.enSkladnikiTraktujJako.ZasilekChorobowy, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpWyp, "318", Place.enSkladnikiTraktujJako.ZasilekChorobowy100, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuOpiekunczego, "316", Place.enSkladnikiTraktujJako.ZasilekOpiekunczy, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiego, "315", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Shares code 315 with the previous call but is paired with
            ' ZasilekMacierzynskiDodatkowy80 instead of ZasilekMacierzynski.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuOjcowskiego, "315", Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Pairs a wage component with code 335, but unlike the wage calls above it passes
            ' bZakladDo20 instead of False.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieWynChorSrPrac, "335", Place.enSkladnikiTraktujJako.WynChorob, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Codes 320 and 326 are each queried twice, with different absence types and component
            ' types.
            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod60, "320", Place.enSkladnikiTraktujJako.ZasilekRodzicielski60, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod80, "320", Place.enSkladnikiTraktujJako.ZasilekRodzicielski80, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod, "326", Place.enSkladnikiTraktujJako.ZasilekMacierzynski80, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            NBil = GetNBtb(_Osoba.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod80, "326", Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, NB2, bZakladDo20, 0)
            For R = 1 To NBil
                NB.DataOD = NB2(R).DataOD
                NB.DataDo = NB2(R).DataDo
                NB.Ldni = 0
                NB.Kod = NB2(R).Kod
                NB.KodChor = NB2(R).KodChor
                NB.Kwota = NB2(R).Kwota
                FillRSA_FillPrac(NB)
                b_Pusty = False
            Next

            ' Code 220 is sent only for a positive total, unlike 211 to 213, which accept any
            ' non-zero total; zero or negative totals give no entry. The dates are cleared again
            ' because the loops above set them.
            NB.Kwota = GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.UwzglednijwRSA220, Place.enTObliczOkres.enWszystkie, 0)
            If NB.Kwota > 0 Then
                NB.Kod = "220"
                NB.DataOD = Nothing
                NB.DataDo = Nothing
                NB.Ldni = 1
                FillRSA_FillPrac(NB)
                b_Pusty = False
            End If

            ' Progress advances by MessageStep for every person, including people with no entries.
            MessageZaawansowanie += MessageStep
            Message.ShowStatus(MessageZaawansowanie)
        Next

        ' The OPLR statement is filled after all persons, whether or not any entry was written.
        fillB_Oswiadczenie("OPLR")
        ' An empty declaration is recorded by appending the RSA value and a comma, so calling the
        ' function again while empty appends a second copy.
        If b_Pusty = True Then
            _EmptyList &= RSA & ","
        End If
        ' True here means empty, so callers treat a True result as nothing reported.
        Return b_Pusty
    End Function
#End Region

#End Region
End Class
