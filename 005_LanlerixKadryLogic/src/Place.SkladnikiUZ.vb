Imports Lanlerix.Common

Partial Public Class Place
    Inherits BaseLogic

    Public Function UmowyZleceniaList(ByVal PracID As Long, ByVal Rodzaj As enUmowaZleceiaTyp) As DataTable
        Dim sql As String
        Dim dt As DataTable

        sql = "SELECT * FROM UmowyZlecenia WHERE prac_id=" & PracID
        Select Case Rodzaj
            ' Wszystkie adds no type filter, so every contract type is listed.
            Case enUmowaZleceiaTyp.Wszystkie
            Case Else
                sql &= " and rodzaj=" & Rodzaj
        End Select
        sql &= " ORDER BY DATAZawarcia"

        dt = ADONET.GetQuery(Me.ConnectionString, sql, False, "ADO.NET")

        Return dt
    End Function

    Public Function UmowyZleceniaReport(ByVal Rok As Integer, ByVal IsPrac As Boolean, ByVal PracDzialID As Long, ByVal Rodzaj As enUmowaZleceiaTyp) As DataTable
        Dim sql As String
        Dim dt As DataTable

        sql = "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1 as name," _
        & "CASE umowyzlecenia.rodzaj " _
        & "WHEN 1 THEN 'um. zlecenie' " _
        & "WHEN 2 THEN 'um. o dzieło' " _
        & "WHEN 3 THEN 'um. z przeniesieniem praw autorskich' " _
        & "WHEN 4 THEN 'um. o udział w pracach organów stanowiących osób prawnych' " _
        & "WHEN 5 THEN 'kontrakt menadżerski' " _
        & "END AS rodzaj," _
        & "umowyzlecenia.DATARozpoczecia,umowyzlecenia.DATAZakonczenia,datediff(day,umowyzlecenia.DATARozpoczecia,umowyzlecenia.DATAZakonczenia)+1 as dni " _
        & "FROM UmowyZlecenia INNER JOIN pracownicy ON umowyzlecenia.prac_id=pracownicy.id "
        ' Matches contracts that start or end in Rok, or that start before Rok and end after it.
        sql &= "WHERE (year(DATARozpoczecia)=" & Rok & " or year(DATAZakonczenia)=" & Rok & " or (year(DATARozpoczecia)<" & Rok & " and year(DATAZakonczenia)>" & Rok & ")) "

        ' PracDzialID holds an employee id when IsPrac is True, otherwise a group id expanded to
        ' that group's employee ids.
        If IsPrac Then
            sql &= "and prac_id=" & PracDzialID
        Else
            Dim kdr As New Kadry
            sql &= "and prac_id IN (" & kdr.GetSqlPracownicyIDFromGroup(PracDzialID, "id", False, False) & ")"
        End If

        Select Case Rodzaj
            Case enUmowaZleceiaTyp.Wszystkie
            Case Else
                sql &= " and rodzaj=" & Rodzaj
        End Select
        sql &= " ORDER BY pracownicy.nazwisko,umowyzlecenia.DATARozpoczecia"

        dt = ADONET.GetQuery(Me.ConnectionString, sql, False, "ADO.NET")

        Return dt
    End Function

    Public Function UmowaZlecenieZWypdkowym(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer) As Boolean
        Dim sql As String
        Dim dt As DataTable

        sql = "SELECT id FROM UmowyZlecenia WHERE prac_id=" & PracID
        ' Only contracts flagged for accident insurance count.
        sql &= " and UbezpSpol_WYPAD=1"
        ' This is an overlap test against the month: the contract starts on or before its last day
        ' and ends on or after its first day. A NULL end date never matches.
        Dim dOD As Date = DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies))
        sql &= " and DATARozpoczecia<=" & Formating.ToDBDate(dOD, True)
        Dim dDO As Date = DateSerial(Rok, Mies, 1)
        sql &= " and DATAZakonczenia>=" & Formating.ToDBDate(dDO, True)

        dt = ADONET.GetQuery(Me.ConnectionString, sql, False, "ADO.NET")
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns SQL text, not data, so callers can use it as an IN subquery of employee ids for one
    ''' period.
    ''' </summary>
    Public Function ObliczoneUZSQlPrac(ByVal OkresID As Long) As String
        Dim result As String
        Dim sql As String

        sql = "SELECT Prac_id FROM UmowyZleceniaRachunki " _
        & "WHERE okres_id =" & OkresID
        result = sql

        Return result
    End Function

    Public Function UmowaZlecenieRachunekGet(ByVal ID As Long) As structUmowaZlecenieRachunek
        Dim sql As String
        Dim dt As DataTable
        ' If no bill has this ID, the structure comes back with default values.
        Dim str As structUmowaZlecenieRachunek = Nothing

        sql = "SELECT * FROM UmowyZleceniaRachunki " _
        & "WHERE id=" & ID
        dt = ADONET.GetQuery(Me.ConnectionString, sql, False, "ADO.NET")
        If dt.Rows.Count > 0 Then
            str.ID = dt.Rows(0).Item("id")
            str.PracID = dt.Rows(0).Item("prac_id")
            str.Rodzaj = dt.Rows(0).Item("rodzaj")
            str.NUMER = dt.Rows(0).Item("NUMER")
            str.TEMAT = dt.Rows(0).Item("TEMAT")
            If IsDBNull(dt.Rows(0).Item("DATADokumentu")) = False Then str.DATADokumentu = dt.Rows(0).Item("DATADokumentu")
            If IsDBNull(dt.Rows(0).Item("DATARozpoczecia")) = False Then str.DATARozpoczecia = dt.Rows(0).Item("DATARozpoczecia")
            If IsDBNull(dt.Rows(0).Item("DATAZakonczenia")) = False Then str.DATAZakonczenia = dt.Rows(0).Item("DATAZakonczenia")
            If IsDBNull(dt.Rows(0).Item("DATAWykonania")) = False Then str.DATAWykonania = dt.Rows(0).Item("DATAWykonania")
            If IsDBNull(dt.Rows(0).Item("DATAWyplacenia")) = False Then str.DATAWyplacenia = dt.Rows(0).Item("DATAWyplacenia")
            ''skladnik
            Dim dtPodZryczRezDomowy As DataRow = Nothing
            Dim dtPodZrycz As DataRow = Nothing
            ' Type 1 passes the row as the resident flat-tax row and type 2 as the other flat-tax
            ' row. Any other value passes neither.
            If dt.Rows(0).Item("podatek_zryczaltowany_typ") = 1 Then
                dtPodZryczRezDomowy = dt.Rows(0)
            ElseIf dt.Rows(0).Item("podatek_zryczaltowany_typ") = 2 Then
                dtPodZrycz = dt.Rows(0)
            End If
            str.Wynagrodzenie = UZRachunekGetShort(dt.Rows(0), dtPodZryczRezDomowy, dtPodZrycz, Nothing, Nothing)
            ' The percentages are read from the row after the short read. NULL becomes 0.
            str.Wynagrodzenie.KosztyProc = ADONET.CorrectNull(dt.Rows(0).Item("KWOTA_kosztyproc"), 0)
            str.Wynagrodzenie.PodatekProc = ADONET.CorrectNull(dt.Rows(0).Item("KWOTA_Podatekproc"), 0)
            str.Wynagrodzenie.VATProc = ADONET.CorrectNull(dt.Rows(0).Item("KWOTA_stawkavat"), 0)
            str.FormaPlatnosci = dt.Rows(0).Item("FormaPlatnosci")
            str.OKRES_ID = dt.Rows(0).Item("OKRES_ID")

        End If


        Return str
    End Function

    Public Function UmowyZleceniaSkladnikiDT() As DataTable
        ' The table is rebuilt on every call. Each id must appear once, because UZSkladnikiGetName
        ' takes the first match.
        Dim dt As New DataTable("traktujJako")
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("name", GetType(String))
        dt.Columns.Add("typ", GetType(String))
        Dim dr As DataRow

        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.UZBruttoZVat
        dr(1) = "Brutto z VAT"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.UZVat
        dr(1) = "VAT"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.Brutto
        dr(1) = "Brutto"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.KosztyUzyskania
        dr(1) = "Koszty uzyskania przychodu"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklSumaUB
        dr(1) = "Suma składek ubezpieczonego "
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklZdrow
        dr(1) = "Składka zdrowotna"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.Podstopodatk
        dr(1) = "Podstawa opodatkowania"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZaliczkaNaPodatek
        dr(1) = "Zaliczka na podatek"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.Netto
        dr(1) = "Netto"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklEmerytUB
        dr(1) = "Składka emerytalna (ubezp.)"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklRentUB
        dr(1) = "Składka rentowa (ubezp.)"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklRentPL
        dr(1) = "Składka rentowa (płatnik)"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklChorobUB
        dr(1) = "Składka chorobowa (ubezp.)"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklWypPL
        dr(1) = "Składka wypadkowa"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklZdrowNaliczona
        dr(1) = "Składka zdrowotna naliczona"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklZdrowOdliczana
        dr(1) = "Składka zdrowotna odliczana"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklFP
        dr(1) = "Składka fundusz pracy"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZusSklFGSP
        dr(1) = "Składka fundusz GSP"
        dt.Rows.Add(dr)


        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.UZPotracenieDobrowolne
        dr(1) = "Potrącenie dobrowolne"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.UZDoWyplatyPrzelew
        dr(1) = "Przelew"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.UZDoWyplatyGotowka
        dr(1) = "Gotówka"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZaliczkaNaPodatekZryczaltowany
        dr(1) = "Podatek zryczałtowany"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZaliczkaNaPodatekBezZryczaltowanego
        dr(1) = "Podatek bez zryczałtowanego"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = enSkladnikiTraktujJako.ZaliczkaNaPodatekZryczaltowanyNierezydent
        dr(1) = "Podatek zryczałtowany nierezydenta"
        dt.Rows.Add(dr)

        ' The "UZ " prefix and type "UZ" are added here, so every name returned includes the
        ' prefix.
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item(1) = "UZ " & dt.Rows(i).Item(1)
            dt.Rows(i).Item(2) = "UZ"
        Next

        Return dt
    End Function

    Public Function UZSkladnikiGetName(ByVal Tj As enSkladnikiTraktujJako) As String
        Dim dt As DataTable = UmowyZleceniaSkladnikiDT()
        Dim drs() As DataRow = dt.Select("id=" & Tj)
        If drs.Length > 0 Then
            Return drs(0).Item("name")
        End If
        ' An id not in the table gives the literal text "error", not an exception.
        Return ("error")
    End Function

    Public Function UzObliczoneGetWartoscPodstawy(ByVal PracID As Long, ByVal rok As Integer, ByVal Mies As Integer, ByVal Skladnik As enSkladnikiTraktujJako) As Decimal
        Dim Wart As Decimal
        Select Case Skladnik
            Case enSkladnikiTraktujJako.ZusPodstEmerytRent
                ' Each base sums the gross of only those bills for the month that carry the
                ' matching contribution.
                Wart = UZObliczoneGet(PracID, rok, Mies, Mies, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.ZUS, " and (ZUSSKL_emer>0 OR ZUSSKL_rent>0)").Brutto
            Case enSkladnikiTraktujJako.ZusPodstChorobWyp
                Wart = UZObliczoneGet(PracID, rok, Mies, Mies, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.ZUS, " and (ZUSSKL_wyp>0 OR ZUSSKL_chor>0)").Brutto
            Case enSkladnikiTraktujJako.ZusPodstChorob
                Wart = UZGetPodstChorobowa(PracID, rok, Mies)
            Case enSkladnikiTraktujJako.ZusPodstWyp
                Wart = UZObliczoneGet(PracID, rok, Mies, Mies, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.ZUS, " and ZUSSKL_wyp>0").Brutto
            Case enSkladnikiTraktujJako.ZusPodstZdrow
                Dim wartt As Decimal
                wartt = UZObliczoneGet(PracID, rok, Mies, Mies, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.ZUS, " and ZUSSKL_zdrownalicz>0").Brutto
                ' The health base is the gross of bills with an assessed health contribution,
                ' minus the insured's social contributions from all of the month's bills (empty
                ' filter).
                wartt -= UZObliczoneGet(PracID, rok, Mies, Mies, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.ZUS, "").ZusSklUbezp
                Wart = wartt
            Case Else
                ' An unknown component shows a message box and returns 0.
                MsgBox("UzObliczoneGetWartoscPodstawy: nieznany skladnik", MsgBoxStyle.Critical, "Error")
        End Select
        Return Wart
    End Function

    Public Function UZGetPodstChorobowa(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer) As Decimal
        Dim sql As String
        Dim Dt As DataTable

        '5.2.	Złożenie załącznika Z-15zw do raportu rozliczeniowego ZUS RCA (sprawozdanie korygujące 
        'podstawę wymiaru z tytułu choroby innych osób niż wymienione w art.  1 pkt.  4 i 6 ustawy 
        'systemowej)
        '    Z załącznika Z-15zw będą raportowane osoby ubezpieczone na podstawie umów cywilnoprawnych 
        'zwolnionych z obowiązku podlegania ubezpieczeniom społecznym (ewentualnie na podstawie samego 
        'ubezpieczenia zdrowotnego), które mają prawo do zasiłku chorobowego, których wynagrodzenie za 
        'okres choroby osiągnie w danym miesiącu wyższą niż podstawa wymiaru zasiłku chorobowego wartość 
        'ostatniej opłaconej składki na ubezpieczenie społeczne (czyli wartość składek za miesiąc 
        'poprzedzający miesiąc zasiłkowy).
        '    Ze względu na zobowiązanie zakładu pracy do wypłaty pracownikom wynagrodzenia z tytułu 
        'choroby przez okres 14 pierwszych dni (a w przypadku pracowników powyżej 50 lat wieku przez 
        'okres 33 lub 8 dni)  niezdolności do pracy wielkość dokumentu Z-15zw nie jest istotna. 
        '    Dla zwiększenia przejrzystości informowania pracodawcy o ponoszonych kosztach dokument Z- 
        '15zw będzie przygotowywany w podziale na płatnika i ubezpieczonego – chyba że deklaracja 
        'zwierać będzie dane płatnika (4 pozycje dokumentu Z-15zw na osobę).

        Dim dDO As Date = DateSerial(Rok, Mies, 1)
        ' The wage is looked up as of the first day of the settled month.
        Dim PrzecietneW As Decimal = StalaFinansowaGet(enStaleFinansowe.PrzecietneMiesieczneWynagrodzeniewPoprzednimKwartale, dDO, False)
        ' The cap is 250% of the previous quarter's average monthly wage, rounded by ZusZaokrSpec.
        ' Example: an average of 5 000 gives 12 500 before rounding.
        Dim P250 As Decimal = ZusZaokrSpec(CDec(2.5 * PrzecietneW))

        Dim Laczna As Decimal
        '-------------------------------------------------------------------
        'OBLICZENIA NALEŻNOŚCI Z TYT. CHOROBY PŁATNIKÓW SKŁADEK ( ZAŁ. Z-15ZU )
        '-------------------------------------------------------------------
        'UWAGA: ''1. W lutym 2006 r. Płatnicy składają raport rozliczeniowy 
        ''ZUS RCA (VIII wspólny raport) i sprawozdanie ZUS Z-15zu za okres 
        ''styczeń 1p., 1z. i 2006 r., ujmując w nich należne wynagrodzenie
        ''z tytułu choroby za grudzień 2005 r., które ze względu na 
        ''brak uzasadnienia do wypłaty zasiłku chorobowego nie było 
        ''wypłacone ubezpieczonemu.
        ''Składki z tytułu grudnia 2005 r. Płatnik wpłaca w 2006 r. 

        '     Z-15zu: ubezpieczeni podlegający temu ubezpieczeniu lub dobrowolnie z niego 
        'korzystający , którzy: 
        '1.   w miesiącu poprzednim, co najmniej przez 30 dni, pozostawali w ubezpieczeniu 
        'chorobowym lub byli objęci ubezpieczeniem zdrowotnym, a otrzymali łącznie wynagrodzenie 
        'przekraczające 250% ostatniej opłaconej składki na ubezpieczenie społeczne, o której mowa 
        'w art. 81 ust. 5 (ostatnia opłacona składka), 
        '2.   mogli by nabyć prawo do zasiłku chorobowego, gdyby zostali objęci tym ubezpieczeniem. 
        'Oblicz podstawę wymiaru za okresy za które Płatnicy składek osiągnęli łącznie wynagrodzenie 
        '(tylko tytuł UP) przekraczające 250% ostatniej opłaconej składki na ubezpieczenie społeczne. 
        'Przyjmij do obliczeń wynagrodzenie wyższe od 250% ostatniej opłaconej składki niezależnie od 
        'okresu (wyjątek dla grudnia 2005 r.) - tu uwzględnimy wyrównawcze wyplaty z tytułu grudnia 2005r 
        'ale za styczen.
        sql = "SELECT SUM(KWOTA_brutto) as KWOTA_brutto,sum(ZUSSKL_chor) as ZUSSKL_chor,COUNT(ZUSSKL_chor) as ILE "
        ' Only bills with a sickness contribution above zero count. COUNT(ZUSSKL_chor) skips rows
        ' where that column is NULL.
        sql &= " FROM UmowyZleceniaRachunki INNER JOIN UmowyZlecenia ON UmowyZleceniaRachunki.umowa_ID=UmowyZlecenia.id"
        sql &= " WHERE UmowyZleceniaRachunki.prac_id=" & PracID
        sql &= " and okres_id IN " & OkresyRozliczWMiesiacuGetSql(Rok, Mies, Mies, enSkladnikiWedlugTypu.ZUS, False)

        ' Each bill is capped separately, not the month's total. Bills above P250 add P250 each
        ' (row count × P250), bills at or below it add their full gross. Example: P250 = 12 500,
        ' bills of 15 000 and 4 000 give 12 500 + 4 000 = 16 500.
        Dt = ADONET.GetQuery(Me.ConnectionString, sql & " and ZUSSKL_chor>0 and KWOTA_brutto>" & Formating.ToDBNumeric(P250), False, "ADO.NET")
        If Dt.Rows.Count > 0 Then
            ' With no matching bills the aggregate row still comes back, with ILE = 0 and NULL
            ' sums. CorrectNull turns these into 0, so the result is 0.
            Laczna = P250 * ADONET.CorrectNull(Dt.Rows(0).Item("ile"), 0)
        End If
        Dt = ADONET.GetQuery(Me.ConnectionString, sql & " and ZUSSKL_chor>0 and KWOTA_brutto<=" & Formating.ToDBNumeric(P250), False, "ADO.NET")
        If Dt.Rows.Count > 0 Then
            Laczna += ADONET.CorrectNull(Dt.Rows(0).Item("KWOTA_brutto"), 0)
        End If

        Return Laczna

    End Function
End Class
