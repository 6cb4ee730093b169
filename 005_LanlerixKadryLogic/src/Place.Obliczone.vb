' Builds and runs SQL over pl_obliczone, which holds computed values (skl_wartosc) per prac_id and
' period (okres_id), joined to placeskladniki for component attributes and filtered by periods
' from placeokresy. Some methods only return SQL text that lists prac_id values, while the rest
' run their query through ADONET.GetQuery with Me.ConnectionString and reduce the first result row
' to a Decimal, with NULL or missing rows giving 0. A period is picked either by okres_id or by a
' year/month pair, and the enSkladnikiWedlugTypu value chooses which year/month column pair of
' placeokresy is compared, through RokMiesFIeldNameForType. ObliczonyPopGetSuma combines these
' parts to total values over whole years, earlier months and the current month, and passes back an
' occurrence count by reference. Several methods insert condition fragments from the caller into
' the WHERE clause as given.
Imports vb = Microsoft.VisualBasic
Imports Lanlerix.Common
Partial Public Class Place
    Inherits BaseLogic


#Region "Obliczone"
    ''' <summary>
    ''' Returns SQL text without running it. The subquery matches every placeokresy row whose rok_id
    ''' and mies_id equal the date's year and month, so a month with several periods yields the
    ''' union of their prac_id values, with DISTINCT removing repeats.
    ''' </summary>
    Public Function ObliczonePlaceSQlPrac(ByVal Data As DateTime) As String
        Dim SQL As String
        SQL = "SELECT DISTINCT Prac_id FROM pl_obliczone WHERE okres_id IN "
        SQL += "(SELECT ID FROM placeokresy WHERE rok_id=" & Data.Year & " and mies_id=" & Data.Month & ")"
        Return SQL
    End Function
    ''' <summary>
    ''' Same month selection as ObliczonePlaceSQlPrac, but over UmowyZleceniaRachunki. When ZZUS is
    ''' True, a row qualifies only if at least one of the listed ZUSSKL_ columns is above zero, so
    ''' rows where all of them are zero or negative are left out.
    ''' </summary>
    Public Function ObliczoneUZSQlPrac(ByVal Data As DateTime, ByVal ZZUS As Boolean) As String
        Dim SQL As String
        SQL = "SELECT DISTINCT Prac_id FROM UmowyZleceniaRachunki WHERE okres_id IN "
        SQL += "(SELECT ID FROM placeokresy WHERE rok_id=" & Data.Year & " and mies_id=" & Data.Month & ")"
        If ZZUS Then
            SQL += " and ("
            SQL += "[ZUSSKL_zdrowodlicz] > 0 or [ZUSSKL_zdrownalicz] > 0 or [ZUSSKL_emer]>0 or [ZUSSKL_rent]>0 or [ZUSSKL_chor]>0 or [ZUSSKL_wyp]>0 or [ZUSSKL_fp]>0 or [ZUSSKL_fgsp]>0"
            SQL += ")"
        End If
        Return SQL
    End Function
    ''' <summary>
    ''' Unlike the date overload there is no DISTINCT, so a prac_id appears once per pl_obliczone
    ''' row in that period.
    ''' </summary>
    Public Function ObliczonePlaceSQlPrac(ByVal OkresID As Long) As String
        Dim SQL As String
        SQL = "SELECT Prac_id FROM pl_obliczone WHERE okres_id =" & OkresID
        Return SQL
    End Function
    ''' <summary>
    ''' With enSkladnikWg.ID, IDskl is compared to skl_id. With any other value it is compared to
    ''' placeskladniki.traktuj_jako through the join. When several rows match, only the first
    ''' returned row is read, so this suits one value per component and period; use ObliczonyGetSuma
    ''' to add them up.
    ''' </summary>
    Public Function ObliczonyGetWartosc(ByVal PracID As Long, ByVal OkresID As Long, ByVal IDskl As Long, Optional ByVal SkladnikWg As enSkladnikWg = enSkladnikWg.TraktujJako) As Decimal
        Dim SQL As String
        Dim rs As DataTable
        If SkladnikWg = enSkladnikWg.ID Then
            SQL = "SELECT skl_wartosc FROM pl_obliczone "
            SQL += "WHERE prac_id=" & PracID & " and okres_id=" & OkresID
            SQL += " and skl_id=" & IDskl
        Else
            SQL = "SELECT skl_wartosc FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
            SQL += "WHERE prac_id = " & PracID & " And okres_id = " & OkresID
            SQL += " and placeskladniki.traktuj_jako=" & IDskl
        End If
        rs = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        ' No matching row gives 0 rather than an error on Rows(0).
        If Not ADONET.IsRecord(rs) Then
            Return 0
        End If
        ' A NULL skl_wartosc in the row is also turned into 0 by CorrectNull.
        ObliczonyGetWartosc = ADONET.CorrectNull(rs.Rows(0).Item("skl_wartosc"), 0)
    End Function

    ''' <summary>
    ''' Has three filter modes: ID matches skl_id, TraktujJako matches traktuj_jako, and any other
    ''' enSkladnikWg value ignores IDskl and matches placeskladniki.kontokosztow against
    ''' KontoKosztow.
    ''' </summary>
    Public Function ObliczonyGetSuma(ByVal PracID As Long, ByVal OkresID As Long, ByVal IDskl As Long, Optional ByVal SkladnikWg As enSkladnikWg = enSkladnikWg.TraktujJako, Optional ByVal KontoKosztow As String = "") As Decimal
        Dim SQL As String
        Dim rs As DataTable
        If SkladnikWg = enSkladnikWg.ID Then
            SQL = "SELECT SUM(skl_wartosc) as suma FROM pl_obliczone "
            SQL += "WHERE prac_id=" & PracID & " and okres_id=" & OkresID
            SQL += " and skl_id=" & IDskl
        ElseIf SkladnikWg = enSkladnikWg.TraktujJako Then
            SQL = "SELECT SUM(skl_wartosc) as suma FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
            SQL += "WHERE prac_id = " & PracID & " And okres_id = " & OkresID
            SQL += " and placeskladniki.traktuj_jako=" & IDskl
        Else
            SQL = "SELECT SUM(skl_wartosc) as suma FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
            SQL += "WHERE prac_id = " & PracID & " And okres_id = " & OkresID
            ' Single quotes in KontoKosztow are doubled, so a value such as O'K becomes 'O''K' in
            ' the SQL literal.
            SQL += " and placeskladniki.kontokosztow='" & Replace(KontoKosztow, "'", "''") & "'"
        End If
        rs = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        ' An aggregate query with no GROUP BY returns one row even when nothing matches, with SUM
        ' giving NULL, so Rows(0) exists and CorrectNull turns that NULL into 0.
        ObliczonyGetSuma = ADONET.CorrectNull(rs.Rows(0).Item(0), 0)

    End Function

    ''' <summary>
    ''' SqlDet is a raw condition that is appended after " and ", so it must be a complete boolean
    ''' expression that can use columns of both joined tables. Alongside the main sum, the total of
    ''' skl_wartosc2 over the same rows is passed back through WartoscNieZmniejszona.
    ''' </summary>
    Public Function ObliczonyGetSuma(ByVal PracID As Long, ByVal OkresID As Long, ByVal SqlDet As String, Optional ByRef WartoscNieZmniejszona As Decimal = 0D) As Decimal
        Dim SQL As String
        Dim rs As DataTable
        SQL = "SELECT SUM(skl_wartosc) AS suma,SUM(skl_wartosc2) AS suma2 FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        SQL += "WHERE prac_id=" & PracID & " and okres_id=" & OkresID
        SQL += " and " & SqlDet
        rs = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        If ADONET.IsRecord(rs) Then
            WartoscNieZmniejszona = ADONET.CorrectNull(rs.Rows(0).Item("suma2"), 0)
            ObliczonyGetSuma = ADONET.CorrectNull(rs.Rows(0).Item("suma"), 0)
        Else
            WartoscNieZmniejszona = 0
            ObliczonyGetSuma = 0
        End If

    End Function
    ''' <summary>
    ''' Adds absolute values, so entries of +100 and -40 give 140 rather than 60. SqlDet is handled
    ''' as in ObliczonyGetSuma.
    ''' </summary>
    Public Function ObliczonyGetSumaABS(ByVal PracID As Long, ByVal OkresID As Long, ByVal SqlDet As String) As Decimal
        Dim SQL As String
        Dim rs As DataTable
        SQL = "SELECT SUM(ABS(skl_wartosc)) AS suma FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        SQL += "WHERE prac_id=" & PracID & " and okres_id=" & OkresID
        SQL += " and " & SqlDet
        rs = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        If ADONET.IsRecord(rs) Then
            ObliczonyGetSumaABS = ADONET.CorrectNull(rs.Rows(0).Item("suma"), 0)
        Else
            ObliczonyGetSumaABS = 0
        End If

    End Function

    ''' <summary>
    ''' The year/month filter uses the column pair chosen by WedlugTypu, so the same Rok and Mies
    ''' can select different periods for US, ZUS or Wyplaty. With POdzielPrzezIlosc the result is
    ''' the average per row: a sum of 3000 over 2 rows gives 1500.
    ''' </summary>
    Public Function ObliczonyWmies(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal WedlugTypu As enSkladnikiWedlugTypu, ByVal SKlID As Long, Optional ByVal POdzielPrzezIlosc As Boolean = False) As Decimal
        Dim SQL As String
        Dim rs As DataTable
        Dim RokName As String = ""
        Dim MiesName As String = ""
        Call RokMiesFIeldNameForType(WedlugTypu, RokName, MiesName)
        Dim SQLokresy As String = ""
        SQLokresy = "(SELECT ID FROM placeokresy WHERE " & RokName & "=" & Rok & " and " & MiesName & "=" & Mies & ")"
        SQL = "SELECT SUM(skl_wartosc) AS suma ,COUNT(skl_wartosc) as ILE FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        SQL += "WHERE skl_id=" & SKlID & " and prac_id=" & PracID
        SQL += " and okres_id IN " & SQLokresy
        rs = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        If rs.Rows.Count > 0 Then
            ' The count check keeps the division from running on zero rows. In that case the
            ' (zero) sum is returned as is.
            If POdzielPrzezIlosc AndAlso ADONET.CorrectNull(rs.Rows(0).Item(1), 0) <> 0 Then
                ObliczonyWmies = ADONET.CorrectNull(rs.Rows(0).Item(0), 0) / ADONET.CorrectNull(rs.Rows(0).Item(1), 0)
            Else
                ObliczonyWmies = ADONET.CorrectNull(rs.Rows(0).Item(0), 0)
            End If
        Else
            ObliczonyWmies = 0
        End If
    End Function

    ''' <summary>
    ''' SqlDet takes the place of the skl_id filter. SqlOkresDet is appended inside the placeokresy
    ''' subquery right before its closing parenthesis, so it has to begin with its own connector
    ''' such as " and ...". OkresPodstawowy limits the periods to those with podstawowy=1. No
    ''' averaging is done here.
    ''' </summary>
    Public Function ObliczonyWmies(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal SqlDet As String, ByVal OkresPodstawowy As Boolean, WedlugTypu As enSkladnikiWedlugTypu, Optional ByVal SqlOkresDet As String = "") As Decimal
        Dim SQL As String
        Dim rs As DataTable

        Dim RokName As String = ""
        Dim MiesName As String = ""
        Call RokMiesFIeldNameForType(WedlugTypu, RokName, MiesName)
        Dim SQLokresy As String = ""
        SQLokresy = "(SELECT ID FROM placeokresy WHERE " & RokName & "=" & Rok & " and " & MiesName & "=" & Mies
        If OkresPodstawowy Then
            SQLokresy += " and podstawowy=1"
        End If
        SQLokresy += SqlOkresDet
        SQLokresy += ")"
        SQL = "SELECT SUM(skl_wartosc) AS suma ,COUNT(skl_wartosc) as ILE FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        SQL += "WHERE " & SqlDet & " and prac_id=" & PracID
        SQL += " and okres_id IN " & SQLokresy
        rs = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        If rs.Rows.Count > 0 Then
            ObliczonyWmies = ADONET.CorrectNull(rs.Rows(0).Item(0), 0)
        Else
            ObliczonyWmies = 0
        End If

    End Function

    ''' <summary>
    ''' Picks the year and month of the period that match the chosen enSkladnikiWedlugTypu, so the
    ''' values line up with the columns that RokMiesFIeldNameForType returns for the same type. The
    ''' day is always WyplataDzien. A type that matches no case leaves the ByRef arguments as they
    ''' were.
    ''' </summary>
    Private Sub ROkMiesDzienFillFromOkres(ByRef ROk As Integer, ByRef Miesiac As Integer, ByRef Dzien As Integer, ByVal Okres As structOkres, ByVal WedlugTypu As enSkladnikiWedlugTypu)
        Select Case WedlugTypu
            Case enSkladnikiWedlugTypu.Standard, enSkladnikiWedlugTypu.Obliczenia
                ROk = Okres.Rok
                Miesiac = Okres.Miesiac
                Dzien = Okres.WyplataDzien
            Case enSkladnikiWedlugTypu.US
                ROk = Okres.UsRok
                Miesiac = Okres.UsMiesiac
                Dzien = Okres.WyplataDzien
            Case enSkladnikiWedlugTypu.ZUS
                ROk = Okres.ZusRok
                Miesiac = Okres.ZusMiesiac
                Dzien = Okres.WyplataDzien
            Case enSkladnikiWedlugTypu.Wyplaty
                ROk = Okres.WyplataRok
                Miesiac = Okres.WyplataMiesiac
                Dzien = Okres.WyplataDzien
        End Select
    End Sub
    ''' <summary>
    ''' Maps each enSkladnikiWedlugTypu to the placeokresy year and month column names. Standard and
    ''' Obliczenia share rok_id/mies_id. Any other value leaves both strings unchanged, which is
    ''' empty for the callers in this class.
    ''' </summary>
    Private Sub RokMiesFIeldNameForType(ByVal WedlugTypu As enSkladnikiWedlugTypu, ByRef RokName As String, ByRef MiesName As String)
        Select Case WedlugTypu
            Case enSkladnikiWedlugTypu.Standard, enSkladnikiWedlugTypu.Obliczenia
                RokName = "rok_id"
                MiesName = "mies_id"
            Case enSkladnikiWedlugTypu.US
                RokName = "us_rok"
                MiesName = "us_miesiac"
            Case enSkladnikiWedlugTypu.ZUS
                RokName = "ZUS_rok"
                MiesName = "zus_miesiac"
            Case enSkladnikiWedlugTypu.Wyplaty
                RokName = "WYP_rok"
                MiesName = "WYP_miesiac"
        End Select
    End Sub

    ''' <summary>
    ''' Totals values matching SqlDet over a set of periods chosen by Typ. The first Select adds the
    ''' year or earlier-month part, and the second adds the current-month part, so
    ''' PoprzednieMiesAktualnyMies and PoprzednieMiesAktualnyMiesAktWyplata run both parts while
    ''' AktualnyMies runs only the second. The number of occurrences is passed back through
    ''' IleWystapien.
    ''' </summary>
    Public Function ObliczonyPopGetSuma(ByVal PracID As Long, ByVal Okres As structOkres, ByVal SqlDet As String, ByVal Typ As enSkladnikOkresySum, ByVal IleMiesWstecz As Long, ByRef IleWystapien As Integer, ByVal Tylko1nr As Boolean _
                               , ByVal WedlugTypu As enSkladnikiWedlugTypu, Optional ByVal Przelacznik As Boolean = True, Optional ByVal MinusMies As Integer = 0, Optional ByVal ColMiesWyst As Collection = Nothing, Optional ByVal NiePatrzNaNumerWyplaty As Boolean = False) As Decimal

        Dim TempMies As Integer, TempRok As Integer, TempDzien As Integer
        Dim TempIle As Integer
        ' When Przelacznik is False, the standard year and month are used even though the column
        ' names below still follow WedlugTypu.
        If Przelacznik Then
            Call ROkMiesDzienFillFromOkres(TempRok, TempMies, TempDzien, Okres, WedlugTypu)
        Else
            TempRok = Okres.Rok
            TempMies = Okres.Miesiac
            TempDzien = Okres.WyplataDzien
        End If
        Dim MiesName As String = ""
        Dim RokName As String = ""
        ' The arguments are passed in swapped order, so MiesName receives the year column and
        ' RokName the month column. Every filter below relies on this, comparing MiesName with a
        ' year and RokName with a month.
        Call RokMiesFIeldNameForType(WedlugTypu, MiesName, RokName)
        Dim rs As DataTable
        Dim SQL As String = "SELECT SUM(skl_wartosc) AS suma ,COUNT(skl_wartosc) as ILE FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        SQL += "WHERE prac_id=" & PracID & " and " & SqlDet
        SQL += " and okres_id IN "
        Select Case Typ
            Case enSkladnikOkresySum.AktualnyRok
                Dim SQLOkresy As String = "(SELECT ID FROM Placeokresy WHERE " & MiesName & "=" & TempRok & ")"
                rs = ADONET.GetQuery(Me.ConnectionString, SQL & SQLOkresy, False, "ADO.NET")
                If Not ADONET.IsRecord(rs) Then
                    ObliczonyPopGetSuma = 0
                Else
                    ObliczonyPopGetSuma = ADONET.CorrectNull(rs.Rows(0).Item("Suma"), 0)
                    TempIle = ADONET.CorrectNull(rs.Rows(0).Item("Ile"), 0)
                End If
                rs.Dispose()
            Case enSkladnikOkresySum.PoprzedniRok
                ' Subtraction binds tighter than &, so the year minus one is computed before it is
                ' added to the string.
                Dim SQLOkresy As String = "(SELECT ID FROM Placeokresy WHERE " & MiesName & "=" & TempRok - 1 & ")"
                rs = ADONET.GetQuery(Me.ConnectionString, SQL & SQLOkresy, False, "ADO.NET")
                If Not ADONET.IsRecord(rs) Then
                    ObliczonyPopGetSuma = 0
                Else
                    ObliczonyPopGetSuma = ADONET.CorrectNull(rs.Rows(0).Item("Suma"), 0)
                    TempIle = ADONET.CorrectNull(rs.Rows(0).Item("Ile"), 0)
                End If
                rs.Dispose()
            Case enSkladnikOkresySum.PoprzednieMies, enSkladnikOkresySum.PoprzednieMiesAktualnyMies, enSkladnikOkresySum.PoprzednieMiesAktualnyMiesAktWyplata, enSkladnikOkresySum.PoprzednieMiesOnlyPdstawowy
                'Jeżeli przedzial czasu to zero to pobierz do wszystkich miesięcy sprzed aktualnego
                If IleMiesWstecz = 0 Then
                    Dim SQLOkresy As String
                    If Typ = enSkladnikOkresySum.PoprzednieMiesOnlyPdstawowy Then
                        SQLOkresy = "(SELECT ID FROM placeokresy WHERE " & MiesName & "=" & TempRok & " and " & RokName & "<" & TempMies & " and podstawowy=1)"
                    ElseIf Not Tylko1nr Then
                        SQLOkresy = "(SELECT ID FROM placeokresy WHERE " & MiesName & "=" & TempRok & " and " & RokName & "<" & TempMies & ")"
                    Else
                        SQLOkresy = "(SELECT ID FROM placeokresy WHERE " & MiesName & "=" & TempRok & " and " & RokName & "<" & TempMies & " and wyplata_nr=1)"
                    End If
                    rs = ADONET.GetQuery(Me.ConnectionString, SQL & SQLOkresy, False, "ADO.NET")
                    If Not ADONET.IsRecord(rs) Then
                        ObliczonyPopGetSuma = 0
                    Else
                        ObliczonyPopGetSuma = ADONET.CorrectNull(rs.Rows(0).Item("Suma"), 0)
                        TempIle = ADONET.CorrectNull(rs.Rows(0).Item("Ile"), 0)
                    End If
                    rs.Dispose()
                ElseIf IleMiesWstecz > 0 Then
                    Dim TempIleMies As Integer
                    Dim TempRocznik As Long
                    Dim Temprok1 As Long
                    Dim SumMies As Decimal
                    ' Runs one query per month going back from TempMies, shifted by MinusMies,
                    ' wrapping into earlier years. Example: month 2, IleMiesWstecz 3 and MinusMies
                    ' 0 give offsets 1 to 3, which are month 1 of the same year and months 12 and
                    ' 11 of the year before. The Do While loop also handles offsets of more than
                    ' twelve months.
                    For TempIleMies = 1 + MinusMies To IleMiesWstecz + MinusMies
                        TempRocznik = TempMies - TempIleMies
                        Temprok1 = TempRok
                        Do While TempRocznik < 1
                            TempRocznik = 12 + TempRocznik
                            Temprok1 = Temprok1 - 1
                        Loop
                        Dim SQLOkresy As String
                        If Typ = enSkladnikOkresySum.PoprzednieMiesOnlyPdstawowy Then
                            SQLOkresy = "(SELECT ID FROM placeokresy WHERE " & MiesName & "=" & Temprok1 & " and " & RokName & "=" & TempRocznik & " and podstawowy=1)"
                        ElseIf Not Tylko1nr Then
                            SQLOkresy = "(SELECT ID FROM placeokresy WHERE " & MiesName & "=" & Temprok1 & " and " & RokName & "=" & TempRocznik & ")"
                        Else
                            SQLOkresy = "(SELECT ID FROM placeokresy WHERE " & MiesName & "=" & Temprok1 & " and " & RokName & "=" & TempRocznik & " and wyplata_nr=1)"
                        End If
                        rs = ADONET.GetQuery(Me.ConnectionString, SQL & SQLOkresy, False, "ADO.NET")
                        If ADONET.IsRecord(rs) Then
                            SumMies = ADONET.CorrectNull(rs.Rows(0).Item("Suma"), 0)
                            ObliczonyPopGetSuma += SumMies
                            ' In this branch TempIle counts months whose total is above zero, not
                            ' rows, so a month that totals zero or less adds to the sum but is not
                            ' counted or recorded.
                            If SumMies > 0 Then
                                TempIle += 1
                                If Not ColMiesWyst Is Nothing Then
                                    ' The key is the year and month written one after the other.
                                    ' Adding a key that is already in the caller's collection
                                    ' makes Collection.Add throw.
                                    ColMiesWyst.Add("K:" & Temprok1 & TempRocznik, "K:" & Temprok1 & TempRocznik)
                                End If
                            End If
                        End If

                    Next

                End If
        End Select
        Select Case Typ
            Case enSkladnikOkresySum.AktualnyMies, enSkladnikOkresySum.PoprzednieMiesAktualnyMies, enSkladnikOkresySum.PoprzednieMiesAktualnyMiesAktWyplata
                ' For the current month, AktWyplata includes payouts numbered up to and including
                ' the current one. Otherwise, without Tylko1nr, US and ZUS take payouts on earlier
                ' days, other types take lower payout numbers unless NiePatrzNaNumerWyplaty
                ' includes the whole month, and Tylko1nr takes only podstawowy=1 periods.
                Dim SQLOkresy As String = "(SELECT ID FROM placeokresy WHERE " & MiesName & "=" & TempRok & " and " & RokName & "=" & TempMies
                If Typ = enSkladnikOkresySum.PoprzednieMiesAktualnyMiesAktWyplata Then
                    SQLOkresy += " and wyplata_nr<=" & Okres.WyplataNumer & ")"
                ElseIf Not Tylko1nr Then
                    Select Case WedlugTypu
                        Case enSkladnikiWedlugTypu.US, enSkladnikiWedlugTypu.ZUS
                            SQLOkresy += " and wyp_dzien<" & TempDzien & ")"
                        Case Else
                            If NiePatrzNaNumerWyplaty Then
                                SQLOkresy += ")"
                            Else
                                SQLOkresy += " and wyplata_nr<" & Okres.WyplataNumer & ")"
                            End If

                    End Select
                Else
                    SQLOkresy += " and podstawowy=1)"
                End If
                rs = ADONET.GetQuery(Me.ConnectionString, SQL & SQLOkresy, False, "ADO.NET")
                If ADONET.IsRecord(rs) Then
                    ObliczonyPopGetSuma += ADONET.CorrectNull(rs.Rows(0).Item("Suma"), 0)
                    ' Here the row count from COUNT is added, unlike the per-month loop, which
                    ' counts months.
                    TempIle += ADONET.CorrectNull(rs.Rows(0).Item("Ile"), 0)
                End If
                rs.Dispose()
        End Select
        IleWystapien = TempIle
    End Function

    ''' <summary>
    ''' Takes the first id from the list in parentheses. When no component has that traktuj_jako,
    ''' the list is "(0)", so 0 is returned. The string is converted to Long implicitly on return.
    ''' </summary>
    Public Function PodajIdzTraktujJako(ByVal TraktujJako As enSkladnikiTraktujJako) As Long
        Dim Ids As String = PodajAllIdzTraktujJako(TraktujJako)
        Ids = Ids.Replace("(", "").Replace(")", "")
        Dim Array() As String = Ids.Split(","c)
        PodajIdzTraktujJako = Array(0)
    End Function
    ''' <summary>
    ''' Builds an IN-list text such as "(4,9)" from the matching placeskladniki ids. When none match
    ''' it returns "(0)", so the text still forms valid IN syntax.
    ''' </summary>
    Public Function PodajAllIdzTraktujJako(ByVal TraktujJako As enSkladnikiTraktujJako) As String
        Dim SQL As String = "SELECT ID FROM placeskladniki WHERE traktuj_jako=" & TraktujJako

        Dim rs As DataTable = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Dim Ids As String = ""
        For Each r As DataRow In rs.Rows
            Ids &= r.Item(0) & ","
        Next
        If Ids = "" Then
            PodajAllIdzTraktujJako = "(0)"
        Else
            ' Removes the trailing comma left by the loop.
            PodajAllIdzTraktujJako = "(" & Ids.Substring(0, Ids.Length - 1) & ")"
        End If

    End Function
#End Region

End Class
