' Builds fixed-width, tag-delimited records and writes them line by line to Plik through PID, with
' Fmt turning each raw value into its field text. Around that sit shared lookups for the rest of
' the class. FillOkresy caches the matching rows of placeokresy in _Okresy. GetNB, GetNB2 and
' GetNBtb walk those cached periods, skip any where JestWynagrodzeniewOkresie finds no computed
' pay, and read absences from the first one or more periods that have them. The Spr* checks test
' amounts for privROK/privMIES from GetObliczonaKwota and from UZkwoty via _PlaceLogic.
Imports System.Data
Imports Lanlerix.Common.ADONET
Imports System.xml
Imports Lanlerix.Common
Imports System.IO
Partial Public Class ZUS
    Inherits BaseLogic


#Region "5 Ubezpieczeniawa Opieku27  - bezrobotni od 01.02.2008"
    ''' <summary>
    ''' Emits the WNOU block as three or four lines. When KONTYN_DATA is empty, both fields are
    ''' still written as blanks (6 and 8 spaces) so the block keeps its fixed layout.
    ''' </summary>
    Private Sub FIllB_KontynuowanieUbezp()
        PID("<WNOU>")
        If _Osoba!KONTYN_DATA = "" Then
            PID(Fmt("", enfTyp.fstr, 6)) 'Kod 2
            PID(Fmt("", enfTyp.fddmmrrrr))  'Kod 3 Data poczatku ubezp          /
        Else
            PID(Fmt(_Osoba!KONTYN_KOD, enfTyp.fstr, 6)) 'Kod 2
            PID(Fmt(_Osoba!KONTYN_DATA, enfTyp.fddmmrrrr))  'Kod 3 Data poczatku ubezp          /
        End If
        PID("</WNOU>")
    End Sub
#End Region

