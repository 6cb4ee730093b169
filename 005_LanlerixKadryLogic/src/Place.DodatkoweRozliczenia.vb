' Sums calculated payroll component values from pl_obliczone for one employee, a group or
' everyone, over chosen months or a year, and keeps per-month tax refund/surcharge records
' (PL_RozliczeniaPodatku) and pay advances (pl_zaliczki). Every query is built as SQL text from
' the arguments and run through ADONET on the class's ConnectionString. Periods are picked through
' placeokresy and component kinds through placeskladniki. Month arguments below 1 are moved into
' the previous year before querying. Each Add method deletes the same employee/month rows before
' inserting, and each Change method calls Delete and then Add.
Imports System.Windows.Forms
Imports Lanlerix.Common

Partial Public Class Place
    Inherits BaseLogic

#Region " Wielkość wybranej kwoty list Place z podziałem na miesiące "

    ''' <summary>
    ''' Sums obl.skl_wartosc for one employee in one calculation month (okr.rok_id/mies_id).
    ''' SqlDetail is appended after a trailing "and", so it must be a non-empty condition using the
    ''' skl, obl or okr aliases. When no row is returned the result is 0, and a NULL sum is passed
    ''' to CorrectNull with 0 as its default.
    ''' </summary>
    Private Function GetObliczonaKwota(ByVal PracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal SqlDetail As String, Optional ByVal PrzedZmniejszeniem As Boolean = False) As Decimal
        ' Both statements after Then belong to the single-line If. Month 0 becomes 12 of Rok-1 and
        ' -2 becomes 10 of Rok-1. The wrap reaches back only one year, so -12 still yields month
        ' 0.
        If Miesiac < 1 Then Miesiac = 12 + Miesiac : Rok = Rok - 1

        Dim Sql As String
        Dim DT As DataTable
        Sql = "SELECT SUM(obl.skl_wartosc"
        ' Switches the summed column to skl_wartosc2, the value before reduction.
        If PrzedZmniejszeniem Then Sql += "2"
        Sql += ") as wartosc FROM placeskladniki skl INNER JOIN (pl_obliczone Obl INNER JOIN placeokresy Okr ON obl.okres_id=okr.id) ON obl.skl_id=skl.id "
        Sql += "WHERE "
        Sql += "okr.rok_id=" & Rok & " and okr.mies_id=" & Miesiac & " and "
        Sql += "obl.prac_id=" & PracID & " and "
        Sql += SqlDetail
        DT = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        If ADONET.IsRecord(DT) Then
            GetObliczonaKwota = ADONET.CorrectNull(DT.Rows(0).Item(0), 0)
        Else
            GetObliczonaKwota = 0
        End If
    End Function

    ''' <summary>
    ''' Yearly overload: the same sum without a month filter, so it covers every period whose rok_id
    ''' equals Rok.
    ''' </summary>
    Private Function GetObliczonaKwota(ByVal PracID As Long, ByVal Rok As Integer, ByVal SqlDetail As String, Optional ByVal PrzedZmniejszeniem As Boolean = False) As Decimal
        Dim Sql As String
        Dim DT As DataTable
        Sql = "SELECT SUM(obl.skl_wartosc"
        If PrzedZmniejszeniem Then Sql += "2"
        Sql += ") as wartosc FROM placeskladniki skl INNER JOIN (pl_obliczone Obl INNER JOIN placeokresy Okr ON obl.okres_id=okr.id) ON obl.skl_id=skl.id "
        Sql += "WHERE "
        Sql += "okr.rok_id=" & Rok & " and "
        Sql += "obl.prac_id=" & PracID & " and "
        Sql += SqlDetail
        DT = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        If ADONET.IsRecord(DT) Then
            GetObliczonaKwota = ADONET.CorrectNull(DT.Rows(0).Item(0), 0)
        Else
            GetObliczonaKwota = 0
        End If
    End Function

    ''' <summary>
    ''' Calls the monthly overload with PrzedZmniejszeniem True, so that overload also handles the
    ''' month wrap.
    ''' </summary>
    Private Function GetObliczonaKwotaPrzedZmniejszeniem(ByVal PracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal SqlDetail As String) As Decimal
        Dim MinusWartosc As Decimal
        MinusWartosc = GetObliczonaKwota(PracID, Rok, Miesiac, SqlDetail, True)
        GetObliczonaKwotaPrzedZmniejszeniem = MinusWartosc

    End Function
    ''' <summary>
    ''' Gets the type-2 and type-4 bases for the month from the monthly overload. It then reads each
    ''' row matched by SqlDetail separately, so that rows flagged dec_urlop or dec_choroba can be
    ''' rescaled before they are added.
    ''' </summary>
    Private Function GetObliczonaKwotaUzupelniana(ByVal PracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal SqlDetail As String) As Decimal
        ' Wrapped here before the base lookups and the row query, so both use the same corrected
        ' year and month.
        If Miesiac < 1 Then Miesiac = 12 + Miesiac : Rok = Rok - 1
        Dim BazaChoroba As Int32
        Dim BazaUrlop As Int32
        ' Convert.ToInt32 rounds the decimal sum to the nearest whole number, with halves going to
        ' even: 2400.5 becomes 2400 and 2401.5 becomes 2402. The base comparisons below use these
        ' rounded values.
        BazaChoroba = Convert.ToInt32(GetObliczonaKwota(PracID, Rok, Miesiac, "skl.traktuj_jako=" & 2, False))
        BazaUrlop = Convert.ToInt32(GetObliczonaKwota(PracID, Rok, Miesiac, "skl.traktuj_jako=" & 4, False))

        Dim Sql As String
        Dim DT As DataTable
        Sql = "SELECT obl.skl_wartosc as wartosc,skl.dec_urlop,skl.dec_choroba "
        Sql += "FROM placeskladniki skl INNER JOIN (pl_obliczone Obl INNER JOIN placeokresy Okr ON obl.okres_id=okr.id) ON obl.skl_id=skl.id "
        Sql += "WHERE "
        Sql += "okr.rok_id=" & Rok & " and okr.mies_id=" & Miesiac & " and "
        Sql += "obl.prac_id=" & PracID & " and "
        Sql += SqlDetail
        DT = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        Dim TotalFromDB As Decimal
        Dim TotalCalc As Decimal
        Dim DR As DataRow
        Dim GetDec As Boolean
        For Each DR In DT.Rows
            ' Rows flagged dec_urlop or dec_choroba are rescaled from the type-4 base to the
            ' type-2 base. For example, 300 with BazaUrlop 3000 and BazaChoroba 2400 gives 300 /
            ' 3000 * 2400 = 240. Equal bases, or a type-4 base of zero (nothing to scale from),
            ' leave the value as it is, so rows are then added unscaled.
            If (DR.Item("dec_urlop") = True Or DR.Item("dec_choroba") = True) And Not BazaChoroba = BazaUrlop And Not BazaUrlop = 0 Then
                TotalCalc += DR.Item("Wartosc") / BazaUrlop * BazaChoroba
            Else
                TotalCalc += DR.Item("Wartosc")
            End If
        Next
        ' When no rows match, the loop does not run and the result is 0.
        GetObliczonaKwotaUzupelniana = TotalCalc
    End Function

    ''' <summary>
    ''' Sums skl_wartosc month by month from MIesOD to MIesDO. One query runs per month and the
    ''' results are added. Wedlug chooses which year/month columns of PlaceOkresy place a period in
    ''' a month. SQLDetail is appended after a single space, so it must be empty or begin with
    ''' "and".
    ''' </summary>
    Public Function GetObliczonaKwotaExt(ByVal PracID As Long, ByVal RodzajSkladnika As enSkladnikiTraktujJako, ByVal Rok As Integer, ByVal MIesOD As Integer, ByVal MIesDO As Integer, Optional ByVal Wedlug As enSkladnikiWedlugTypu = enSkladnikiWedlugTypu.Standard, Optional ByVal TypPlac As enOkresTyp = enOkresTyp.PlaceIUmowy, Optional ByVal TylkoPodstawowy As Boolean = False, Optional ByVal SklID As Long = 0, Optional ByVal SQLDetail As String = "") As Decimal
        Dim Sql As String
        Dim SqlOkres As String
        Dim DT As DataTable
        Dim RokD As String = ""
        Dim MiesD As String = ""

        ' Standard and Wyplaty share the payout columns, and Obliczenia uses the calculation
        ' period's own rok_id/mies_id.
        Select Case Wedlug
            Case enSkladnikiWedlugTypu.US
                RokD = "US_rok" : MiesD = "US_miesiac"
            Case enSkladnikiWedlugTypu.ZUS
                RokD = "ZUS_rok" : MiesD = "ZUS_miesiac"
            Case enSkladnikiWedlugTypu.Standard, enSkladnikiWedlugTypu.Wyplaty
                RokD = "WYP_rok" : MiesD = "WYP_miesiac"
            Case enSkladnikiWedlugTypu.Obliczenia
                RokD = "rok_id" : MiesD = "mies_id"
        End Select

        Dim SqlPrac As String
        ' A negative PracID is treated as a group. The ID list returned for it is pasted straight
        ' into the IN clause.
        If PracID < 0 Then 'Lista pracowników
            Dim Kadry As New Kadry
            SqlPrac = "prac_id IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ") and "
        Else
            SqlPrac = "prac_id=" & PracID & " and "
        End If
        'Przygotuj Miesiac Rok



        Sql = "SELECT SUM(skl_wartosc) AS suma ,COUNT(skl_wartosc) as ILE FROM pl_obliczone "
        ' SklID 0 selects every component ID that PodajAllIdzTraktujJako returns for the kind.
        ' That text follows IN directly, so it must carry its own parentheses. A non-zero SklID
        ' restricts the query to that one component.
        If SklID = 0 Then
            Sql += "WHERE " & SqlPrac & "skl_id IN " & PodajAllIdzTraktujJako(RodzajSkladnika)
        Else
            Sql += "WHERE " & SqlPrac & "skl_id=" & SklID
        End If
        Sql += " " & SQLDetail

        ' The fixed part ends here. Each loop pass appends its own period subquery, and the
        ' subquery is never stored back into Sql.
        Sql += " and okres_id IN "


        Dim iLoop As Integer
        Dim iRok As Integer
        Dim iMies As Integer
        Dim wynik As Decimal
        wynik = 0
        ' With MIesOD -1 and MIesDO 2, the loop queries months 11 and 12 of Rok-1 and then months
        ' 1 and 2 of Rok. Months above 12 are not wrapped. When MIesOD is greater than MIesDO the
        ' loop does not run and the result is 0.
        For iLoop = MIesOD To MIesDO
            iRok = Rok
            iMies = iLoop
            If iMies < 1 Then iMies = 12 + iMies : iRok = iRok - 1
            SqlOkres = "(SELECT ID FROM PlaceOkresy WHERE " & RokD & "=" & iRok & " and " & MiesD & "=" & iMies
            ' Limits the subquery to periods marked PODSTAWOWY=1.
            If TylkoPodstawowy Then SqlOkres += " and PODSTAWOWY=1 "
            ' Closes the subquery. Place adds typ=0, UmowyZlecenia adds typ=1, and PlaceIUmowy
            ' adds no type filter.
            Select Case TypPlac
                Case enOkresTyp.PlaceIUmowy
                    SqlOkres += ")"
                Case enOkresTyp.Place
                    SqlOkres += " and typ=0)"
                Case enOkresTyp.UmowyZlecenia
                    SqlOkres += " and typ=1)"

            End Select

            DT = ADONET.GetQuery(ConnectionString, Sql & SqlOkres, False, "ADO.NET")
            If ADONET.IsRecord(DT) Then
                ' Only the sum column is used. The ILE count is not read in this method.
                wynik += ADONET.CorrectNull(DT.Rows(0).Item(0), 0)
            End If

        Next
        GetObliczonaKwotaExt = wynik
    End Function


    ''' <summary>
    ''' Runs a single query for one ZUS month, with no month wrapping. The sum is returned and the
    ''' count of summed values is written to the ByRef IleWystapien. PracID -1 means all employees,
    ''' a positive ID means one employee, and any other value is treated as a group. In
    ''' GetObliczonaKwotaExt, by contrast, -1 is handled as a group.
    ''' </summary>
    Public Function GetObliczonaKwotaZUS(ByVal ZusROk As Integer, ByVal ZusMies As Integer, ByVal PracID As Long, ByVal Typ As enSkladnikiTraktujJako, ByVal TrybPlaceUmowy As enOkresTyp, Optional ByVal TypOkresu As enTObliczOkres = enTObliczOkres.enWszystkie, Optional ByVal SklID As Long = 0, Optional ByRef IleWystapien As Integer = 0) As Decimal
        Dim Sql As String = ""
        Dim SqlOkres As String = ""
        Dim DT As DataTable
        Dim SqlPrac As String = ""
        Dim Wynik As Decimal = 0

        If PracID = -1 Then
            SqlPrac = ""
        ElseIf PracID > 0 Then
            SqlPrac = "prac_id=" & PracID & " and "
        Else
            Dim Kadry As New Kadry
            SqlPrac = "prac_id IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ") and "
        End If
        Sql = "SELECT SUM(skl_wartosc) AS suma ,COUNT(skl_wartosc) as ILE FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        If SklID = 0 Then
            Sql += "WHERE " & SqlPrac & "pl_obliczone.skl_id IN " & PodajAllIdzTraktujJako(Typ)
        Else
            Sql += "WHERE " & SqlPrac & "pl_obliczone.skl_id=" & SklID
        End If

        Sql += " and okres_id IN "
        ' enWszystkie takes every period of the ZUS month, enPodstawowy only periods with
        ' podstawowy=1, and enPierwszy only periods with wyplata_nr=1.
        Select Case TypOkresu
            Case enTObliczOkres.enWszystkie
                SqlOkres = "(SELECT ID FROM placeokresy WHERE " & "zus_rok=" & ZusROk & " and zus_miesiac=" & ZusMies
            Case enTObliczOkres.enPodstawowy
                SqlOkres = "(SELECT ID FROM placeokresy WHERE " & "zus_rok=" & ZusROk & " and zus_miesiac=" & ZusMies & " and podstawowy=1"
            Case enTObliczOkres.enPierwszy
                SqlOkres = "(SELECT ID FROM placeokresy WHERE " & "zus_rok=" & ZusROk & " and zus_miesiac=" & ZusMies & " and wyplata_nr=1"
        End Select
        ' Closes the period subquery that was opened above, adding the same typ filters as in
        ' GetObliczonaKwotaExt.
        Select Case TrybPlaceUmowy
            Case enOkresTyp.PlaceIUmowy
                SqlOkres += ")"
            Case enOkresTyp.Place
                SqlOkres += " and typ=0)"
            Case enOkresTyp.UmowyZlecenia
                SqlOkres += " and typ=1)"
        End Select

        Dim iLoop As Integer
        Dim iRok As Integer
        Dim iMies As Integer


        ' When no record comes back, Wynik stays 0 and IleWystapien keeps whatever value the
        ' caller passed in.
        DT = ADONET.GetQuery(ConnectionString, Sql & SqlOkres, False, "ADO.NET")
        If ADONET.IsRecord(DT) Then
            Wynik = ADONET.CorrectNull(DT.Rows(0).Item("Suma"), 0)
            IleWystapien = ADONET.CorrectNull(DT.Rows(0).Item("ile"), 0)
        End If
        GetObliczonaKwotaZUS = Wynik

    End Function
    ''' <summary>
    ''' Adds ObliczonyWmies for each month from MiesOD to MiesDO. Each call passes the condition
    ''' rozdysp_spec=Typ and asks for US month assignment. No month wrapping is done here.
    ''' </summary>
    Public Function PIT1140_spec(ByVal Typ As Integer, ByVal PracID As Long, ByVal Rok As Integer, ByVal MiesOD As Integer, ByVal MiesDO As Integer) As Decimal
        Dim II As Integer
        Dim hahaha As Decimal
        hahaha = 0

        For II = MiesOD To MiesDO
            hahaha = hahaha + ObliczonyWmies(PracID, Rok, II, "placeskladniki.rozdysp_spec=" & Typ, False, enSkladnikiWedlugTypu.US, "")
        Next
        PIT1140_spec = hahaha
    End Function
    ''' <summary>
    ''' Returns kwota_doplata from the first row for the employee, month and year, or 0 when there
    ''' is none. Mies comes before Rok in the argument list.
    ''' </summary>
    Public Function GetDoplataPodatku(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer) As Decimal
        Dim DT As DataTable
        DT = ADONET.GetQuery(ConnectionString, "SELECT KWOTA_DOPLATA FROM PL_RozliczeniaPodatku WHERE prac_id=" & PracID & " AND mies=" & Mies & " AND rok=" & Rok, False, "ADO.NET")
        If ADONET.IsRecord(DT) Then
            GetDoplataPodatku = ADONET.CorrectNull(DT.Rows(0).Item(0), 0)
        Else
            GetDoplataPodatku = 0
        End If
    End Function
    ''' <summary>
    ''' Works like GetDoplataPodatku but reads kwota_zwrot.
    ''' </summary>
    Public Function GetZwrotPodatku(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer) As Decimal
        Dim DT As DataTable
        DT = ADONET.GetQuery(ConnectionString, "SELECT KWOTA_ZWROT FROM PL_RozliczeniaPodatku WHERE prac_id=" & PracID & " AND mies=" & Mies & " AND rok=" & Rok, False, "ADO.NET")
        If ADONET.IsRecord(DT) Then
            GetZwrotPodatku = ADONET.CorrectNull(DT.Rows(0).Item(0), 0)
        Else
            GetZwrotPodatku = 0
        End If
    End Function
    ''' <summary>
    ''' TypID 1 lists the group's members for Data's year and month, ordered by surname and first
    ''' name. TypID 0 lists one employee's records for every month of Data's year, ordered by month.
    ''' In both cases the day part of Data is ignored.
    ''' </summary>
    Public Function ZwrotyDoplatyPodatkuDataForGrid(ByVal TypID As Integer, ByVal PracID As Long, ByVal Data As Date) As DataTable
        Dim Sql As String
        Sql = "SELECT pracownicy.id,pracownicy.nazwisko + ' ' + pracownicy.imie1,PL_RozliczeniaPodatku.kwota_zwrot,PL_RozliczeniaPodatku.kwota_doplata,PL_RozliczeniaPodatku.rok,PL_RozliczeniaPodatku.mies "
        Sql += "FROM PL_RozliczeniaPodatku INNER JOIN pracownicy ON PL_RozliczeniaPodatku.prac_id=pracownicy.id "
        Sql += "WHERE prac_id"
        Select Case TypID
            Case 1
                Dim Kadry As New Kadry
                Sql += " IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
                Sql += " and rok=" & Data.Year
                Sql += " and mies=" & Data.Month
                Sql += " ORDER by pracownicy.nazwisko, pracownicy.imie1"
            Case 0
                Sql += "=" & PracID
                Sql += " and rok=" & Data.Year
                Sql += " ORDER BY PL_RozliczeniaPodatku.mies"
        End Select
        ZwrotyDoplatyPodatkuDataForGrid = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
    End Function
    ''' <summary>
    ''' NoRefresh is set True while the columns are added and reset to False afterwards. Only the
    ''' Zwrot and Dopłata columns are given the Decimal type.
    ''' </summary>
    Public Sub ZwrotyDoplatyPodatkuInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Nazwisko i imię", 400, HorizontalAlignment.Left, "Pracownik"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Zwrot", 120, HorizontalAlignment.Right, "Podatki", GetType(Decimal)))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Dopłata", 120, HorizontalAlignment.Right, "", GetType(Decimal)))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Rok", 90, HorizontalAlignment.Right, "Rozlicz w"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Mies.", 90, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    ''' <summary>
    ''' Returns name, refund and surcharge for every employee who has a record in the given year and
    ''' month.
    ''' </summary>
    Public Function ZwrotyDoplatyPodatkuList(ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        Dim Sql As String
        Sql = "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,PL_RozliczeniaPodatku.kwota_zwrot, PL_RozliczeniaPodatku.kwota_doplata "
        Sql += "FROM PL_RozliczeniaPodatku INNER JOIN pracownicy ON PL_RozliczeniaPodatku.prac_id=pracownicy.id "
        Sql += "WHERE PL_RozliczeniaPodatku.rok=" & Rok & " and PL_RozliczeniaPodatku.mies =" & Mies
        Sql += " ORDER by pracownicy.nazwisko, pracownicy.imie1"

        ZwrotyDoplatyPodatkuList = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

    End Function
    ''' <summary>
    ''' TypID 1 deletes the records of every group member and TypID 0 deletes only the one
    ''' employee's. Either way, only rows for Data's year and month are removed.
    ''' </summary>
    Public Sub ZwrotyDoplatyPodatkuDelete(ByVal TypID As Integer, ByVal PracID As Long, ByVal Data As Date)
        Dim Sql As String = "DELETE FROM PL_RozliczeniaPodatku WHERE prac_id"
        Select Case TypID
            Case 1
                Dim Kadry As New Kadry
                Sql += " IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
            Case 0
                Sql += "=" & PracID
        End Select
        Sql += " and rok=" & Data.Year
        Sql += " and mies=" & Data.Month
        ADONET.ExecuteQuery(ConnectionString, Sql, False)
    End Sub
    ''' <summary>
    ''' The delete runs first, so a repeated call replaces the month's rows instead of adding more.
    ''' INSERT...SELECT from pracownicy writes one row per matching employee, and every group member
    ''' gets the same amounts. The column list puts kwota_zwrot before kwota_doplata, so KwotaZwrotu
    ''' is emitted first even though it is the later parameter.
    ''' </summary>
    Public Sub ZwrotyDoplatyPodatkuAdd(ByVal TypID As Integer, ByVal PracID As Long, ByVal Data As Date, ByVal KwotaDoplaty As Decimal, ByVal KwotaZwrotu As Decimal)
        ZwrotyDoplatyPodatkuDelete(TypID, PracID, Data)
        Dim Sql As String
        Sql = "INSERT INTO PL_RozliczeniaPodatku (prac_id,kwota_zwrot,kwota_doplata,mies,rok) SELECT id,"
        Sql &= Formating.ToDBNumeric(KwotaZwrotu) & ","
        Sql &= Formating.ToDBNumeric(KwotaDoplaty) & ","
        Sql &= Data.Month & ","
        Sql &= Data.Year
        Sql &= " FROM pracownicy WHERE id"
        Select Case TypID
            Case 1
                Dim Kadry As New Kadry
                Sql &= " IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
            Case 0
                Sql &= "=" & PracID
        End Select
        ADONET.ExecuteQuery(ConnectionString, Sql, False)
    End Sub
    ''' <summary>
    ''' Replaces the record of one employee for Data's month using TypID 0, since Add deletes the
    ''' existing rows itself before inserting.
    ''' </summary>
    Public Sub ZwrotyDoplatyPodatkuChange(ByVal PracID As Long, ByVal Data As Date, ByVal KwotaDoplaty As Decimal, ByVal KwotaZwrotu As Decimal)
        ZwrotyDoplatyPodatkuDelete(0, PracID, Data)
        ZwrotyDoplatyPodatkuAdd(0, PracID, Data, KwotaDoplaty, KwotaZwrotu)
    End Sub
    ''' <summary>
    ''' Returns kwota from the first matching advance row, or 0 when there is none. The value is
    ''' assigned directly, without passing through CorrectNull as the other reads do.
    ''' </summary>
    Public Function GetZaliczka(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer) As Decimal
        Dim DT As DataTable
        DT = ADONET.GetQuery(ConnectionString, "SELECT kwota FROM pl_zaliczki WHERE prac_id=" & PracID & " AND mies=" & Mies & " AND rok=" & Rok, False, "ADO.NET")
        If ADONET.IsRecord(DT) Then
            GetZaliczka = DT.Rows(0).Item(0)
        Else
            GetZaliczka = 0
        End If
    End Function
    ''' <summary>
    ''' Uses the same TypID rule as ZwrotyDoplatyPodatkuDelete, applied to pl_zaliczki for Data's
    ''' year and month.
    ''' </summary>
    Public Sub ZaliczkiNaWyplateDelete(ByVal TypID As Integer, ByVal PracID As Long, ByVal Data As Date)
        Dim Sql As String = "DELETE FROM pl_zaliczki WHERE prac_id"
        Select Case TypID
            Case 1
                Dim Kadry As New Kadry
                Sql += " IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
            Case 0
                Sql += "=" & PracID
        End Select
        Sql += " and rok=" & Data.Year
        Sql += " and mies=" & Data.Month
        ADONET.ExecuteQuery(ConnectionString, Sql, False)
    End Sub
    ''' <summary>
    ''' Deletes first and then inserts one advance per matching employee from pracownicy, with the
    ''' same amount for every group member.
    ''' </summary>
    Public Sub ZaliczkiNaWyplateAdd(ByVal TypID As Integer, ByVal PracID As Long, ByVal Data As Date, ByVal Kwota As Decimal)
        ZaliczkiNaWyplateDelete(TypID, PracID, Data)
        Dim Sql As String
        Sql = "INSERT INTO pl_zaliczki (prac_id,kwota,mies,rok) SELECT id,"
        Sql &= Formating.ToDBNumeric(Kwota) & ","
        Sql &= Data.Month & ","
        Sql &= Data.Year
        Sql &= " FROM pracownicy WHERE id"
        Select Case TypID
            Case 1
                Dim Kadry As New Kadry
                Sql &= " IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
            Case 0
                Sql &= "=" & PracID
        End Select
        ADONET.ExecuteQuery(ConnectionString, Sql, False)
    End Sub
    ''' <summary>
    ''' Replaces the advance of one employee for Data's month.
    ''' </summary>
    Public Sub ZaliczkiNaWyplateChange(ByVal PracID As Long, ByVal Data As Date, ByVal Kwota As Decimal)
        ZaliczkiNaWyplateDelete(0, PracID, Data)
        ZaliczkiNaWyplateAdd(0, PracID, Data, Kwota)
    End Sub
    ''' <summary>
    ''' Filters and orders rows like ZwrotyDoplatyPodatkuDataForGrid, but returns the amount of each
    ''' advance.
    ''' </summary>
    Public Function ZaliczkiNaWyplateDataForGrid(ByVal TypID As Integer, ByVal PracID As Long, ByVal Data As Date) As DataTable
        Dim Sql As String
        Sql = "SELECT pracownicy.id,pracownicy.nazwisko + ' ' + pracownicy.imie1,pl_zaliczki.kwota,pl_zaliczki.rok,pl_zaliczki.mies "
        Sql += "FROM pl_zaliczki INNER JOIN pracownicy ON pl_zaliczki.prac_id=pracownicy.id "
        Sql += "WHERE prac_id"
        Select Case TypID
            Case 1
                Dim Kadry As New Kadry
                Sql += " IN (" & Kadry.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
                Sql += " and rok=" & Data.Year
                Sql += " and mies=" & Data.Month
                Sql += " ORDER by pracownicy.nazwisko, pracownicy.imie1"
            Case 0
                Sql += "=" & PracID
                Sql += " and rok=" & Data.Year
                Sql += " ORDER BY pl_zaliczki.mies"
        End Select
        ZaliczkiNaWyplateDataForGrid = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
    End Function
    ''' <summary>
    ''' Adds four columns between NoRefresh True and False. The Kwota column is given no Decimal
    ''' type here.
    ''' </summary>
    Public Sub ZaliczkiNaWyplateInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Nazwisko i imię", 400, HorizontalAlignment.Left, "Pracownik"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Kwota", 120, HorizontalAlignment.Right, "Zaliczka"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Rok", 90, HorizontalAlignment.Right, "Rozlicz w"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Mies.", 90, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    ''' <summary>
    ''' The empty podpis column adds a blank third field to each row, next to the name and amount.
    ''' </summary>
    Public Function ZaliczkiNaWyplateList(ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        Dim Sql As String
        Sql = "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,pl_zaliczki.kwota,'' as podpis "
        Sql += "FROM pl_zaliczki INNER JOIN pracownicy ON pl_zaliczki.prac_id=pracownicy.id "
        Sql += "WHERE pl_zaliczki.rok=" & Rok & " and pl_zaliczki.mies =" & Mies
        Sql += " ORDER by pracownicy.nazwisko, pracownicy.imie1"

        ZaliczkiNaWyplateList = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

    End Function
#End Region

End Class
