' Writes the RSA and RCA parts of a ZUS declaration into the shared XML Writer. For RSA,
' Fill_RSA_Prac gathers one employee's absences, benefit periods, back-payments and computed
' amounts from helper queries, and hands each one to FillRSA_FillPrac, which writes one block III
' entry. For RCA, Fill_RCA writes the document header, the payer block and block V, runs
' Fill_RCA_Prac for each employee ID in _PracIDSql, and advances the progress counter. Both depend
' on class state: Writer must be open in the right place, and privRok/privMies give the month.
' _OkresyOrygOkres is changed while RSA entries are being collected.
Imports Lanlerix.Threading
Imports Lanlerix.Common.ADO
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Kadry.Models
Imports Lanlerix.Kadry
Imports Lanlerix.Kadry.cConsts

Partial Public Class ZUSXML
    Inherits BaseLogic


    'Message

#Region "DANE RSA o zmianach"
    ''' <summary>
    ''' Builds every RSA entry for one employee by running a fixed sequence of queries, each
    ''' followed by a copy into TbWyn and a FillRSA_FillPrac call. Entries are written in this
    ''' order: unpaid leave, unexcused and excused absences, amount-only items, sick pay, benefits,
    ''' back-payments, then the contribution amount. Changing the order changes the XML order. It
    ''' can also change carried-over TbWyn fields.
    ''' </summary>
    Private Function Fill_RSA_Prac(ByVal PracID As Long) As Boolean

        ' Starts True and becomes False as soon as any entry is written. The function therefore
        ' returns True only when the employee produced no RSA entry at all.
        Dim RSA_Data As Boolean = True
        ' Filled by the GetNB2/GetNBtb/GetNBtb3 calls. Each loop reads it from index 1 to the
        ' returned count, so a count of 0 skips the loop and writes nothing for that section.
        Dim Tb() As TNBChor = Nothing
        ' One record is reused for every entry. Only the fields a section assigns are refreshed.
        ' For example, KodChor is not set by the GetNB sections or the amount-only sections, so it
        ' keeps whatever the previous section left there.
        Dim TbWyn As TNBChor = Nothing
        Dim i As Integer
        Dim MaxI As Long

        Dim Prac As New Kadry.cPracownik(PracID)
        ' Reset to False before anything is collected. It is later set from the company-size flag
        ' just before the benefit sections, and is not restored before the function returns.
        _OkresyOrygOkres = False

        'Urlop bezplatny 
        MaxI = GetNB2(Prac.ID, CzasPracy.enNieobecnosciTypy.Urlopbezplatny, Tb, True)
        ' Unpaid leave carries no amount. Kwota is forced to 0, so FillRSA_FillPrac writes the day
        ' count (p5) but never an amount (p6).
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = 0
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Urlop bezplatny obligatoryjny
        MaxI = GetNB2(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopBezplatnyObligatoryjny, Tb, True)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = 0
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        ' GetNB yields at most one period per type, unlike the loops that use GetNB2. It fills the
        ' dates and Kod directly in TbWyn, and its Boolean result decides whether an entry is
        ' written.
        If GetNB(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopUbezplatnymacierzynski, TbWyn.DataOD, TbWyn.DataDo, TbWyn.Kod, "", True) Then
            ' With Ldni 0 and Kwota 0, FillRSA_FillPrac writes neither p5 nor p6, so this entry
            ' carries only the code and dates.
            TbWyn.Ldni = 0
            TbWyn.Kwota = 0
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If

        If GetNB(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopUbezplatnyRodzicielski, TbWyn.DataOD, TbWyn.DataDo, TbWyn.Kod, "", True) Then
            TbWyn.Ldni = 0
            TbWyn.Kwota = 0
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If

        MaxI = GetNB2(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobecnoscnieusprawiedliwiona, Tb, True)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = 0
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (nie związek z chorobą)
        MaxI = GetNB2(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobecnoscusprawiedliwiona, Tb, False)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = 0
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Wpisz Przestój
        TbWyn.DataOD = Nothing
        TbWyn.DataDo = Nothing
        ' Each amount-only block below follows the same pattern. A non-zero computed amount
        ' produces one entry with a fixed code and Ldni 1. A zero amount skips the entry, and
        ' TbWyn.Kod keeps its previous value.
        TbWyn.Kwota = GetObliczonaKwota(Prac.ID, 127, 0, 0, False)
        ' The test is non-zero, but FillRSA_FillPrac writes p6 only for positive amounts. An
        ' amount of -10 still produces an entry: with Ldni 1 it gets p5 = 1 and no p6.
        If TbWyn.Kwota <> 0 Then
            TbWyn.Kod = "211"
            TbWyn.Ldni = 1
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If

        'Nieobecności usprawiedliwione (nie związek z chorobą)
        TbWyn.Kwota = GetObliczonaKwota(Prac.ID, 129, 0, 0, False)
        If TbWyn.Kwota <> 0 Then
            ' Codes 129 and 130 both map to "212". If both amounts are non-zero, two separate
            ' entries with the same code are written.
            TbWyn.Kod = "212"
            TbWyn.Ldni = 1
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If

        'Wpisz Przestój FGSP
        TbWyn.Kwota = GetObliczonaKwota(Prac.ID, 130, 0, 0, False)
        If TbWyn.Kwota <> 0 Then
            TbWyn.Kod = "212"
            TbWyn.Ldni = 1
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If
        
        'Wpisz urlop bezplatny
        TbWyn.Kwota = GetObliczonaKwota(Prac.ID, 125, 0, 0, False)
        If TbWyn.Kwota <> 0 Then
            TbWyn.Kod = "213"
            TbWyn.Ldni = 1
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If

        'Wpisz urlop bezplatny ojcowski
        TbWyn.Kwota = GetObliczonaKwota(Prac.ID, 126, 0, 0, False)
        If TbWyn.Kwota <> 0 Then
            ' Like the pair above, codes 125 and 126 both produce code "213" entries, one for each
            ' non-zero amount.
            TbWyn.Kod = "213"
            TbWyn.Ldni = 1
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If

        'Nieobecności usprawiedliwione (Wynagrodzenie Chorobowe)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, "331", Place.enSkladnikiTraktujJako.WynChorob, Tb, False, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wynagrodzenie 100 Chorobowe Pracownicze)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, "", Place.enSkladnikiTraktujJako.WynChorob100, Tb, False, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wynagrodzenie 100 Chorobowe FGŚP)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, "334", Place.enSkladnikiTraktujJako.WynChorob100FGSP, Tb, False, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wynagrodzenie Chorobowe FGŚP)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, "332", Place.enSkladnikiTraktujJako.WynChorobFGSP, Tb, False, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wynagrodzenie 70 Chorobowe)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn, "331", Place.enSkladnikiTraktujJako.WynChorob70, Tb, False, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next


        ' The company-size flag is read once here and reused for all remaining sections, both as
        ' the argument to GetNBtb and to set _OkresyOrygOkres.
        Dim F As New Firma(False)
        Dim ZakladDo20osob As Boolean = F.ZakladDo20osob

        ' Set before the benefit queries, so any member reading _OkresyOrygOkres during the calls
        ' below sees the inverse of ZakladDo20osob. The earlier wage sections ran with it False.
        _OkresyOrygOkres = Not ZakladDo20osob

        'Nieobecności usprawiedliwione (Wynagrodzenie TbWyns.Nieobzpowoduchoroby100Chor, ZakladDo20osob)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, "313", Place.enSkladnikiTraktujJako.ZasilekChorobowy100UbezpChor, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wynagrodzenie 70 Chorobowe)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, "313", Place.enSkladnikiTraktujJako.ZasilekChorobowy70, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wynagrodzenie 100 Chorobowe)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, "314", Place.enSkladnikiTraktujJako.ZasilekChorobowy100, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next


        'Nieobecności usprawiedliwione (Wynagrodzenie Chorobowe)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas, "313", Place.enSkladnikiTraktujJako.ZasilekChorobowy, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next


        'Zasiłek opiekuńczy
        MaxI = GetNBtb3(Prac.ID, "4,41", "312", Place.enSkladnikiTraktujJako.ZasilekOpiekunczy, Tb, ZakladDo20osob, 0)
        ' This is the only section using GetNBtb3. It takes the comma-separated string "4,41"
        ' where the other sections pass an absence-type enum value.
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Macierzynski)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Urlopmacierzynski, "311", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Tb, ZakladDo20osob, 141)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Macierzynski 80)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopMacierzynski80, "311", Place.enSkladnikiTraktujJako.ZasilekMacierzynski80, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Macierzynski dodatkowy)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy, "325", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Tb, ZakladDo20osob, 8001)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Macierzynski dodatkowy 80)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80, "325", Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next


        'Nieobecności usprawiedliwione (Zasilek Rodzicielski 80)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80, "319", Place.enSkladnikiTraktujJako.ZasilekRodzicielski80, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Rodzicielski 60)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60, "319", Place.enSkladnikiTraktujJako.ZasilekRodzicielski60, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Macierzynski)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.UrlopOjcowski, "327", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Tb, ZakladDo20osob, 8002)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = Tb(i).Ldni
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Rehabilitacyjny - okres rehab)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, "321", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            ' The rehabilitation sections ignore the day count from Tb and always write Ldni 1.
            ' FillRSA_FillPrac therefore outputs p5 = 1 whenever it writes p5 at all.
            TbWyn.Ldni = 1
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Rehabilitacyjny - okres rehab)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90, "321", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny90, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 1
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Zasilek Rehabilitacyjny - okres rehab 100)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100, "322", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny100, Tb, ZakladDo20osob, 0)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 1
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Rehabilitacyjny Ub. Choro)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpChor, "323", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny, Tb, ZakladDo20osob, 50005)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            ' Back-payment sections force Ldni to 0, so p5 is never written for them. Only the
            ' code, the dates and, when positive, the amount appear.
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Rehabilitacyjny Ub. Wypadkowy)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpWyp, "324", Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny100, Tb, ZakladDo20osob, 50006)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Chorobowy Ub. Choro)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpChor, "317", _
                                Place.enSkladnikiTraktujJako.ZasilekChorobowy, Tb, ZakladDo20osob, 50003)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Chorobowy Ub. Wypadkowy)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpWyp, "318", _
                                Place.enSkladnikiTraktujJako.ZasilekChorobowy100, Tb, ZakladDo20osob, 50004)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek opiekuńczy)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuOpiekunczego, "316", _
                                Place.enSkladnikiTraktujJako.ZasilekOpiekunczy, Tb, ZakladDo20osob, 50002)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Macierzynski)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiego, "315", _
                                Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Tb, ZakladDo20osob, 50000)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Ojcowski)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuOjcowskiego, "328", _
                                Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Tb, ZakladDo20osob, 50001)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Wynagrodzenia Chorobowego podczas pracy)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieWynChorSrPrac, "335", _
                                Place.enSkladnikiTraktujJako.WynChorob, Tb, ZakladDo20osob, 50007)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Rodzicielskiego)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod60, "320", _
                                Place.enSkladnikiTraktujJako.ZasilekRodzicielski60, Tb, ZakladDo20osob, 60003)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Rodzicielskiego)
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod80, "320", _
                                Place.enSkladnikiTraktujJako.ZasilekRodzicielski80, Tb, ZakladDo20osob, 60002)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Macierzynksiego (Dod))
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod, "326", Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Tb, ZakladDo20osob, 60000)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next

        'Nieobecności usprawiedliwione (Wyrównanie Zasilek Macierzynksiego (Dod)) 80%
        MaxI = GetNBtb(Prac.ID, CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod80, "326", Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, Tb, ZakladDo20osob, 60001)
        For i = 1 To MaxI
            TbWyn.DataOD = Tb(i).DataOD
            TbWyn.DataDo = Tb(i).DataDo
            TbWyn.Ldni = 0
            TbWyn.Kod = Tb(i).Kod
            TbWyn.KodChor = Tb(i).KodChor
            TbWyn.Kwota = Tb(i).Kwota
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        Next
        
        'Dodaj wynagrodzenie skladke
        TbWyn.Kwota = GetObliczonaKwota(Prac.ID, 159, 0, 0, False)
        ' Unlike the amount-only blocks above, this one requires a positive amount. A negative or
        ' zero result writes nothing.
        If TbWyn.Kwota > 0 Then
            ' An integer is assigned to the string Kod, which turns it into "220".
            ' FillRSA_FillPrac later calls Length and Substring on it, so it must be a string.
            TbWyn.Kod = 220
            TbWyn.DataOD = Nothing
            TbWyn.DataDo = Nothing
            TbWyn.Ldni = 1
            FillRSA_FillPrac(Prac, TbWyn)
            RSA_Data = False
        End If

        ' True means no entry was written for this employee.
        Return RSA_Data

    End Function

    ''' <summary>
    ''' Writes one block III entry for a single period or amount. The identity of the insured person
    ''' is written as part A, and part B holds the insurance title (p1), the entry code (p2), the
    ''' start and end dates (p3/p4), an optional day count (p5) and an optional amount (p6).
    ''' </summary>
    Private Sub FillRSA_FillPrac(ByVal Prac As Kadry.cPracownik, ByVal tbwyn As TNBChor)

        WriteBlok("III")
        ' Writes the insured person's identification before part B, so every entry repeats it.
        FillB_DaneIdentUB(Prac, "A")

        Writer.WriteStartElement("B")

        Writer.WriteStartElement("p1")
        ' The insurance title is written inside p1 and is derived from the employee's insurance
        ' code after KodFiltr2 has been applied to it.
        FIllB_TytulUbezpieczenia(Prac, KodFiltr2(Prac.KodUbezpieczenia))
        Writer.WriteEndElement()

        ' Kod must not be Nothing here, because the Length test below would fail on it.
        Writer.WriteElementString("p2", tbwyn.Kod)

        WriteData_yyyMMdd("p3", tbwyn.DataOD)
        WriteData_yyyMMdd("p4", tbwyn.DataDo)
        ' The day count is dropped only for zero-amount entries whose code has at least two
        ' characters and starts with "3". Examples: code "313", Kwota 0, Ldni 5 gives no p5. Code
        ' "211", Kwota 0, Ldni 5 gives p5 = 5. Code "313", Kwota 250, Ldni 5 gives p5 and p6. Ldni
        ' 0 never gives p5.
        If tbwyn.Kwota = 0 Then
            If (tbwyn.Kod.Length > 1 AndAlso tbwyn.Kod.Substring(0, 1) = "3") Then
            ElseIf tbwyn.Ldni > 0 Then
                Writer.WriteElementString("p5", FNum0(CDec(tbwyn.Ldni)))
            End If
        ElseIf tbwyn.Ldni > 0 Then
            Writer.WriteElementString("p5", FNum0(CDec(tbwyn.Ldni)))
        End If

        ' Zero and negative amounts are never written as p6.
        If tbwyn.Kwota > 0 Then
            Writer.WriteElementString("p6", FNum2(tbwyn.Kwota))
        End If

        ' The first call closes B. The second closes the element still open from WriteBlok, which
        ' relies on WriteBlok opening exactly one element and FillB_DaneIdentUB leaving none open.
        Writer.WriteEndElement()
        Writer.WriteEndElement()
    End Sub