#Region "Wspolne funkcje "


    ''' <summary>
    ''' Converts any value to a fixed-width field in three passes: per-type conversion, truncation
    ''' of string types to Dl, then padding. If the value can't be turned into a string, it is
    ''' treated as empty. For string types, Dl is both the cut and the pad width, so leaving it at 0
    ''' yields an empty string. Numbers are padded but never cut, so a value longer than Dl comes
    ''' out longer than the field.
    ''' </summary>
    Private Function Fmt(ByVal oCiag As Object, ByVal typFmt As enfTyp, Optional ByVal Dl As Integer = 0) As String
        Dim Ciag As String
        Dim c As String = ""

        Try
            Ciag = oCiag
        Catch
            Ciag = ""
        End Try


        Select Case typFmt
            Case enfTyp.fstrkod
                ' A numeric zero code such as "0" or "0.00" becomes empty, so it is written as
                ' spaces instead of a digit.
                If Val(Ciag) = 0 And IsNumeric(Ciag) Then Ciag = ""
        End Select
        Select Case typFmt
            Case enfTyp.fddmm
                If Ciag = "" Then
                    c = ""
                Else
                    c = Formating.GetFormatToShow(TypeCode.DateTime, Ciag)
                    ' Keeps characters 1-2 and 4-5 of the text returned by
                    ' Formating.GetFormatToShow.
                    c = Microsoft.VisualBasic.Left(c, 2) & Mid(c, 4, 2)
                End If
            Case enfTyp.fddmmrrrr
                If Ciag = "" Then
                    c = ""
                Else
                    c = Format(CDate(Ciag), "dd-MM-yyyy")
                    ' Example: 1 Feb 2008 formats as "01-02-2008"; taking characters 1-2, 4-5 and
                    ' 7-10 gives "01022008".
                    c = Microsoft.VisualBasic.Left(c, 2) & Mid(c, 4, 2) & Mid(c, 7, 4)
                End If

            Case enfTyp.fmmrrrr
                If Ciag = "" Then
                    c = ""
                Else
                    c = Ciag
                End If
            Case enfTyp.fcur, enfTyp.fcurbezzera
                If IsNumeric(Ciag) Then
                    ' The amount becomes a whole number of hundredths, and Int drops the
                    ' fractional part. Example: "12.345" becomes 1234.5 and then "1234"; with Dl=8
                    ' the padding pass turns it into "00001234". Because Int rounds down, a
                    ' negative value moves away from zero: -1.005 becomes -101.
                    c = CStr(Int(CDec(Ciag) * CDec(100)))
                Else
                    ' A non-numeric amount is stored as "0". That value later counts as zero
                    ' padding for fcur, and as a blank field for fcurbezzera.
                    c = 0
                End If
            Case enfTyp.fnum, enfTyp.fnumbezzera
                c = Ciag
            Case enfTyp.fstr, enfTyp.fstrkod
                c = Ciag
            Case enfTyp.FSTRL
                c = Ciag.ToLower
            Case enfTyp.FSTRU
                c = Ciag.ToUpper
            Case enfTyp.fbool
                If IsNumeric(Ciag) Then
                    ' A numeric string is converted to Boolean, so any non-zero value gives "X"
                    ' and zero gives a space. Boolean fields are one character long and are never
                    ' padded to Dl.
                    c = CStr(IIf(Ciag, "X", " "))
                Else
                    If Ciag.ToString.ToUpper = "TRUE" Then
                        c = "X"
                    Else
                        c = " "
                    End If
                End If
            Case enfTyp.FSTRbezMYS
                c = DelMyslniki(Ciag)
        End Select

        Select Case typFmt
            Case enfTyp.fstr, enfTyp.FSTRL, enfTyp.FSTRU, enfTyp.FSTRbezMYS, enfTyp.fstrkod
                If Dl < Len(c) Then c = Microsoft.VisualBasic.Left(c, Dl)
        End Select
        Select Case typFmt
            Case enfTyp.fcur, enfTyp.fnum
                ' Numbers are left-padded with zeros. Example: "1234" with Dl=6 becomes "001234".
                If Dl > Len(c) Then c = StrDup(Dl - Len(c), "0") & c
            Case enfTyp.fcurbezzera
                If c = "0" Then
                    ' The "bez zera" variants write a zero as Dl spaces instead of zeros.
                    c = Space(Dl)
                Else
                    If Dl > Len(c) Then c = StrDup(Dl - Len(c), "0") & c
                End If
            Case enfTyp.fstr, enfTyp.FSTRL, enfTyp.FSTRU, enfTyp.FSTRbezMYS, enfTyp.fstrkod
                ' Strings are left-aligned and padded on the right with spaces. Example: "ab" with
                ' Dl=6 becomes "ab" followed by four spaces.
                If Dl > Len(c) Then c = c & Space(Dl - Len(c))
            Case enfTyp.fddmm
                ' Date types ignore the caller's Dl and force their own width of 4, 8 or 6. An
                ' empty date therefore still takes the full width in spaces.
                Dl = 4
                If Dl > Len(c) Then c = c & Space(Dl - Len(c))
            Case enfTyp.fddmmrrrr
                Dl = 8
                If Dl > Len(c) Then c = c & Space(Dl - Len(c))
            Case enfTyp.fmmrrrr
                Dl = 6
                If Dl > Len(c) Then c = c & Space(Dl - Len(c))
            Case enfTyp.fnumbezzera
                If c = "0" Then
                    c = Space(Dl)
                Else
                    If Dl > Len(c) Then c = StrDup(Dl - Len(c), "0") & c
                End If
        End Select
        Return c
    End Function

    Private Sub PID(ByVal Ciag As String)
        ' Every call produces exactly one output line, so the order of PID calls is the order of
        ' lines in the file.
        Plik.WriteLine(Ciag)
    End Sub

    Private Function DelMyslniki(ByVal t As String) As String
        ' Nothing maps to an empty string, so Fmt can pass values through unchecked.
        If t Is Nothing Then Return ""
        Return t.Replace("-", "")
    End Function

    Private Function GetObliczonaKwota(ByVal PracID As Long, ByVal Typ As Place.enSkladnikiTraktujJako, Optional ByVal TypOkresu As Place.enTObliczOkres = Place.enTObliczOkres.enWszystkie, Optional ByVal SklID As Long = 0) As Decimal
        ' Always asks for the current privROK/privMIES and the payroll period type, whatever
        ' periods the caller is iterating over.
        Return _PlaceLogic.GetObliczonaKwotaZUS(privROK, privMIES, PracID, Typ, Place.enOkresTyp.Place, TypOkresu, SklID, 0)
    End Function

    ''' <summary>
    ''' Caches the period rows in _Okresy and queries again only when nothing is cached or the
    ''' OrygOkres flag differs from the previous call. The cache is keyed only on that flag, so
    ''' privROK and privMIES are read only when the query actually runs.
    ''' </summary>
    Private Sub FillOkresy(Optional ByVal OrygOkres As Boolean = False)
        Dim b As Boolean = False
        If _Okresy Is Nothing Then
            b = True
        Else
            If Not _OkresyOrygOkres = OrygOkres Then b = True
        End If
        If Not b Then Exit Sub
        _OkresyOrygOkres = OrygOkres
        Dim Q As String = "SELECT mies_id,rok_id,id FROM placeokresy WHERE typ=0 and "
        If OrygOkres Then
            ' OrygOkres selects periods by their own year and month. Otherwise periods are
            ' selected by the ZUS year and month they are reported under.
            Q &= "rok_id=" & privROK & " and " & "mies_id=" & privMIES
        Else
            Q &= "zus_rok=" & privROK & " and zus_miesiac=" & privMIES
        End If
        _Okresy = GetQuery(ConnectionString, Q, False, "ADO.NET")
        If _Okresy.Rows.Count = 0 Then
            ' After the warning, _Okresy holds an empty table. Callers' loops then find nothing:
            ' GetNB returns False and GetNB2 and GetNBtb return 0.
            MsgBox("Nie znaleziono okresów rozliczeniowych (dla ZUS) w danym okresie", MsgBoxStyle.Critical, "Błąd definicji okresów")
        End If
    End Sub

    ''' <summary>
    ''' Stops at the first period, in _Okresy row order, that has computed pay and at least one
    ''' absence of this Typ. The ByRef outputs are filled from that query's first row. When nothing
    ''' matches, it returns False and leaves the ByRef arguments untouched.
    ''' </summary>
    Private Function GetNB(ByVal PracID As Long, ByVal Typ As CzasPracy.enNieobecnosciTypy, ByRef DataOD As Date, ByRef DataDo As Date, ByRef Kod As String, Optional ByRef KodChoroby As String = "", Optional ByVal OrygOkres As Boolean = False) As Boolean
        Dim Ok As Boolean = False


        'Czytaj okresy (orginalny okres)
        FillOkresy(OrygOkres)

        For Each RWO As DataRow In _Okresy.Rows

            'czy sa place
            If JestWynagrodzeniewOkresie(PracID, RWO!id) Then
                Dim Q As String
                Q = "SELECT * FROM nieobecnosci WHERE prac_id=" & PracID
                Q &= " AND platna_rok=" & RWO!rok_id & " AND platna_mies=" & RWO!mies_id
                Q &= " AND typ=" & Typ
                Dim DT As DataTable
                DT = GetQuery(ConnectionString, Q, False, "ADO.NET")
                If IsRecord(DT) Then
                    DataOD = DT.Rows(0)!data_od
                    DataDo = DT.Rows(0)!data_do
                    Kod = DT.Rows(0)!kodnieobecnosci
                    KodChoroby = CorrectNull(DT.Rows(0)!KodChoroby, "")
                    Ok = True
                    Exit For
                End If
            End If
        Next
        Return Ok
    End Function


    ''' <summary>
    ''' Fills TbNB from index 1 and returns the number of entries, or 0 with TbNB untouched when
    ''' nothing matches. The loop does not stop at the first match: each later period with absences
    ''' resizes TbNB again and replaces its contents, so only the last such period remains.
    ''' </summary>
    Private Function GetNB2(ByVal PracID As Long, ByVal Typ As CzasPracy.enNieobecnosciTypy, ByRef TbNB() As TNBChor, Optional ByVal OrygOkres As Boolean = False) As Long
        'Czytaj okresy (orginalny okres)
        FillOkresy(OrygOkres)

        Dim IT As Integer = 0
        For Each RWO As DataRow In _Okresy.Rows

            'czy sa place
            If JestWynagrodzeniewOkresie(PracID, RWO!id) Then
                Dim Q As String
                Q = "SELECT * FROM nieobecnosci WHERE prac_id=" & PracID
                Q &= " AND platna_rok=" & RWO!rok_id & " AND platna_mies=" & RWO!mies_id
                Q &= " AND typ=" & Typ
                Dim DT As DataTable
                DT = GetQuery(ConnectionString, Q, False, "ADO.NET")
                If IsRecord(DT) Then
                    ' ReDim to Count makes Count+1 slots, and slot 0 is left unused.
                    ReDim TbNB(DT.Rows.Count)
                    IT = 1
                    For Each RWO2 As DataRow In DT.Rows
                        TbNB(IT).DataOD = RWO2("data_od")
                        TbNB(IT).DataDo = RWO2("data_do")
                        ' The day count includes both ends. Example: 1 Feb to 5 Feb gives DateDiff
                        ' 4, plus 1, for 5 days.
                        TbNB(IT).Ldni = Microsoft.VisualBasic.DateDiff(DateInterval.Day, TbNB(IT).DataOD, TbNB(IT).DataDo) + 1
                        TbNB(IT).Kod = CorrectNull(RWO2.Item("kodnieobecnosci"), "")
                        TbNB(IT).KodChor = CorrectNull(RWO2.Item("KodChoroby"), "")
                        IT += 1
                    Next
                End If
            End If
        Next
        If IT = 0 Then Return 0
        Return IT - 1
    End Function

    ''' <summary>
    ''' A period counts as paid when pl_obliczone has at least one row for this employee and period
    ''' id. A missing or null count is treated as 0.
    ''' </summary>
    Private Function JestWynagrodzeniewOkresie(ByVal PracID As Long, ByVal OkresID As Long) As Boolean
        Dim Q As String
        Dim bResult As Boolean
        Q = "SELECT count(prac_id) as ile FROM pl_obliczone WHERE prac_id=" & PracID & " and okres_id=" & OkresID
        Dim ithDT As DataTable = GetQuery(ConnectionString, Q, False, "ADO.NET")
        If ithDT.Rows.Count > 0 AndAlso CLng(CorrectNull(ithDT.Rows(0)!ile, 0)) > 0 Then
            bResult = True
        Else
            bResult = False
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Works like GetNB2 but also filters by absence code, which is quoted with doubled
    ''' apostrophes. It stops at the first matching period and splits one amount across the rows by
    ''' day count. Returns the number of rows filled, or 0 when none matched.
    ''' </summary>
    Private Function GetNBtb(ByVal PracID As Long, ByVal Typ As CzasPracy.enNieobecnosciTypy, ByVal KodNB As String, ByVal TypKwota As Place.enSkladnikiTraktujJako, ByRef TbNB() As TNBChor, Optional ByVal OrygOkres As Boolean = False, Optional ByVal SklID As Long = 0) As Long
        Dim Ok As Boolean = False

        'Czytaj okresy (orginalny okres)
        FillOkresy(OrygOkres)
        Dim IT As Integer

        Dim IL As Long
        Dim ILpoz As Long
        Dim kwota, sklad As Decimal

        IT = 0

        For Each RWO As DataRow In _Okresy.Rows

            'czy sa place
            If JestWynagrodzeniewOkresie(PracID, RWO!id) Then
                Dim Q As String
                Q = "SELECT * FROM nieobecnosci WHERE prac_id=" & PracID
                Q &= " AND platna_rok=" & RWO!rok_id & " AND platna_mies=" & RWO!mies_id
                Q &= " AND typ=" & Typ & " and kodnieobecnosci='" & Replace(KodNB, "'", "''") & "'"
                Dim DT As DataTable
                DT = GetQuery(ConnectionString, Q, False, "ADO.NET")
                If IsRecord(DT) Then
                    ReDim TbNB(DT.Rows.Count)
                    IT = 1
                    For Each RWO2 As DataRow In DT.Rows
                        TbNB(IT).DataOD = RWO2("data_od")
                        TbNB(IT).DataDo = RWO2("data_do")
                        TbNB(IT).Ldni = Microsoft.VisualBasic.DateDiff(DateInterval.Day, TbNB(IT).DataOD, TbNB(IT).DataDo) + 1
                        TbNB(IT).Kod = RWO2("kodnieobecnosci")
                        TbNB(IT).KodChor = CorrectNull(RWO2.Item("KodChoroby"), 0)
                        ' IL accumulates the total absence days across all rows. It is the divisor
                        ' of the amount below.
                        IL += TbNB(IT).Ldni
                        IT += 1
                    Next
                    ILpoz = IT - 1

                    'tutaj obliczanie podstawy choroby skladki chorob wyp
                    kwota = GetObliczonaKwota(PracID, TypKwota, Place.enTObliczOkres.enWszystkie, SklID)
                    ' The daily rate comes from Formating.Zaokr applied to the amount per day with
                    ' a 0.01 step.
                    sklad = Formating.Zaokr((kwota / IL), 0.01)
                    For IT = 1 To ILpoz
                        If IT = ILpoz Then
                            ' The last row takes whatever is left rather than rate times days, so
                            ' the row amounts always add up to kwota exactly. Example: kwota 70
                            ' over rows of 3 and 4 days gives a rate of 10; the first row gets 30
                            ' and the last gets the remaining 40.
                            TbNB(IT).Kwota = kwota
                        Else
                            TbNB(IT).Kwota = sklad * TbNB(IT).Ldni
                            kwota -= TbNB(IT).Kwota
                        End If
                    Next
                    Exit For
                End If
            End If
        Next
        Return ILpoz
    End Function


    ''' <summary>
    ''' Returns True only when none of the seven listed social-insurance flags of _Osoba is set and
    ''' the health contribution is positive. For PlaceIUmowy, the contract amount from UZkwoty and
    ''' the payroll amount are added together. Any set flag gives False immediately.
    ''' </summary>
    Private Function SprSaTylkoZdrowotne(ByVal PracID As Long, ByVal TrybPlaceUmowy As Place.enOkresTyp) As Boolean
        If _Osoba("UbezpSpol_EMER", False) = False And _
            _Osoba("UbezpSpol_RENT", False) = False And _
            _Osoba("UbezpSpol_CHOR", False) = False And _
            _Osoba("UbezpSpol_WYPAD", False) = False And _
            _Osoba("UbezpSpolDobr_EMER", False) = False And _
            _Osoba("UbezpSpolDobr_RENT", False) = False And _
            _Osoba("UbezpSpolDobr_CHOR", False) = False Then
            'Sprawdza Czy Zdrowotne
            Dim fwartosc As Decimal

            Select Case TrybPlaceUmowy
                Case Place.enOkresTyp.UmowyZlecenia, Place.enOkresTyp.PlaceIUmowy
                    fwartosc = _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)
            End Select
            Select Case TrybPlaceUmowy
                Case Place.enOkresTyp.Place, Place.enOkresTyp.PlaceIUmowy
                    fwartosc = fwartosc + GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusSklZdrow, Place.enTObliczOkres.enWszystkie, 0)
            End Select
            Return IIf(fwartosc > 0, True, False)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True as soon as any of the four contribution bases is positive. Contract amounts
    ''' from UZkwoty are checked first, then payroll amounts, as the mode allows.
    ''' </summary>
    Private Function SprSaZUS(ByVal PracID As Long, ByVal TrybPlaceUmowy As Place.enOkresTyp) As Boolean
        Select Case TrybPlaceUmowy
            Case Place.enOkresTyp.UmowyZlecenia, Place.enOkresTyp.PlaceIUmowy
                If _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, UZkwoty) > 0 Then Return True
                If _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, UZkwoty) > 0 Then Return True
                If _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstFPiFGSP, UZkwoty) > 0 Then Return True
                If _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstZdrow, UZkwoty) > 0 Then Return True
        End Select

        Select Case TrybPlaceUmowy
            Case Place.enOkresTyp.Place, Place.enOkresTyp.PlaceIUmowy
                If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstEmerytRent, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
                If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstChorobWyp, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
                If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstFPiFGSP, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
                If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZusPodstZdrow, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        End Select
        Return False
    End Function
    Private Function SprSaZUSLubZasilki(ByVal PracID As Long, ByVal KodZUS As String, ByVal TrybPlaceUmowy As Place.enOkresTyp) As Boolean
        If SprSaZUS(PracID, TrybPlaceUmowy) Then Return True
        ' Family and care allowances count in every mode. They are always read from the payroll
        ' amounts of the current period.
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasRodzinny1d, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasPielegnacyjny, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        ' The two child-care allowances are considered only when the first five characters of
        ' KodZUS match none of the three listed codes.
        If Not ZusCzyKod5Jest(KodZUS, "12100", "12110", "12400") Then
            '-Czy jest kod ubezp z 17? (wychowawczy) Jest, wiec jest zasilek przyslugujacy -  jest taki przypadek
            If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasWychowawczy, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
            If GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasWychowawczySamMat, Place.enTObliczOkres.enWszystkie, 0) > 0 Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Codes starting with "04" or "2240" are returned unchanged. Any other code keeps only its
    ''' last two characters after the prefix "5000". Example: "011000" becomes "500000".
    ''' </summary>
    Private Function GetKodUmowZlecen(ByVal ID As Long) As String
        If Microsoft.VisualBasic.Left(_Osoba.KodUbezpieczenia, 2) = "04" Then
            Return _Osoba.KodUbezpieczenia
        ElseIf Microsoft.VisualBasic.Left(_Osoba.KodUbezpieczenia, 4) = "2240" Then
            Return _Osoba.KodUbezpieczenia
        Else
            Return "5000" & Microsoft.VisualBasic.Right(_Osoba.KodUbezpieczenia, 2)
        End If
    End Function

    Private Function SprPrzekroczenie(ByVal ID As Long) As Boolean
        ' Any positive value of PODST_ROCZNA_PRZEKROCZ counts as exceeded.
        If _Osoba!PODST_ROCZNA_PRZEKROCZ > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Turns a ZUS year and month into the rok and miesiac of the first matching placeokresy row,
    ''' overwriting the ByRef arguments. When no row matches, they keep the values passed in.
    ''' </summary>
    Private Sub GetRokMiesOblicz(ByRef Rok As Long, ByRef Mies As Long)
        Dim Q As String = "SELECT rok,miesiac FROM placeokresy WHERE zus_rok=" & Rok & " and zus_miesiac=" & Mies
        Dim DT As DataTable
        DT = GetQuery(ConnectionString, Q, False, "ADO.NET")
        If Not IsRecord(DT) Then
        Else
            Rok = DT.Rows(0)!Rok
            Mies = DT.Rows(0)!Miesiac
        End If
    End Sub


    ''' <summary>
    ''' Loads the employee to read the insurance code, then delegates to the string overload.
    ''' </summary>
    Private Function ZusCzyKod5Jest(ByVal PracID As Long, ByVal ParamArray Kody() As String) As Boolean
        Dim oPrac As New Kadry.cPracownik(PracID)
        Return ZusCzyKod5Jest(oPrac.KodUbezpieczenia.ToString(), Kody)
    End Function

    Private Function ZusCzyKod5Jest(ByVal KodZUS As String, ByVal ParamArray Kody() As String) As Boolean
        Return ZusCzyKod5Jest2(KodZUS, Kody)
    End Function

    Private Function ZusCzyKod5Jest2(ByVal KodZUS As String, ByVal ParamArray Kody() As String) As Boolean
        Dim Kod5 As String
        Dim ith As Long

        ' Only the first five characters are compared, so a code shorter than five is compared
        ' whole. An empty Kody list always gives False.
        Kod5 = Microsoft.VisualBasic.Left(KodZUS, 5)
        For ith = 0 To UBound(Kody)
            If Kod5 = Kody(ith) Then Return True
        Next
        Return False
    End Function
#End Region


End Class
