' Builds SQL text for queries on pay components (placeskladniki) and their computed values, runs
' it through GetQuery or ExecuteQuery on ConnectionString, and returns DataTables.
' SkladnikiAnalizaGetID turns a type code into a component filter. Given a period, it returns a
' full query of the components used in that period, which SkladnikiAnaliza runs and then pivots
' into one column per component. Without a period, it returns an IN subquery that
' SkladnikiAnalizaDet appends. Employee groups are narrowed with SQL text from
' Kadry.GetSqlPracownicyIDFromGroup. SkladnikiAnalizaRoczna assembles a month-by-month table in
' memory, and the remaining methods are lookups, edit-form setup and single updates or deletes.
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Common.Formating
Imports Lanlerix.Controls

Partial Public Class Place
    Inherits BaseLogic



    ''' <summary>
    ''' Looks up the display name of a "treat as" value in the table from TraktujJakoDT. It returns
    ''' the literal "error" instead of throwing when no row matches.
    ''' </summary>
    Public Function TraktyjJakoGetName(ByVal Tj As enSkladnikiTraktujJako) As String
        Dim dt As DataTable
        dt = TraktujJakoDT()
        Dim drr() As DataRow
        ' The enum is cast to its integer value for the DataTable filter, so a member with value 3
        ' gives the filter "id=3".
        drr = dt.Select("id=" & CType(Tj, Integer))

        If drr.Length > 0 Then
            Return drr(0)("name")
        Else
            Return "error"
        End If
    End Function

    'ANALIZA SLADNIKOW
    Private Function SkladnikiAnalizaGetID(ByVal Typ As Long, Optional ByVal OkresID As Long = -1) As String
        ' Returns one of three shapes: a full SELECT when OkresID is given, a parenthesised ID
        ' subquery when it is not, or an empty string when there is no filter.
        Dim sql As String = ""

        ' Any Typ outside the listed cases leaves sql empty, so it behaves like case 1 and applies
        ' no component filter.
        Select Case Typ
            Case 0 'MOJE
                sql = "placeskladniki.ID IN (4,8,38,34,44,46,71,73,155) "
            Case 1 'WSZYSTKIE
                sql = ""
            Case 2 'PRZYCH BRUT
                sql = "grupa_id=1"
            Case 3 'zus prac.
                sql = "grupa_id=5 "
            Case 4 'zus pracod.
                sql = "grupa_id=4 "
            Case 5 'koszty
                sql = "(grupa_id=2 or grupa_id=3 or grupa_id>11) "
            Case 6 'pozostale
                sql = "grupa_id=10 "
            Case 7 'dod rozl
                sql = "grupa_id=6 "
            Case 8 'dod rozl
                sql = "grupa_id=7 "
            Case 9 'dod rozl
                sql = "grupa_id=8 "
            Case 10 'potracenia
                sql = "POTRACENIE=1 "
        End Select

        Dim ret As String = ""

        ' OkresID defaults to -1, so only callers passing a real period get the runnable query.
        ' That query returns distinct components with rows in pl_obliczone for that period,
        ' ordered by poziom.
        If OkresID > -1 Then
            ret = "SELECT DISTINCT placeskladniki.ID,placeskladniki.nazwa,placeskladniki.poziom FROM placeskladniki INNER JOIN pl_obliczone ON placeskladniki.id=pl_obliczone.skl_id "
            ret += "WHERE pl_obliczone.okres_id=" & OkresID
            ' The type filter is joined to the period condition with " and ", so an empty filter
            ' keeps only the period restriction.
            If sql <> "" Then ret += " and " & sql
            ret += " ORDER BY placeskladniki.poziom"
        Else
            ' Typ 2 yields "(SELECT ID FROM placeskladniki WHERE grupa_id=1)", meant to follow IN.
            ' With no filter the result stays empty, so callers must test for "" before appending.
            If sql <> "" Then ret = "(SELECT ID FROM placeskladniki WHERE " & sql & ")"
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Lists one employee's computed component values for one period, with name, group, level and
    ''' cost account, in poziom order.
    ''' </summary>
    Public Function SkladnikiAnalizaDet(ByVal OkresID As Long, ByVal PracID As Long, ByVal Typ As Long) As DataTable
        Dim sql As String

        sql = "SELECT obliczoneall.id,placeskladniki.nazwa,obliczoneall.wartosc,placeskladniki.grupa_id,placeskladniki.poziom,placeskladniki.kontokosztow "
        sql += "FROM obliczoneall INNER JOIN placeskladniki ON obliczoneall.id=placeskladniki.id "
        sql += "WHERE obliczoneall.pracid=" & PracID & " and okres_id=" & OkresID & " "
        Dim sklIDFromTyp As String
        ' Called without a period, so the result is either empty or the subquery form used after
        ' IN.
        sklIDFromTyp = SkladnikiAnalizaGetID(Typ)
        If sklIDFromTyp <> "" Then
            sql += " and obliczoneall.id IN " & sklIDFromTyp
        End If
        sql += "ORDER BY placeskladniki.poziom"
        Return GetQuery(ConnectionString, sql, False, "ADO.NET")

    End Function
    ''' <summary>
    ''' Totals computed values per cost account (kontokosztow) over all employees of a group in one
    ''' period. Components with an empty account are left out by the WHERE clause.
    ''' </summary>
    Public Function SkladnikiAnalizaDetKontaKosztowSUM(ByVal OkresID As Long, ByVal PracGroupID As Long, ByVal WithID As Boolean) As DataTable
        Dim sql As String

        sql = "SELECT "
        If WithID Then sql += "placeskladniki.kontokosztow,"
        sql += "placeskladniki.kontokosztow ,SUM(obliczoneall.wartosc) as wartosc "
        sql += "FROM obliczoneall INNER JOIN placeskladniki ON obliczoneall.id=placeskladniki.id "
        sql += "WHERE placeskladniki.kontokosztow<>'' and okres_id=" & OkresID & " "
        Dim k As New Kadry
        ' Group membership arrives as SQL text from Kadry and is placed inside IN (...), so it
        ' must be a valid list or subquery.
        sql += "and obliczoneall.pracid IN (" & k.GetSqlPracownicyIDFromGroup(PracGroupID, "id", False, False) & ") "
        sql += " GROUP BY placeskladniki.kontokosztow "
        sql += "ORDER BY placeskladniki.kontokosztow"

        Return GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function
    ''' <summary>
    ''' Returns computed values stored with prac_id 0 for a period, i.e. rows not tied to one
    ''' employee, ordered by component level.
    ''' </summary>
    Public Function SkladnikiAnalizaDetWspolne(ByVal OkresID As Long) As DataTable
        Dim sql As String

        sql = "SELECT pl_obliczone.skl_id,placeskladniki.nazwa,pl_obliczone.skl_wartosc,pl_obliczone.skl_wartosc,placeskladniki.poziom "
        sql += "FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        sql += "WHERE pl_obliczone.prac_id=0 and okres_id=" & OkresID & " "
        sql += "ORDER BY placeskladniki.poziom"

        Return GetQuery(ConnectionString, sql, False, "ADO.NET")

    End Function
    ''' <summary>
    ''' Lists contract bills joined to their contract and employee. WithID picks between the bill id
    ''' with one combined "surname first-name" column, and separate name columns followed by an
    ''' extra empty column.
    ''' </summary>
    Public Function SkladnikiAnalizaDetUmowyZlecenia(ByVal Okres As structOkres, ByVal PracGroupID As Long, ByVal Typ As Integer, Optional ByVal WithID As Boolean = True) As DataTable
        Dim sql As String
        sql = "SELECT "
        If WithID Then sql += "umowyzleceniarachunki.id,"
        If WithID Then
            sql += "pracownicy.nazwisko + ' ' + pracownicy.imie1,"

            sql += "umowyzleceniarachunki.numer as nrrachunku,umowyzlecenia.numer as nrumowy,"
            sql += "umowyzleceniarachunki.KWOTA_bruttozvat,umowyzleceniarachunki.KWOTA_vat,umowyzleceniarachunki.KWOTA_brutto,umowyzleceniarachunki.KWOTA_koszty,umowyzleceniarachunki.KWOTA_zussklubezp,umowyzleceniarachunki.KWOTA_zuszdrowotne,umowyzleceniarachunki.KWOTA_podatek,umowyzleceniarachunki.KWOTA_netto"
            sql += ",ZUSSKL_emer,ZUSSKL_rent,ZUSSKL_rent2,ZUSSKL_chor,ZUSSKL_wyp,ZUSSKL_zdrownalicz,ZUSSKL_zdrowodlicz,ZUSSKL_fp,ZUSSKL_fgsp"
        Else
            sql += "pracownicy.nazwisko,pracownicy.imie1,"
            sql += "umowyzleceniarachunki.numer as nrrachunku,umowyzlecenia.numer as nrumowy,"
            sql += "umowyzleceniarachunki.KWOTA_bruttozvat,umowyzleceniarachunki.KWOTA_vat,umowyzleceniarachunki.KWOTA_brutto,umowyzleceniarachunki.KWOTA_koszty,umowyzleceniarachunki.KWOTA_zussklubezp,umowyzleceniarachunki.KWOTA_zuszdrowotne,umowyzleceniarachunki.KWOTA_podatek,umowyzleceniarachunki.KWOTA_netto"
            sql += ",ZUSSKL_emer,ZUSSKL_rent,ZUSSKL_rent2,ZUSSKL_chor,ZUSSKL_wyp,ZUSSKL_zdrownalicz,ZUSSKL_zdrowodlicz,ZUSSKL_fp,ZUSSKL_fgsp"
            sql += ",''"
        End If
        sql += " FROM  dbo.UmowyZlecenia INNER JOIN Pracownicy ON UmowyZlecenia.PRAC_ID=dbo.Pracownicy.ID INNER JOIN UmowyZleceniaRachunki ON UmowyZlecenia.ID=UmowyZleceniaRachunki.Umowa_ID "

        Dim k As New Kadry


        ' Typ 0 takes every bill of the period. Typ 6 takes bills from the set of periods that
        ' OkresyRozliczWMiesiacuGetSql returns for Okres.Rok and Okres.Miesiac. Any other value
        ' also filters bills by rodzaj equal to Typ.
        Select Case Typ
            Case 0
                sql += "WHERE okres_id=" & Okres.ID
            Case 6
                sql += "WHERE okres_id IN " & OkresyRozliczWMiesiacuGetSql(Okres.Rok, Okres.Miesiac, 0, enSkladnikiWedlugTypu.Standard, False)
            Case Else
                sql += "WHERE okres_id=" & Okres.ID
                sql += " and umowyzleceniarachunki.rodzaj=" & Typ & " "
        End Select
        ' Every branch above opens a WHERE clause, so this condition can always start with " and".
        sql += " and pracownicy.id IN (" & k.GetSqlPracownicyIDFromGroup(PracGroupID, "id", False, False) & ") "

        sql += "ORDER BY pracownicy.nazwisko,pracownicy.imie1"
        Return GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function

    ''' <summary>
    ''' Pivots a period's values into one row per employee of the group and one summed column per
    ''' component chosen by Typ.
    ''' </summary>
    Public Function SkladnikiAnaliza(ByVal OkresID As Long, ByVal PracGroupID As Long, ByVal Typ As Long) As DataTable
        ' Passing OkresID makes SkladnikiAnalizaGetID return the runnable SELECT. As a result,
        ' only components with values in that period become columns.
        Dim SKlIDS As DataTable = GetQuery(ConnectionString, SkladnikiAnalizaGetID(Typ, OkresID), False, "ADO.NET")

        Dim sql As String

        Dim dr As DataRow
        sql = "SELECT pracid,pracname,"
        Dim id As Long
        Dim nazwa As String


        For Each dr In SKlIDS.Rows
            id = dr("id")
            nazwa = dr("nazwa")

            ' For id 4 named "Płaca" this adds "SUM(CASE WHEN id=4 THEN wartosc ELSE 0 END) AS
            ' [Płaca],". A ']' inside the name is doubled so the bracketed alias stays valid.
            sql += "SUM(CASE WHEN id"
            sql += "=" & id
            sql += " THEN wartosc ELSE 0 END) AS [" & Replace(nazwa, "]", "]]") & "],"

        Next
        ' Drops the trailing comma. If the period has no components, the comma after pracname is
        ' removed instead, and the query returns only pracid and pracname.
        sql = sql.Substring(0, sql.Length - 1)

        Dim k As New Kadry
        ' Grouping by pracid and pracname gives one row per employee. Each CASE column sums only
        ' that component's values.
        sql += " FROM obliczoneall WHERE okres_id=" & OkresID & " and pracid IN (" & k.GetSqlPracownicyIDFromGroup(PracGroupID, "id", False, False) & ")"
        sql += " GROUP BY pracid,pracname"

        Return GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function
    ''' <summary>
    ''' Lists one employee's values for a period, limited to components flagged
    ''' visiblelistaskladnikow=1, in poziom order.
    ''' </summary>
    Public Function SkladnikiAnalizaRaport(ByVal OkresID As Long, ByVal PracID As Long) As DataTable

        Dim sql As String

        sql = "SELECT placeskladniki.nazwa,obliczoneall.wartosc"
        sql += " FROM obliczoneall INNER JOIN placeskladniki ON obliczoneall.id=placeskladniki.id "
        sql += "WHERE placeskladniki.visiblelistaskladnikow=1 and obliczoneall.pracid=" & PracID & " and okres_id=" & OkresID & " "

        sql += "ORDER BY placeskladniki.poziom"
        Return GetQuery(ConnectionString, sql, False, "ADO.NET")

    End Function
    ''' <summary>
    ''' Same listing as SkladnikiAnalizaRaport, summed over a group. Grouping also by id and poziom
    ''' keeps same-named components apart and allows ordering by poziom.
    ''' </summary>
    Public Function SkladnikiAnalizaRaportSUM(ByVal OkresID As Long, ByVal PracGroupID As Long) As DataTable
        Dim sql As String
        Dim k As New Kadry
        sql = "SELECT placeskladniki.nazwa,SUM(obliczoneall.wartosc)"
        sql += " FROM obliczoneall INNER JOIN placeskladniki ON obliczoneall.id=placeskladniki.id "
        sql += "WHERE placeskladniki.visiblelistaskladnikow=1 and okres_id=" & OkresID & " "
        sql += "and obliczoneall.pracid IN (" & k.GetSqlPracownicyIDFromGroup(PracGroupID, "id", False, False) & ") "
        sql += "GROUP BY placeskladniki.id,placeskladniki.nazwa,placeskladniki.poziom "
        sql += "ORDER BY placeskladniki.poziom"
        Return GetQuery(ConnectionString, sql, False, "ADO.NET")

    End Function
    Public Function SkladnikiAnalizaRoczna(ByVal PracID As Long, ByVal ROk As Integer, ByVal OkresTyp As Integer, ByVal colID As Collection) As DataTable
        'okresTyp-enSkladnikiWedlugTypu
        Do
            ' Removes duplicate IDs from the 1-based Collection. Each pass deletes the first
            ' repeat it finds and restarts the scan, and the loop ends after a pass finds none.
            Dim cont As Boolean = True
            For i = 1 To colID.Count
                Dim tmpID As String
                tmpID = colID(i)
                For j = i + 1 To colID.Count
                    If tmpID = colID(j).ToString.Trim Then
                        colID.Remove(j)
                        cont = False
                        Exit For
                    End If
                Next
                If cont = False Then Exit For
            Next
            If cont Then Exit Do
        Loop

        Dim ret As New DataTable("ret")
        Dim OstatniMies As Integer = 0


        Dim dr As DataRow
        Dim tmp As String

        ' VB array bounds are inclusive, so this holds Count+1 totals. Column i's running sum is
        ' kept at index i-1.
        Dim WartoscKolumn(colID.Count) As Decimal
        ret.Columns.Add("ID", GetType(Long))
        ret.Columns.Add("Mies.", GetType(String))
        ' Entries beginning "TJ" are "treat as" codes: the rest of the string names the column
        ' through TraktyjJakoGetName. Other entries are component IDs read via Skladnik.
        For i = 1 To colID.Count
            tmp = colID(i)
            If tmp.IndexOf("TJ") = 0 Then
                tmp = tmp.Substring(2)
                ret.Columns.Add(TraktyjJakoGetName(tmp), GetType(Decimal))
            Else
                Dim Nazwa As String = Skladnik(tmp)("nazwa")
                ' A repeated component name gets its ID appended to keep column names unique, so a
                ' second "Premia" with ID 38 becomes "Premia (38)".
                ret.Columns.Add(Nazwa & If(ret.Columns.Contains(Nazwa), " (" & tmp & ")", ""), GetType(Decimal))
            End If

            WartoscKolumn(i - 1) = 0
        Next
        ' Builds rows for months 1 to 12, with both the ID and "Mies." columns holding the month
        ' number.
        For mies = 1 To 12
            dr = ret.NewRow
            dr(0) = mies
            dr(1) = mies
            For i = 1 To colID.Count
                tmp = colID(i)
                Dim wart As Decimal = 0
                Dim lskID As Long
                If tmp.IndexOf("TJ") = 0 Then
                    tmp = tmp.Substring(2)
                    ' "TJ" values come from GetObliczonaKwotaExt with the month range mies..mies.
                    ' Plain IDs use ObliczonyWmies for that month.
                    wart = GetObliczonaKwotaExt(PracID, tmp, ROk, mies, mies, OkresTyp, enOkresTyp.Place, False, 0, "")
                Else
                    lskID = tmp
                    wart = ObliczonyWmies(PracID, ROk, mies, CType(OkresTyp, enSkladnikiWedlugTypu), lskID, False)
                End If

                ' Value columns start at index 2 because columns 0 and 1 hold ID and month.
                dr(i + 1) = wart
                WartoscKolumn(i - 1) += wart
                ' Records the last month in which any column had a positive value. That month
                ' becomes the divisor for the average row.
                If wart > 0 Then OstatniMies = mies
            Next
            ret.Rows.Add(dr)
        Next
        '13- suma, 14 srednia
        'suma
        dr = ret.NewRow
        dr(0) = "13"
        dr(1) = "Suma"
        For i = 1 To colID.Count
            dr(i + 1) = WartoscKolumn(i - 1)
        Next
        ret.Rows.Add(dr)
        'srednia
        dr = ret.NewRow
        dr(0) = "14"
        dr(1) = "Średnia"
        For i = 1 To colID.Count
            If OstatniMies > 0 Then
                ' The average divides by the last month with a positive value, not by 12. A column
                ' summing to 6000 with June as that month averages 1000, and zero months before
                ' June still count.
                dr(i + 1) = WartoscKolumn(i - 1) / OstatniMies
            Else
                ' With no positive value in any month the average is set to 0, so there is no
                ' division by zero.
                dr(i + 1) = 0
            End If
        Next
        ret.Rows.Add(dr)

        Return ret
    End Function

    Public Sub SkladnikiPlacoweFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "placeskladniki"
            .SqlSelect = "SELECT * FROM placeskladniki WHERE id=@id "

            .SqlUpdate = "UPDATE placeskladniki SET WARTOSC=@WARTOSC ,NAZWA=@NAZWA ,SYSTEMOWY=@SYSTEMOWY ,OBLICZANY_PROG=@OBLICZANY_PROG ,FOR_ALL=@FOR_ALL ,STALY=@STALY ,POZIOM=@POZIOM ,TRAKTUJ_JAKO=@TRAKTUJ_JAKO ,DEC_URLOP=@DEC_URLOP ,DEC_CHOROBA=@DEC_CHOROBA ,POTRACENIE=@POTRACENIE ,KONTROLA=@KONTROLA ,ZUS_KOD=@ZUS_KOD ,ZAOKR=@ZAOKR ,srd_chor_typ=@srd_chor_typ ,Typ_zaokres=@Typ_zaokres ,DOD_NETTO=@DOD_NETTO ,DOD_BRUTTO=@DOD_BRUTTO ,DOD_PODSTOPOD=@DOD_PODSTOPOD ,DOD_DOWYPLATY=@DOD_DOWYPLATY ,DOD_ZUS1=@DOD_ZUS1 ,DOD_ZUS2=@DOD_ZUS2 ,DOD_ZUS3=@DOD_ZUS3 ,DOD_ZUS4=@DOD_ZUS4 ,DOD_SRDURLOP=@DOD_SRDURLOP ,DOD_SRDDCHOROBA=@DOD_SRDDCHOROBA ,DOD_Stazpracy=@DOD_Stazpracy ,DOD_PREMIA=@DOD_PREMIA ,DOD_POTRWYPLATY=@DOD_POTRWYPLATY ,DOD_POM1=@DOD_POM1 ,DOD_POM2=@DOD_POM2 ,DOD_POM3=@DOD_POM3 ,DOD_POM4=@DOD_POM4 ,DOD_POM5=@DOD_POM5 ,DOD_POM6=@DOD_POM6 ,DOD_POM7=@DOD_POM7 ,DOD_POM8=@DOD_POM8 ,DOD_POM9=@DOD_POM9 ,DOD_POM10=@DOD_POM10 ,DOD_POM11=@DOD_POM11 ,DOD_POM12=@DOD_POM12 ,DOD_POM13=@DOD_POM13 ,DOD_POM14=@DOD_POM14 ,DOD_POM15=@DOD_POM15 ,GRUPA_ID=@GRUPA_ID ,visiblelistaskladnikow=@visiblelistaskladnikow ,DOD_PrzychAut=@DOD_PrzychAut ,kontokosztow=@kontokosztow ,DOD_PODSTdo13=@DOD_PODSTdo13 ,DEF_FOR_PRAC=@DEF_FOR_PRAC ,rozdysp_spec=@rozdysp_spec ,rozdysp_rp7=@rozdysp_rp7 WHERE id=@id "
            .SqlInsert = "INSERT INTO placeskladniki (WARTOSC,NAZWA,SYSTEMOWY,OBLICZANY_PROG,FOR_ALL,VISIBLE,STALY,POZIOM,TRAKTUJ_JAKO,DEC_URLOP,DEC_CHOROBA,POTRACENIE,KONTROLA,ZUS_KOD,ZAOKR,srd_chor_typ,Typ_zaokres,DOD_NETTO,DOD_BRUTTO,DOD_PODSTOPOD,DOD_DOWYPLATY,DOD_ZUS1,DOD_ZUS2,DOD_ZUS3,DOD_ZUS4,DOD_SRDURLOP,DOD_SRDDCHOROBA,DOD_Stazpracy,DOD_PREMIA,DOD_POTRWYPLATY,DOD_POM1,DOD_POM2,DOD_POM3,DOD_POM4,DOD_POM5,DOD_POM6,DOD_POM7,DOD_POM8,DOD_POM9,DOD_POM10,DOD_POM11,DOD_POM12,DOD_POM13,DOD_POM14,DOD_POM15,GRUPA_ID,visiblelistaskladnikow,DOD_PrzychAut,kontokosztow,DOD_PODSTdo13,DEF_FOR_PRAC,rozdysp_spec,rozdysp_rp7) VALUES (@WARTOSC ,@NAZWA ,@SYSTEMOWY ,@OBLICZANY_PROG ,@FOR_ALL ,1 ,@STALY ,@POZIOM ,@TRAKTUJ_JAKO ,@DEC_URLOP ,@DEC_CHOROBA ,@POTRACENIE ,@KONTROLA ,@ZUS_KOD ,@ZAOKR ,@srd_chor_typ ,@Typ_zaokres ,@DOD_NETTO ,@DOD_BRUTTO ,@DOD_PODSTOPOD ,@DOD_DOWYPLATY ,@DOD_ZUS1 ,@DOD_ZUS2 ,@DOD_ZUS3 ,@DOD_ZUS4 ,@DOD_SRDURLOP ,@DOD_SRDDCHOROBA ,@DOD_Stazpracy ,@DOD_PREMIA ,@DOD_POTRWYPLATY ,@DOD_POM1 ,@DOD_POM2 ,@DOD_POM3 ,@DOD_POM4 ,@DOD_POM5 ,@DOD_POM6 ,@DOD_POM7 ,@DOD_POM8 ,@DOD_POM9 ,@DOD_POM10 ,@DOD_POM11 ,@DOD_POM12 ,@DOD_POM13 ,@DOD_POM14 ,@DOD_POM15 ,@GRUPA_ID ,@visiblelistaskladnikow ,@DOD_PrzychAut ,@kontokosztow ,@DOD_PODSTdo13 ,@DEF_FOR_PRAC ,@rozdysp_spec ,@rozdysp_rp7 )"
            .SqlDelete = "DELETE FROM placeskladniki WHERE id=@id "

            ' Only the @id parameter is registered here, with an initial value of 0.
            Dim p1 As New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(p1)

        End With
    End Sub
    ''' <summary>
    ''' Returns the fixed text "Składnik usunięty" instead of failing when no component has this ID.
    ''' </summary>
    Public Function SkladnikName(ByVal ID As Long) As String
        Dim sql As String
        sql = "SELECT nazwa FROM placeskladniki WHERE id=" & ID
        Dim dt As DataTable = GetQuery(ConnectionString, sql, False, "ADO.NET")
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0)(0)
        Else
            Return "Składnik usunięty"
        End If
    End Function
    Public Function SkladnikiList() As DataTable
        Return GetQuery(ConnectionString, "SELECT id,nazwa as name FROM placeskladniki ORDER BY nazwa", False, "ADO.NET")
    End Function
    Public Function SkladnikiListKonta() As DataTable
        ' Lists each non-empty, non-null cost account once, using the account text as both id and
        ' name.
        Return GetQuery(ConnectionString, "SELECT kontokosztow as id,kontokosztow as name FROM placeskladniki WHERE kontokosztow<>'' and (not kontokosztow is null) GROUP BY kontokosztow ORDER BY kontokosztow", False, "ADO.NET")
    End Function
    Public Function SkladnikiGrupyGetList(Optional ByVal TypSkladnikow As enTypySkladnikow = enTypySkladnikow.Wszystkie) As DataTable
        Dim sql As String = "SELECT TOP 100 PERCENT id,name FROM placeskladnikigrupy "
        Select Case TypSkladnikow
            Case enTypySkladnikow.Definiowane
                ' "Definiowane" covers the listed group IDs plus any above 15, "Systemowe" another
                ' fixed set, and "Wszystkie" adds no WHERE clause.
                sql += "WHERE id IN (2,3,4,12,13,14,15) or id>15 "
            Case enTypySkladnikow.Systemowe
                sql += "WHERE id IN (1,5,6,7,8,10,11) "
            Case enTypySkladnikow.Wszystkie
        End Select
        sql += "ORDER BY name"

        Return GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function
    Public Function SkladnikiFromGroup(ByVal GroupID As Long, Optional ByVal TypSkladnikow As enTypySkladnikow = enTypySkladnikow.Wszystkie) As DataTable
        ' Components with a null name are returned as 'brak nazwy'. The type option filters on the
        ' systemowy flag, 0 or 1.
        Dim sql As String = "SELECT TOP 100 PERCENT id,name=case when nazwa is null then 'brak nazwy' else nazwa end FROM placeskladniki WHERE grupa_id=" & GroupID
        Select Case TypSkladnikow
            Case enTypySkladnikow.Wszystkie
            Case enTypySkladnikow.Definiowane
                sql += " and systemowy=0"
            Case enTypySkladnikow.Systemowe
                sql += " and systemowy=1"
        End Select
        sql += " ORDER BY nazwa"

        Return GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function
    Public Function Skladnik(ByVal ID As Long) As DataRow
        ' Indexing Rows(0) raises an exception when no row matches, so callers such as
        ' SkladnikiAnalizaRoczna need an existing ID.
        Return GetQuery(ConnectionString, "SELECT * FROM placeskladniki WHERE id=" & ID, False, "ADO.NET").Rows(0)
    End Function
    Public Function SkladnikIDFromSpecName(ByVal Name As String) As Long
        ' Single quotes in Name are doubled for the literal. LIKE still treats % and _ in Name as
        ' wildcards, and the first match's id is returned, with 0 for a null id or no match.
        Dim sql As String = "SELECT id FROM placeskladniki WHERE nazwa like '" + Replace(Name, "'", "''") + "'"
        Dim dt As DataTable = GetQuery(ConnectionString, sql, False, "ADO.NET")
        If dt.Rows.Count > 0 Then
            Return CorrectNull(dt.Rows(0)(0), 0)
        Else
            Return 0
        End If
    End Function
    Public Function SkladnikiListSpec(ByVal Poziom As Integer) As DataTable
        ' Lists components with poziom below the given level, with spaces and dots in names
        ' replaced by underscores.
        Return GetQuery(ConnectionString, "SELECT id,replace(replace(nazwa,' ','_'),'.','_') as name FROM placeskladniki WHERE poziom < " & Poziom & " ORDER BY nazwa", False, "ADO.NET")
    End Function
    Public Sub SkladnikChangeWartosc(ByVal ID As Long, ByVal NowaWartosc As Decimal)
        Dim sql As String
        ' ToDBNumeric formats the decimal for inclusion in the SQL text.
        sql = "UPDATE placeskladniki SET wartosc=" & ToDBNumeric(NowaWartosc) & " WHERE id=" & ID
        ExecuteQuery(ConnectionString, sql, False)
    End Sub
    ''' <summary>
    ''' Deletes the component, then its per-employee assignments in placepracownicyskladniki. It
    ''' returns True whatever the two statements did.
    ''' </summary>
    Public Function SkladnikDelete(ByVal ID As Long) As Boolean
        Dim sql As String
        sql = "DELETE FROM placeskladniki WHERE id=" & ID
        ExecuteQuery(ConnectionString, sql, False)
        sql = "DELETE FROM placepracownicyskladniki WHERE skl_id=" & ID
        ExecuteQuery(ConnectionString, sql, False)

        Return True
    End Function
End Class
