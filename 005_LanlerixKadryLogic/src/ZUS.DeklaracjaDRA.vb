' Builds ZUS declaration blocks by passing formatted values to PID between literal opening and
' closing tag strings, so the order of the PID calls is the layout of the output. FillRSA_FillPrac
' writes one person's block from _Osoba and a TNBChor record. Fill_DRA reads computed payroll and
' UZ amounts for the period privROK/privMIES and writes a chain of summary sections, carrying the
' running totals Suma, ZUP and SumaLDS from section to section. The other Fill_ methods only call
' FillB_ helpers in a set order for each registration form, and they share the _Firma instance,
' which Fill_ZIPA replaces.
Partial Public Class ZUS
    Inherits BaseLogic


#Region " Private "

    ''' <summary>
    ''' Passed to fillB_Oswiadczenie by Fill_ZPA and Fill_ZFA; the other form builders in this class
    ''' pass OPL1 instead.
    ''' </summary>
    Private Const OPL2 As String = "OPL2"

#End Region


#Region " Deklaracje ZUS. "

    ''' <summary>
    ''' Writes one DDORSA block for the current _Osoba, with period, day count, code and amount
    ''' taken from struct, and ends with the fillB_SYSTEM fields before the closing tag.
    ''' </summary>
    Private Sub FillRSA_FillPrac(ByVal struct As TNBChor)
        PID("<DDORSA>")
        PID(Fmt(_Osoba.Nazwisko, enfTyp.fstr, 31))
        PID(Fmt(_Osoba.Imie, enfTyp.fstr, 22))
        ' The one-character identifier type written here also picks the value written in the next
        ' field.
        PID(Fmt(_Osoba("zus_identyfikator", ""), enfTyp.fstr, 1))

        Dim identyfikator As String = ""
        ' "R" and any code not listed leave identyfikator empty, so the identifier field is
        ' formatted from an empty string.
        Select Case _Osoba("zus_identyfikator", "").ToString()
            Case "P" : identyfikator = _Osoba.PESEL
            Case "N" : identyfikator = _Osoba.NIP
            Case "R" : identyfikator = ""
            Case "1", "2" : identyfikator = CStr(_Osoba("doknumer", ""))
        End Select
        PID(Fmt(identyfikator, enfTyp.FSTRbezMYS, 11)) ' PESEL,NIP,REGON,Dowod,paszport itp. (obrzucane mysmi)

        PID(Fmt(KodFiltr2(_Osoba.KodUbezpieczenia), enfTyp.fstr, 6))
        PID(Fmt(struct.Kod, enfTyp.fstr, 3))

        ' Only DataOD is tested; when it equals the default Date both date fields become four
        ' spaces, even if DataDo is set.
        If struct.DataOD <> Nothing Then
            PID(Fmt(struct.DataOD, enfTyp.fddmm, 0))
            PID(Fmt(struct.DataDo, enfTyp.fddmm, 0))
        Else
            PID(Space(4))
            PID(Space(4))
        End If

        ' With a nonzero amount, Ldni is always written. With a zero amount, codes 121 and 122 are
        ' blank only when Ldni is 0, codes 311 to 314 are always blank, and all other codes write
        ' Ldni; for example Kod "311" with Kwota 0 and Ldni 5 writes two spaces.
        If struct.Kwota = 0 Then
            Select Case struct.Kod
                Case "121", "122" : If struct.Ldni = 0 Then PID(Space(2)) Else PID(Fmt(struct.Ldni, enfTyp.fnum, 2))
                Case "311", "312", "313", "314" : PID(Space(2))
                Case Else : PID(Fmt(struct.Ldni, enfTyp.fnum, 2))
            End Select
        Else : PID(Fmt(struct.Ldni, enfTyp.fnum, 2))
        End If

        PID(Fmt(struct.KodChor, enfTyp.fstrkod, 2))
        PID(Fmt(struct.Kwota, enfTyp.fcurbezzera, 7))

        fillB_SYSTEM()

        PID("</DDORSA>")
    End Sub

    Private Sub Fill_DRA()

        ' Called with -1L before any output and before any GetObliczonaKwota or UZkwoty read
        ' below, so it has to stay first.
        ObliczUmowyZlecenia(-1L)

        PID("<DADRA>")
        PID(Fmt("3", enfTyp.fnum, 1))
        ' IdentRaportu, month and year are joined into one field; the same field is written again
        ' at the end of OPLS.
        PID(Fmt(IdentRaportu, enfTyp.fstr, 2) + Fmt(privMIES, enfTyp.fnum, 2) + Fmt(privROK, enfTyp.fnum, 4))
        PID(Fmt(DataNadania, enfTyp.fddmmrrrr, 0))
        PID(Space(6))
        PID(Space(12))
        PID("</DADRA>")

        FillB_DaneIdentPlatnika(2)
        PID("<INN7>")
        Dim Pozycje As Long = 0
        Dim SumaEtatow As Decimal = 0
        ' One batch: a temp table collects employee IDs from the payroll query and the UZ query
        ' for the first day of the month, then the final SELECT returns etat and etat1 once for
        ' each distinct ID.
        Dim SQL As String = "CREATE TABLE #MyTempTable (id INT)" & vbNewLine
        SQL += "INSERT INTO #MyTempTable " & _PlaceLogic.ObliczonePlaceSQlPrac(DateSerial(privROK, privMIES, 1)) & vbNewLine
        SQL += "INSERT INTO #MyTempTable " & _PlaceLogic.ObliczoneUZSQlPrac(DateSerial(privROK, privMIES, 1), True) & vbNewLine

        SQL += "SELECT etat,etat1 FROM pracownicy WHERE ID IN (SELECT DISTINCT id FROM #MyTempTable)"
        Dim dt As DataTable = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        ' With no rows the count field is 0; both branches write the same eight zero characters
        ' after it.
        If Not Lanlerix.Common.ADONET.IsRecord(dt) Then
            PID(Fmt(0, enfTyp.fnum, 6))
            PID("00000000")
        Else
            For Each DR As DataRow In dt.Rows
                Pozycje += 1
                ' Counts every returned employee, but adds a ratio only when both values are
                ' nonzero; etat 1 and etat1 2 adds 0.50 after rounding to 0.01.
                If Common.ADONET.CorrectNull(DR.Item("etat"), 0) <> 0 And Common.ADONET.CorrectNull(DR.Item("etat1"), 0) <> 0 Then
                    SumaEtatow += Common.Formating.Zaokr(CDec(DR.Item("Etat") / DR.Item("etat1")), 0.01D)
                End If
            Next
            PID(Fmt(Pozycje, enfTyp.fnum, 6))
            PID("00000000")
        End If
        PID("0")

        Dim tmp As Decimal
        tmp = _PlaceLogic.StalaFinansowaGet(Place.enStaleFinansowe.ubezpieczenie_wypadkowe_procent, DateSerial(privROK, privMIES, 1), True)
        ' Scales the stored rate by 100 before formatting, so for example 0.0167 becomes 1.67.
        tmp = tmp * 100
        PID(Fmt(tmp, enfTyp.fcur, 4))
        PID("</INN7>")

        PID("<ZSDRAI>")
        ' Indices 1 to 5 and 6 to 10 form two parallel columns; index 0 is never read. Each row
        ' below writes the pair and then its sum.
        Dim sklD(10) As Decimal
        Dim ZUS_Chor, ZUS_Wypad, ZUS_Macierz As Decimal
        ' The values left in ZUS_Wypad and ZUS_Macierz are added to slots 3 and 8 below.
        GetPodstSkl_WychowawczyiMacierynskiAll(ZUS_Chor, ZUS_Wypad, ZUS_Macierz, 0D, 0D)

        ' Each slot is the computed amount over all employees (-1L, all periods) plus, for most
        ' kinds, the matching UZ value from UZkwoty; the PFRON slots and slots 3 and 8 take no UZ
        ' part.
        sklD(1) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklEmerytUB, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytUB, UZkwoty)
        sklD(2) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklEmerytPL, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytPL, UZkwoty)
        sklD(3) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklEmerytBP, Place.enTObliczOkres.enWszystkie, 0L) + ZUS_Wypad
        sklD(4) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklEmerytPFRON, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(5) = 0
        sklD(6) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklRentUB, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentUB, UZkwoty)
        sklD(7) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklRentPL, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentPL, UZkwoty)
        sklD(8) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklRentBP, Place.enTObliczOkres.enWszystkie, 0L) + ZUS_Macierz
        sklD(9) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklRentPFRON, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(10) = 0

        Dim Suma As Decimal
        ' Suma starts with slots 1, 2, 6 and 7 only; slots 3, 4, 8 and 9 are written below but
        ' never counted in it.
        Suma = sklD(1) + sklD(6) + sklD(2) + sklD(7)

        PID(Fmt(sklD(1) + sklD(2) + sklD(3) + sklD(4) + sklD(5), enfTyp.fcur, 10))
        PID(Fmt(sklD(6) + sklD(7) + sklD(8) + sklD(9) + sklD(10), enfTyp.fcur, 10))
        PID(Fmt(sklD(1) + sklD(2) + sklD(3) + sklD(4) + sklD(5) + sklD(6) + sklD(7) + sklD(8) + sklD(9) + sklD(10), enfTyp.fcur, 10))

        PID(Fmt(sklD(1), enfTyp.fcur, 10))
        PID(Fmt(sklD(6), enfTyp.fcur, 10))
        PID(Fmt(sklD(1) + sklD(6), enfTyp.fcur, 10))

        PID(Fmt(sklD(2), enfTyp.fcur, 10))
        PID(Fmt(sklD(7), enfTyp.fcur, 10))
        PID(Fmt(sklD(2) + sklD(7), enfTyp.fcur, 10))

        PID(Fmt(sklD(3), enfTyp.fcur, 10))
        PID(Fmt(sklD(8), enfTyp.fcur, 10))
        PID(Fmt(sklD(3) + sklD(8), enfTyp.fcur, 10))

        PID(Fmt(sklD(4), enfTyp.fcur, 10))
        PID(Fmt(sklD(9), enfTyp.fcur, 10))
        PID(Fmt(sklD(4) + sklD(9), enfTyp.fcur, 10))

        PID(Fmt(sklD(5), enfTyp.fcur, 10))
        PID(Fmt(sklD(10), enfTyp.fcur, 10))
        PID(Fmt(sklD(5) + sklD(10), enfTyp.fcur, 10))

        ' Clears the slots so the second block's column sums contain only the amounts set below;
        ' slots 2, 4, 5 and 10 stay zero.
        Dim K As Long
        For K = 1 To 10
            sklD(K) = 0
        Next

        sklD(1) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklChorobUB, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklChorobUB, UZkwoty)
        sklD(3) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklChorobPFRON, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(6) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklWypUB, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypUB, UZkwoty)
        sklD(7) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklWypPL, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypPL, UZkwoty)
        sklD(8) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklWypPFRON, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(9) = 0

        ' Suma grows by slots 1, 6 and 7 and is written as the section's last field.
        Suma += sklD(1) + sklD(6) + sklD(7)

        PID(Fmt(sklD(1) + sklD(2) + sklD(3) + sklD(4) + sklD(5), enfTyp.fcur, 10))
        PID(Fmt(sklD(6) + sklD(7) + sklD(8) + sklD(9) + sklD(10), enfTyp.fcur, 10))
        PID(Fmt(sklD(1) + sklD(2) + sklD(3) + sklD(4) + sklD(5) + sklD(6) + sklD(7) + sklD(8) + sklD(9) + sklD(10), enfTyp.fcur, 10))
        PID(Fmt(sklD(1), enfTyp.fcur, 10))
        PID(Fmt(sklD(6), enfTyp.fcur, 10))
        PID(Fmt(sklD(1) + sklD(6), enfTyp.fcur, 10))
        PID(Fmt(sklD(7), enfTyp.fcur, 10))
        PID(Fmt(sklD(7), enfTyp.fcur, 10))
        PID(Fmt(sklD(3), enfTyp.fcur, 10))
        PID(Fmt(sklD(8), enfTyp.fcur, 10))
        PID(Fmt(sklD(3) + sklD(8), enfTyp.fcur, 10))
        PID(Fmt(sklD(9), enfTyp.fcur, 10))
        PID(Fmt(sklD(9), enfTyp.fcur, 10))
        PID(Fmt(Suma, enfTyp.fcur, 11))
        PID("</ZSDRAI>")

        ' Must run before ZWDRA, because slot 4 is built by adding onto its own previous value.
        For K = 1 To 10
            sklD(K) = 0
        Next

        PID("<ZWDRA>")
        ' Slot 1 groups six benefit kinds, slot 3 the two "100" kinds, slot 4 the rest; slot 2
        ' stays zero.
        sklD(1) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(1) = sklD(1) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekChorobowy, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(1) = sklD(1) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekChorobowy100UbezpChor, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(1) = sklD(1) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(1) = sklD(1) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny90, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(1) = sklD(1) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekOpiekunczy, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(3) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekChorobowy100, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(3) = sklD(3) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny100, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasPorodowy, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasWyrownawczy, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasWyrownawczy100, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasPogrzebowy, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasPogrzebowy100, Place.enTObliczOkres.enWszystkie, 0L)

        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasWychowawczy, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasWychowawczySamMat, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasPielegnacyjny, Place.enTObliczOkres.enWszystkie, 0L)
        sklD(4) = sklD(4) + GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZasRodzinny1d, Place.enTObliczOkres.enWszystkie, 0L)

        PID(Fmt(sklD(1), enfTyp.fcur, 10))
        PID(Fmt(sklD(2), enfTyp.fcur, 10))
        PID(Fmt(sklD(3), enfTyp.fcur, 10))
        PID(Fmt(sklD(4), enfTyp.fcur, 10))
        Dim ZUP As Decimal
        ' ZUP is the total of the four benefit columns and is compared with Suma in the next
        ' section.
        ZUP = sklD(1) + sklD(2) + sklD(3) + sklD(4)
        PID(Fmt(ZUP, enfTyp.fcur, 11))
        PID("</ZWDRA>")


        PID("<RIVDRA>")
        ' Only one of the two fields can be nonzero: with Suma 1000 and ZUP 300 this writes 0 and
        ' SumaLDS becomes 700; with ZUP 1200 it writes 200 and SumaLDS is 0.
        PID(Fmt(IIf(ZUP - Suma > 0, ZUP - Suma, 0), enfTyp.fcur, 11))

        Dim SumaLDS As Decimal = IIf(Suma - ZUP > 0, Suma - ZUP, 0)
        PID(Fmt(SumaLDS, enfTyp.fcur, 11))
        PID("</RIVDRA>")

        PID("<ZSDRA>")
        ' The health amount is written with zero deductions, so the net field equals slot 1 and is
        ' added to SumaLDS.
        sklD(1) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklZdrow, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)
        PID(Fmt(sklD(1), enfTyp.fcur, 10))
        PID(Fmt(0, enfTyp.fcur, 10))
        sklD(2) = 0
        PID(Fmt(sklD(2), enfTyp.fcur, 10))
        PID(Fmt(sklD(1) - sklD(2), enfTyp.fcur, 11))

        SumaLDS += sklD(1) - sklD(2)

        PID("</ZSDRA>")

        PID("<ZDRAV>")
        ' FP and FGSP amounts, each including its UZ part, are written with their sum and added to
        ' SumaLDS.
        sklD(1) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklFP, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklFP, UZkwoty)
        sklD(2) = GetObliczonaKwota(-1L, Place.enSkladnikiTraktujJako.ZusSklFGSP, Place.enTObliczOkres.enWszystkie, 0L) + _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklFGSP, UZkwoty)
        PID(Fmt(sklD(1), enfTyp.fcur, 10))
        PID(Fmt(sklD(2), enfTyp.fcur, 10))
        PID(Fmt(sklD(1) + sklD(2), enfTyp.fcur, 11))

        SumaLDS += sklD(1) + sklD(2)
        PID("</ZDRAV>")

        PID("<LSKD>")
        ' Total payable: the part of Suma above ZUP plus the health net plus FP and FGSP; for
        ' example 700 + 250 + 50 writes 1000.
        PID(Fmt(SumaLDS, enfTyp.fcur, 12))
        PID("</LSKD>")


        PID("<KNDK>")
        ' All three KNDK amounts and their sum are written from freshly cleared slots, so they are
        ' zero.
        For K = 1 To 10
            sklD(K) = 0
        Next
        PID(Fmt(sklD(1), enfTyp.fcur, 10))
        PID(Fmt(sklD(2), enfTyp.fcur, 10))
        PID(Fmt(sklD(3), enfTyp.fcur, 10))
        PID(Fmt(sklD(1) + sklD(2) + sklD(3), enfTyp.fcur, 11))
        PID("</KNDK>")

        ' DDDU is written only as blank fields.
        PID("<DDDU>")
        PID(Space(6))
        PID(Space(10))
        PID(Space(10))
        PID(Space(10))
        PID(Space(1))
        PID("</DDDU>")

        ' Six zero counts, then the report identifier and DataWypelnienia.
        PID("<OPLS>")
        PID(Fmt(0, enfTyp.fnum, 5))
        PID(Fmt(0, enfTyp.fnum, 5))
        PID(Fmt(0, enfTyp.fnum, 5))
        PID(Fmt(0, enfTyp.fnum, 5))
        PID(Fmt(0, enfTyp.fnum, 5))
        PID(Fmt(0, enfTyp.fnum, 5))
        PID(Fmt(IdentRaportu, enfTyp.fstr, 2) + Fmt(privMIES, enfTyp.fnum, 2) + Fmt(privROK, enfTyp.fnum, 4))
        PID(Fmt(DataWypelnienia, enfTyp.fddmmrrrr, 0))
        PID("</OPLS>")

    End Sub

    ''' <summary>
    ''' DaneOrganizacyjne is written while _Firma is still the earlier instance; _Firma is then
    ''' replaced twice, and after this method it holds the New Firma(False) instance.
    ''' </summary>
    Private Sub Fill_ZIPA()

        FillB_DaneOrganizacyjne(ZIPA)

        'Nagłowek
        _Firma = New Firma(True)
        FillB_DaneIdentPlatnika(0)

        'Cała firma

        _Firma = New Firma(False)
        FillB_DaneIdentPlatnika(1)

        fillB_Oswiadczenie(OPL1)

    End Sub

    ''' <summary>
    ''' Sequence for the ZPA form: identity, register data, bank and other data, seat then
    ''' correspondence address, accounting office, then the OPL2 statement.
    ''' </summary>
    Private Sub Fill_ZPA()

        FillB_DaneOrganizacyjne(ZPA)
        FillB_DaneIdentPlatnika(2)
        FillB_DaneEwidPlatnikaPraw()
        FillB_DaneORachBank()
        FillB_DaneInnePlatnika()
        FillB_AdresPlatnika(Firma.enAdresTyp.Siedziby)
        FillB_AdresPlatnika(Firma.enAdresTyp.Korespondencji)
        FillB_BiuroRachunkowe()
        fillB_Oswiadczenie(OPL2)

    End Sub

    ''' <summary>
    ''' Same as Fill_ZPA but with the FillB_DaneEwidPlatnikaFiz data, the activity data and an extra
    ''' residence address between seat and correspondence.
    ''' </summary>
    Private Sub Fill_ZFA()

        FillB_DaneOrganizacyjne(ZFA)
        FillB_DaneIdentPlatnika(2)
        FillB_DaneEwidPlatnikaFiz()
        Fill_DaneoDzialalnosci()
        FillB_DaneORachBank()
        FillB_DaneInnePlatnika()
        FillB_AdresPlatnika(Firma.enAdresTyp.Siedziby)
        FillB_AdresPlatnika(Firma.enAdresTyp.Zamieszkania)
        FillB_AdresPlatnika(Firma.enAdresTyp.Korespondencji)
        FillB_BiuroRachunkowe()
        fillB_Oswiadczenie(OPL2)

    End Sub

    ''' <summary>
    ''' Shortest sequence: identity, deregistration data and the OPL1 statement.
    ''' </summary>
    Private Sub fill_ZWPA()

        FillB_DaneOrganizacyjne(ZWPA)
        FillB_DaneIdentPlatnika(2)
        FillB_WyrejestrPlatnika()
        fillB_Oswiadczenie(OPL1)

    End Sub

    Private Sub Fill_ZAA()

        FillB_DaneOrganizacyjne(ZAA)
        FillB_DaneIdentPlatnika(2)

        ' AdresSet selects each business address by its ID; only addresses whose AdresStatus is
        ' nonzero are written.
        For Each DR As DataRow In _Firma.AdresyDzialalnosci.Rows
            _Firma.AdresSet(Firma.enAdresTyp.DzialalnosciGospodarczej, DR("ID"))
            If _Firma.AdresStatus <> 0 Then
                FillB_AdresPlatnika(Firma.enAdresTyp.DzialalnosciGospodarczej)
            End If
        Next

        fillB_Oswiadczenie(OPL1)

    End Sub

    Private Sub Fill_ZBA()

        FillB_DaneOrganizacyjne(ZBA)
        FillB_DaneIdentPlatnika(2)

        ' Writes one bank-account block for each row returned for the NoweOrazDoUsuniecia type.
        For Each DR As DataRow In _Firma.RachunkiBankowe(Firma.enRachunkiTyp.NoweOrazDoUsuniecia).Rows
            FillB_RachBankPlatnika(DR)
        Next

        fillB_Oswiadczenie(OPL1)

    End Sub

#End Region


End Class