#End Region

#Region "DANE RCA"
    ''' <summary>
    ''' Writes a complete ZUSRCA document. It writes header I, payer block II, one section per
    ''' employee through Fill_RCA_Prac, and then block V.
    ''' </summary>
    Private Function Fill_RCA() As Boolean

        ' Stays True unless some Fill_RCA_Prac call returns False. Once False, it stays False for
        ' the rest of the loop, and it is also True when there are no employees.
        Dim RCA_Data As Boolean = True


        ' The element opened here is left open through all the blocks below. The last
        ' WriteEndElement in this function closes it.
        WriteDokument("ZUSRCA")
        Writer.WriteStartElement("I")
        Writer.WriteStartElement("p1")
        Writer.WriteElementString("p1", Identyfikator)
        WriteData_yyyMM("p2", DateSerial(privRok, privMies, 1))
        Writer.WriteEndElement()
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")

        ' _PracIDSql is pasted after IN as it stands, already wrapped in parentheses, so it must hold
        ' a non-empty comma-separated list of IDs. An empty value leaves "IN ()", which is not valid SQL.
        Dim Pracownicy As DataTable = GetQuery(ConnectionString, "SELECT ID FROM pracownicy WHERE ID IN " & _PracIDSql, False, "ADO.NET")

        ' Spreads 100 units of progress over the employee rows; for example, 4 rows give 25 per
        ' employee. Because / is floating-point division, zero rows divide by 0 without a
        ' DivideByZeroException, and the loop then runs zero times.
        MessageStep = 100 / Pracownicy.Rows.Count

        For Each prrow As DataRow In Pracownicy.Rows
            Dim PracID As Long = CLng(prrow("id"))
            ' Fill_RCA_Prac is called for every employee even after one has failed, so a failure
            ' does not stop later employees from being written.
            If Not Fill_RCA_Prac(PracID) Then RCA_Data = False
            ' Adds to the existing MessageZaawansowanie value, which this function does not reset.
            ' The status shown is that running total converted to an integer.
            MessageZaawansowanie += MessageStep
            Message.ShowStatus(CInt(MessageZaawansowanie))
        Next
        ' Block V is written after all employee sections, so it comes last in the document.
        FillB_DataWypelnienia("V")

        ' This closes the document element from WriteDokument("ZUSRCA"). It assumes every block
        ' written above has already closed its own elements.
        Writer.WriteEndElement()

        ' True only if every Fill_RCA_Prac call returned True.
        Return RCA_Data
    End Function
#End Region

End Class
