' Payroll logic for assigning pay components to employees, reading and checking those assignments
' by month of validity, preparing the set of components for one pay calculation, saving computed
' results, and listing and editing component groups. Assignments live in placepracownicyskladniki,
' keyed by employee, component and pay definition number (wyplata_nr), with optional validity
' dates. PlaceObliczGetDefinicja uses pl_oblicz_pom as a scratch table: it empties it, fills it
' with the component ids for the period, prunes stale rows from pl_obliczone, and then returns
' component definitions ordered by level. ZapiszSkladnikPracownika and PlaceUsunObliczone then
' write and clear results in pl_obliczone.
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Common.Formating
Imports Lanlerix.Kadry.Logic.Place
Imports Lanlerix.Kadry.Logic.Kadry
Imports System.Data
Partial Public Class Place
    Inherits BaseLogic

#Region " MaksymalnaLiczbaPoziomowSkladnikow "

#End Region

#Region " IsZasadniczeMinimalne "
    ''' <summary>
    ''' Returns True when SkladnikiStandardoweGet finds at least one row for the base component at
    ''' the minimum wage constant in force on Data. No rows means False.
    ''' </summary>
    Public Function isZasadniczeMinimalneZdefiniowane(ByVal Data As Date) As Boolean
        Dim SumaZasadniczegoMinimalnego As Decimal = Me.StalaFinansowaGet(enStaleFinansowe.placa_minimalna, Data, False)
        Dim dt As DataTable
        dt = Me.SkladnikiStandardoweGet(enSkladnikiStandardowe.Zasadnicza, SumaZasadniczegoMinimalnego)
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

    ''' <summary>
    ''' True only when the accident insurance percentage constant for Data is nonzero. A zero value
    ''' gives False.
    ''' </summary>
    Public Function isUbezpieczenieWypadkowe(ByVal Data As Date) As Boolean
        If Me.StalaFinansowaGet(enStaleFinansowe.ubezpieczenie_wypadkowe_procent, Data, False) <> 0 Then Return True
        Return False
    End Function

#Region " SkladnikiStandardoweAddToPrac "
    ''' <summary>
    ''' Collects the id of every component flagged DEF_FOR_PRAC=1 and assigns them to one employee
    ''' under pay definition 1, with value 0 and type 0. If nothing is flagged, no insert is
    ''' attempted.
    ''' </summary>
    Public Sub SkladnikiStandardoweAddToPrac(ByVal PracID As Long)
        Dim col As New Collection
        Dim dt As DataTable
        Dim dr As DataRow
        Dim SQL As String = "SELECT TOP 100 PERCENT id FROM placeskladniki WHERE DEF_FOR_PRAC=1"
        dt = GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        For Each dr In dt.Rows
            col.Add(dr.Item(0))
        Next
        If col.Count > 0 Then Me.SkladnikAddToPrac(enTypWyboruOsoby.Jeden, PracID, col, 1, 0, 0)
    End Sub
#End Region

#Region " SkladnikAddToPrac "
    ''' <summary>
    ''' For Jeden, GroupPracID is the employee id. For Wszyscy and Grupa, it is passed to
    ''' PracownicyIDFromGroup, and the first column of each returned row is used as an employee id.
    ''' Every id in SklID is added for every employee, so n employees and m components give n×m
    ''' insert attempts, each with its own duplicate warning. Other enum values do nothing.
    ''' </summary>
    Public Sub SkladnikAddToPrac(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal SklID As Collection, ByVal DefNumer As Integer, Optional ByVal Wartosc As Decimal = 0, Optional ByVal Typ As Integer = 0)
        Select Case OsobaTyp
            Case enTypWyboruOsoby.Jeden
                'Dla jednego pracownika
                Dim Sklad As Long
                ' Collection items are converted to Long during iteration, so an item that cannot
                ' be converted throws.
                For Each Sklad In SklID
                    Me.SkladnikAddToPrac(GroupPracID, Sklad, DefNumer, Wartosc, Typ)
                Next

            Case enTypWyboruOsoby.Wszyscy, enTypWyboruOsoby.Grupa
                'Dla wielu pracowników
                Dim DbAliasPliki As New Kadry
                Dim dtPrac As DataTable = DbAliasPliki.PracownicyIDFromGroup(GroupPracID)
                Dim drPrac As DataRow
                Dim PracID As Long
                For Each drPrac In dtPrac.Rows
                    PracID = drPrac.Item(0)
                    Dim Sklad As Long
                    For Each Sklad In SklID
                        Me.SkladnikAddToPrac(PracID, Sklad, DefNumer, Wartosc, Typ)
                    Next
                Next

        End Select
    End Sub

    ''' <summary>
    ''' Inserts one assignment row through SqlBuilder in InsertOrNone mode. It passes empty key
    ''' arrays, and all values are converted to strings (Wartosc through ToDBNumeric). An empty SQL
    ''' result is treated as "row already exists".
    ''' </summary>
    Private Sub SkladnikAddToPrac(ByVal PracID As Long, ByVal SklID As Long, ByVal DefNumer As Integer, ByVal Wartosc As Decimal, ByVal Typ As Integer)
        Dim PustePola(-1) As String
        Dim PusteWartosci(-1) As String
        Dim SQL As String
        SQL = (New SqlBuilder).GetSqlFromValues(Me.ConnectionString, _
                                            "placepracownicyskladniki", _
                                            New String() {"prac_id", "skl_id", "wyplata_nr", "wartosc", "typ"}, _
                                            New String() {PracID, SklID, DefNumer, ToDBNumeric(Wartosc), Typ}, _
                                            PustePola, PusteWartosci, SqlBuilder.enSqlBuilderType.InsertOrNone, 0)

        ' Two cases count as an existing assignment: the builder returned no SQL, or the insert
        ' affected zero rows. Both lead to the same warning.
        Dim IsInfo As Boolean = False
        If SQL <> "" Then
            If ExecuteQuery(Me.ConnectionString, SQL, False) = 0 Then IsInfo = True
        Else
            'gdy SQL pusty to znaczy, że nie trzeba aktualizować 
            'i należy wyświetlić komunikat o istniejącym już wpisie
            IsInfo = True
        End If
        ' Shows a modal warning built from the employee name, the component name and the
        ' definition number. It blocks until the user dismisses it, and group mode can raise one
        ' per duplicate.
        If IsInfo Then
            With New cPracownik(PracID)
                Dim Info As String = "Pracownik: " & .Name
                Info &= " ma już przypisany składnik: " & Me.SkladnikName(SklID)
                Info &= " do definicji płacy nr: " & DefNumer
                MsgBox(Info, MsgBoxStyle.Exclamation)
            End With
        End If
    End Sub
#End Region

#Region " SkladnikPracDelete "
    ''' <summary>
    ''' Deletes assignments for one pay definition number. Jeden filters on a single prac_id. Grupa
    ''' appends the subquery text from GetSqlPracownicyIDFromGroup. Wszyscy adds no employee filter,
    ''' so every employee's rows for DefNumer are removed.
    ''' </summary>
    Public Sub SkladnikPracDelete(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal DefNumer As Integer, Optional ByVal SklID As Long = 0)
        Dim SQL As String = "DELETE FROM placepracownicyskladniki WHERE wyplata_nr=" & DefNumer
        Select Case OsobaTyp
            Case enTypWyboruOsoby.Jeden
                SQL &= " and prac_id=" & GroupPracID

            Case enTypWyboruOsoby.Grupa
                Dim DbAliasPliki As New Kadry
                SQL &= " and prac_id IN " & DbAliasPliki.GetSqlPracownicyIDFromGroup(GroupPracID, "id", False, False)

            Case enTypWyboruOsoby.Wszyscy
        End Select
        ' SklID is matched against the assignment row's own id column, not skl_id. The default 0
        ' leaves every row that matches the other filters.
        If SklID > 0 Then SQL &= " and id=" & SklID
        ExecuteQuery(Me.ConnectionString, SQL, False)
    End Sub
#End Region

#Region " SkladnikPracGetPeriod "
    ''' <summary>
    ''' Loads one assignment row by its id and returns its validity dates through the ByRef
    ''' arguments, with null columns replaced by DefaultDate. Rows(0) throws if no row has that id.
    ''' </summary>
    Public Sub SkladnikPracGetPeriod(ByVal ID As Long, ByRef DataOd As Date, ByRef DataDo As Date, ByVal DefaultDate As Date)
        Dim SQL As String = "SELECT * FROM placepracownicyskladniki WHERE ID =" & ID
        Dim dr As DataRow = GetQuery(Me.ConnectionString, SQL, False, "ADO.NET").Rows(0)
        DataOd = CorrectNull(dr("waznosc_od"), DefaultDate)
        DataDo = CorrectNull(dr("waznosc_do"), DefaultDate)
    End Sub
#End Region

#Region " SkladnikPracChangePeriod "
    ''' <summary>
    ''' Overwrites both validity dates of the assignment row with the given id, formatted by
    ''' ToDBDate.
    ''' </summary>
    Public Sub SkladnikPracChangePeriod(ByVal ID As Long, ByVal DataOd As Date, ByVal DataDo As Date)
        Dim SQL As String = "UPDATE placepracownicyskladniki "
        SQL &= " SET waznosc_od=" & ToDBDate(DataOd, True) & ",waznosc_do=" & ToDBDate(DataDo, True)
        SQL &= " WHERE ID = " & ID
        ExecuteQuery(Me.ConnectionString, SQL, False)
    End Sub
#End Region

#Region " ProcDlaMacierzynskiegoDodatkowego "
    ''' <summary>
    ''' Returns the fraction stored on the employee's component for the date. Because SklID 8001 is
    ''' passed, it overrides the ZasilekMacierzynski mapping in SkladnikPracGet. Only values
    ''' strictly between 0 and 1 are used: 0.8 gives 0.8, while 0 (including no matching row) or 1.5
    ''' give 1.
    ''' </summary>
    Public Function ProcDlaMacierzynskiegoDodatkowego(ByVal PracID As Long, ByVal NaDzien As Date) As Decimal
        Dim Proc As Decimal = 1
        Dim sklad As structPlacePracownikaSkladnik
        sklad = Me.SkladnikPracGet(PracID, enSkladnikiTraktujJako.ZasilekMacierzynski, -1, NaDzien, 8001)
        If sklad.Wartosc < 1 And sklad.Wartosc > 0 Then
            Proc = sklad.Wartosc
        End If
        Return Proc
    End Function
#End Region

#Region " ProcDlaRodzicielskiego "
    ''' <summary>
    ''' Same rule as ProcDlaMacierzynskiegoDodatkowego, but the component is found through
    ''' PodajIdzTraktujJako for the caller's Skladnik. It matches any pay definition.
    ''' </summary>
    Public Function ProcDlaRodzicielskiego(ByVal PracID As Long, ByVal NaDzien As Date, ByVal Skladnik As enSkladnikiTraktujJako) As Decimal
        Dim Proc As Decimal = 1
        Dim sklad As structPlacePracownikaSkladnik
        sklad = Me.SkladnikPracGet(PracID, Skladnik, -1, NaDzien)
        If sklad.Wartosc < 1 And sklad.Wartosc > 0 Then
            Proc = sklad.Wartosc
        End If
        Return Proc
    End Function
#End Region


#Region " SkladnikPracGet "
    ''' <summary>
    ''' Looks up one assignment of an employee. A nonzero SklID overrides TraktujJako, NrDefinicji
    ''' -1 means any definition, and a NaDzien left at Nothing skips the month filter. Only the
    ''' first returned row is read; with no ORDER BY, which row that is is unspecified when several
    ''' match. With no row, the structure is returned with its fields at their defaults.
    ''' </summary>
    Public Function SkladnikPracGet(ByVal PracID As Long, ByVal TraktujJako As enSkladnikiTraktujJako, Optional ByVal NrDefinicji As Integer = -1, Optional ByVal NaDzien As Date = Nothing, Optional ByVal SklID As Long = 0) As structPlacePracownikaSkladnik
        Dim SQL As String = "SELECT * FROM PlacePracownicySkladniki WHERE prac_id=" & PracID
        If SklID = 0 Then
            SQL &= " and skl_id=" & PodajIdzTraktujJako(TraktujJako)
        Else
            SQL &= " and skl_id=" & SklID
        End If
        If NrDefinicji <> -1 Then
            SQL &= " and wyplata_nr=" & NrDefinicji
        End If
        If NaDzien <> Nothing Then
            Dim MonthDay As Integer
            ' Months are compared as (year-2000)*12+month. For example, 15 March 2024 gives
            ' 24*12+3 = 291, and a row valid January–December 2024 spans 289..300, so it matches.
            ' Rows with both dates null match any month. A row with only one date null fails,
            ' because comparing with null is never true.
            MonthDay = (NaDzien.Year - 2000) * 12 + NaDzien.Month
            SQL &= " and (((WAZNOSC_OD is null) and (WAZNOSC_DO is null)) or ("
            SQL &= "(year(waznosc_od)-2000)*12+month(waznosc_od) <= " & MonthDay
            SQL &= " and "
            SQL &= "(year(waznosc_do)-2000)*12+month(waznosc_do) >= " & MonthDay
            SQL &= "))"
        End If
        Dim dt As DataTable = GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Dim Rval As structPlacePracownikaSkladnik
        If dt.Rows.Count > 0 Then
            Rval.Typ = dt.Rows(0).Item("typ")
            Rval.Wartosc = dt.Rows(0).Item("wartosc")
        End If
        Return Rval
    End Function
#End Region

#Region " SkladnikiPrac "
    ''' <summary>
    ''' Returns every column of the vPlacePracownicySkladnikiAll view for one employee and one pay
    ''' definition.
    ''' </summary>
    Private Function SkladnikiPrac(ByVal PracID As Long, ByVal NumerDefinicjiPlacy As Integer) As DataTable
        Dim SQL As String
        SQL = "SELECT * FROM vPlacePracownicySkladnikiAll" & _
                " WHERE wyplata_nr = " & NumerDefinicjiPlacy & _
                " and prac_id=" & PracID
        Return GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function
#End Region

#Region " SkladnikiPracIs "
    ''' <summary>
    ''' True when the employee has at least one assignment of any component, definition or period. A
    ''' null count is mapped to 0 by CorrectNull.
    ''' </summary>
    Public Function SkladnikiPracIs(ByVal PracID As Long) As Boolean
        Dim SQL As String = "SELECT COUNT(skl_id) as ile FROM placepracownicyskladniki WHERE prac_id=" & PracID
        Return IIf(CorrectNull(GetQuery(Me.ConnectionString, SQL, False, "ADO.NET").Rows(0).Item(0), 0) = 0, False, True)
    End Function

    ''' <summary>
    ''' Same check, restricted to the component mapped from TraktujJako, with any definition and any
    ''' period.
    ''' </summary>
    Public Function SkladnikiPracIs(ByVal PracID As Long, ByVal TraktujJako As enSkladnikiTraktujJako) As Boolean
        Dim SQL As String = "SELECT COUNT(skl_id) as ile FROM placepracownicyskladniki WHERE prac_id=" & PracID & " and skl_id=" & Me.PodajIdzTraktujJako(TraktujJako)
        Return IIf(CorrectNull(GetQuery(Me.ConnectionString, SQL, False, "ADO.NET").Rows(0).Item(0), 0) = 0, False, True)
    End Function

    ''' <summary>
    ''' Further restricts the check to a given typ, and to the month of NaDzien using the same
    ''' month-index rule as SkladnikPracGet, unless NaDzien is Nothing.
    ''' </summary>
    Public Function SkladnikiPracIs(ByVal PracID As Long, ByVal TraktujJako As enSkladnikiTraktujJako, ByVal Typ As Integer, ByVal NaDzien As Date) As Boolean
        Dim SQL As String = ""
        SQL = "SELECT COUNT(skl_id) as ile FROM placepracownicyskladniki WHERE prac_id=" & PracID & " and skl_id=" & Me.PodajIdzTraktujJako(TraktujJako) & " and typ=" & Typ
        If NaDzien <> Nothing Then
            Dim MonthDay As Integer
            MonthDay = (NaDzien.Year - 2000) * 12 + NaDzien.Month
            SQL &= " and (((WAZNOSC_OD is null) and (WAZNOSC_DO is null)) or ("
            SQL &= "(year(waznosc_od)-2000)*12+month(waznosc_od) <= " & MonthDay
            SQL &= " and "
            SQL &= "(year(waznosc_do)-2000)*12+month(waznosc_do) >= " & MonthDay
            SQL &= "))"
        End If

        Return IIf(CorrectNull(GetQuery(Me.ConnectionString, SQL, False, "ADO.NET").Rows(0).Item(0), 0) = 0, False, True)
    End Function
#End Region

#Region " ZapiszSkladnik "
    ''' <summary>
    ''' Removes every computed result of the employee for the period, whatever the component.
    ''' </summary>
    Public Sub PlaceUsunObliczone(ByVal PracID As Long, ByVal OkresID As Long)
        Dim SQL As String = "DELETE FROM pl_obliczone WHERE prac_id=" & PracID & " and okres_Id=" & OkresID
        ExecuteQuery(Me.ConnectionString, SQL, False)
    End Sub
    ''' <summary>
    ''' Fills pl_oblicz_pom with the component ids to calculate and returns their definitions, or
    ''' Nothing. The scratch table is emptied first with no filter, so whatever a previous call left
    ''' there is discarded. pom1 marks system or for-all components (1) against employee components
    ''' (0), and pom2 holds traktuj_jako.
    ''' </summary>
    Public Function PlaceObliczGetDefinicja(ByVal PracownikID As Long, ByVal PracownikTyp As enPracodawcaTyp, ByVal Okres As Logic.Place.structOkres, ByVal PoziomOd As Integer, ByVal PoziomDo As Integer) As DataTable
        ExecuteQuery(Me.ConnectionString, "DELETE FROM pl_oblicz_pom", False)
        Dim MonthDay As Integer
        MonthDay = (Okres.Rok - 2000) * 12 + Okres.Miesiac
        Dim SQL As String
        ' A zero employee id selects every component flagged for_all=1, with no level filter.
        If PracownikID = 0 Then
            'Dla karty zbiorczej
            SQL = "INSERT INTO pl_oblicz_pom (id_ai,id,pom1,pom2) SELECT 0,id,1,traktuj_jako"
            SQL &= " FROM placeskladniki WHERE for_all=1"
            ExecuteQuery(Me.ConnectionString, SQL, False)
        Else

            ' Types not listed below leave the scratch table empty, so the method ends by
            ' returning Nothing.
            Select Case PracownikTyp
                ' These types get the components of group 7, with no level filter.
                Case enPracodawcaTyp.Właściciel, enPracodawcaTyp.Wspolnik, enPracodawcaTyp.OsobaWspolpracujaca
                    'Tylko dla zleceniorobców
                    SQL = "INSERT INTO pl_oblicz_pom (id_ai,id,pom1,pom2) SELECT 0,id,1,traktuj_jako"
                    SQL &= " FROM placeskladniki WHERE "
                    SQL &= "GRUPA_ID=7"
                    ExecuteQuery(Me.ConnectionString, SQL, False)

                Case enPracodawcaTyp.Pracownik, enPracodawcaTyp.Uczen
                    'Dla Pracownika
                    'Czy jest już naliczony?
                    SQL = "SELECT skl_id FROM placepracownicyskladniki"
                    SQL &= " WHERE placepracownicyskladniki.prac_id=" & PracownikID & " and wyplata_nr=" & Okres.WyplataNumer
                    Dim dt As DataTable = GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
                    ' An employee with no assignment at all for this pay definition, in any
                    ' period, gets Nothing before the scratch table is touched again.
                    If dt.Rows.Count = 0 Then Return Nothing
                    ' First pass: the scratch table holds the employee's components valid this
                    ' month plus all system components. It is used only to delete results in
                    ' pl_obliczone whose component is no longer in that set.
                    SQL = "INSERT INTO pl_oblicz_pom (id_ai,id) SELECT 0,skl_id FROM placepracownicyskladniki "
                    SQL &= " WHERE prac_id=" & PracownikID & " and wyplata_nr=" & Okres.WyplataNumer
                    SQL &= " and (((WAZNOSC_OD is null) and (WAZNOSC_DO is null)) or ("
                    SQL &= "(year(waznosc_od)-2000)*12+month(waznosc_od) <= " & MonthDay
                    SQL &= " and "
                    SQL &= "(year(waznosc_do)-2000)*12+month(waznosc_do) >= " & MonthDay
                    SQL &= "))"
                    ExecuteQuery(Me.ConnectionString, SQL, False)
                    'Dodatki systemowe
                    SQL = "INSERT INTO pl_oblicz_pom (id_ai,id) SELECT 0,id FROM placeskladniki WHERE systemowy=1"
                    ExecuteQuery(Me.ConnectionString, SQL, False)

                    SQL = "DELETE pl_obliczone FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
                    SQL &= "WHERE prac_id = " & PracownikID & " And okres_id = " & Okres.ID
                    SQL &= " and pl_obliczone.skl_id NOT IN (SELECT id FROM Pl_OBLICZ_POM)"

                    ExecuteQuery(Me.ConnectionString, SQL, False)
                    ' Second pass rebuilds the scratch table with the level range applied, so the
                    ' returned definitions cover only levels PoziomOd..PoziomDo.
                    SQL = "DELETE from pl_oblicz_pom"
                    ExecuteQuery(Me.ConnectionString, SQL, False)

                    SQL = "INSERT INTO pl_oblicz_pom (id_ai,id,pom1,pom2) SELECT 0,id,1,traktuj_jako"
                    SQL &= " FROM placeskladniki WHERE "
                    SQL &= "systemowy=1"
                    SQL &= GetSqlPoziomy(PoziomOd, PoziomDo)
                    ExecuteQuery(Me.ConnectionString, SQL, False)

                    ' Employee components are stored with pom1=0 and the component's traktuj_jako,
                    ' so they can collide on pom2 with system rows added just above.
                    SQL = "INSERT INTO pl_oblicz_pom (id_ai,id,pom1,pom2) SELECT 0,placeskladniki.id,0,placeskladniki.traktuj_jako"
                    SQL &= " FROM placepracownicyskladniki INNER JOIN placeskladniki ON placepracownicyskladniki.skl_id=placeskladniki.id"
                    SQL &= " WHERE placepracownicyskladniki.prac_id=" & PracownikID & " and wyplata_nr=" & Okres.WyplataNumer
                    SQL &= GetSqlPoziomy(PoziomOd, PoziomDo)
                    SQL &= " and (((WAZNOSC_OD is null) and (WAZNOSC_DO is null)) or ("
                    SQL &= "(year(waznosc_od)-2000)*12+month(waznosc_od) <= " & MonthDay
                    SQL &= " and "
                    SQL &= "(year(waznosc_do)-2000)*12+month(waznosc_do) >= " & MonthDay
                    SQL &= "))"

                    ExecuteQuery(Me.ConnectionString, SQL, False)

                    'Usunięcie przesunięcia
                    SQL = "DELETE pl_obliczone FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
                    ' Finds pom2 values (other than 0) that occur more than once in the scratch
                    ' table, takes one id via TOP 1 without ordering, and deletes that component's
                    ' existing result for the period. For example, if a system and an employee
                    ' component both have pom2=5, the stored result of whichever id TOP 1 returns
                    ' is removed.
                    SQL &= "WHERE prac_id = " & PracownikID & " And okres_id = " & Okres.ID
                    SQL &= " and pl_obliczone.skl_id IN "
                    SQL &= "(SELECT top 1 ID from PL_OBLICZ_POM where POM2 in (SELECT pom2 FROM pl_oblicz_pom WHERE pom2<>0 GROUP BY pom2 HAVING count(pom2)>1))"
                    ExecuteQuery(Me.ConnectionString, SQL, False)

                Case enPracodawcaTyp.OsobaZwolniona
                    Return Nothing
            End Select
        End If

        ' If the scratch table ended up empty, Nothing is returned instead of an empty table.
        Dim IsQuery As Boolean = True

        Dim SQL1 As String = "SELECT * FROM pl_oblicz_pom"
        Dim dt1 As DataTable = GetQuery(Me.ConnectionString, SQL1, False, "ADO.NET")
        Dim IsSkladnik As Boolean = IIf(dt1.Rows.Count = 0, False, True)
        dt1.Dispose()

        If IsSkladnik = False Then IsQuery = False
        If IsQuery = True Then
            'Wyciągnij definicje z deklaracji
            SQL = "SELECT placeskladniki.*,placprac.typ AS ppTyp,placprac.wartosc AS ppwartosc "
            SQL &= "FROM placeskladniki LEFT JOIN dbo.fnPlacePracownicySkladniki(" & PracownikID & "," & Okres.WyplataNumer & "," & MonthDay & ") As placprac "
            SQL &= "ON (placeskladniki.id=placprac.skl_id) "
            SQL &= "WHERE placeskladniki.id IN (SELECT Id FROM pl_oblicz_pom) ORDER BY poziom;"
            Return GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Builds an extra WHERE fragment for the level range, and returns an empty string when the
    ''' range is the full 1..MaksymalnaLiczbaPoziomowSkladnikow. PoziomOd 2 with PoziomDO at the
    ''' maximum yields " and poziom&gt;=2". Each fragment starts with " and", so the caller must
    ''' already have a WHERE condition.
    ''' </summary>
    Private Function GetSqlPoziomy(ByVal PoziomOd As Integer, ByVal PoziomDO As Integer) As String
        Dim SQL As String = ""
        If PoziomOd <> 1 Or PoziomDO <> MaksymalnaLiczbaPoziomowSkladnikow Then
            'od 1
            If PoziomOd <> 1 Then
                SQL &= " and poziom>=" & PoziomOd
            End If
            If PoziomDO <> MaksymalnaLiczbaPoziomowSkladnikow Then
                'do
                SQL &= " and poziom<=" & PoziomDO
            End If

        End If
        Return SQL
    End Function

    ''' <summary>
    ''' Replaces one computed result: the old row for employee, period and component is deleted, and
    ''' a new one is inserted only if either value is nonzero. Saving 0 and 0 therefore just removes
    ''' the result.
    ''' </summary>
    Public Sub ZapiszSkladnikPracownika(ByVal PracID As Long, ByVal OkresID As Long, ByVal SkladnikID As Long, ByVal Wartosc As Decimal, ByVal Wartosc1 As Decimal)
        'Usuń dotychczasowy zapis
        Dim SQL As String = "DELETE FROM pl_obliczone "
        SQL &= "WHERE prac_id = " & PracID & " And skl_id = " & SkladnikID & " And okres_id = " & OkresID
        ExecuteQuery(Me.ConnectionString, SQL, False)
        If Not (Wartosc = 0 And Wartosc1 = 0) Then
            SQL = "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc,skl_wartosc2) VALUES ("
            SQL &= PracID & "," & OkresID & "," & SkladnikID & "," & ToDBNumeric(Wartosc) & "," & ToDBNumeric(Wartosc1) & ")"
            ExecuteQuery(Me.ConnectionString, SQL, False)
        End If
    End Sub

    ''' <summary>
    ''' Lists groups by name. Typ 1 keeps ids below 12, typ 2 ids above 11, and typ 0 or any other
    ''' value applies no filter.
    ''' </summary>
    Public Function GrupySklListShort(ByVal Typ As Integer) As DataTable
        'typ 0 - wszystkie
        '1 - typy standardowe
        '2 - typy użytkownika
        Dim SQL As String = "SELECT id,name FROM placeskladnikigrupy"
        Select Case Typ
            Case 0
            Case 1
                SQL &= " WHERE id<12"
            Case 2
                SQL &= " WHERE id>11"
        End Select
        SQL &= " ORDER BY Name"
        Return GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function

    Public Sub GrupySklFillManager(ByVal Manager As Lanlerix.Controls.dsTextBoxManager)
        With Manager
            .ConnectionString = Me.ConnectionString
            .TableName = "placeskladnikigrupy"
            .SqlSelect = "SELECT * FROM placeskladnikigrupy WHERE id=@id "
            .SqlUpdate = "UPDATE placeskladnikigrupy SET name=@name WHERE id=@id "
            .SqlInsert = "INSERT INTO placeskladnikigrupy (name) VALUES (@name )"
            .SqlDelete = "DELETE FROM placeskladnikigrupy WHERE id=@id "
            .ParameterCollection.Add(New System.Data.SqlClient.SqlParameter("@id", 0))
        End With
    End Sub

    ''' <summary>
    ''' Adds a single "Nazwa" column 600 wide. NoRefresh is set around the addition and cleared
    ''' afterwards.
    ''' </summary>
    Public Sub GrupySklInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Nazwa", 600, System.Windows.Forms.HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    ''' <summary>
    ''' Same as GrupySklListShort, but the standard and user split is at id 5/6 instead of 11/12.
    ''' </summary>
    Public Function GrupySklDataForGrid(ByVal Typ As Integer) As DataTable
        'typ 0 - wszystkie
        '1 - typy standardowe
        '2 - typy użytkownika
        Dim SQL As String = "SELECT id,name FROM placeskladnikigrupy"
        Select Case Typ
            Case 0
            Case 1
                SQL &= " WHERE id<6"
            Case 2
                SQL &= " WHERE id>5"
        End Select
        SQL &= " ORDER BY Name"
        Return GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function

    ''' <summary>
    ''' True when no component references the group. COUNT always returns one row, so the Rows.Count
    ''' check only guards the indexer, and the count is compared late-bound as an Object.
    ''' </summary>
    Public Function GrupaSklPusta(ByVal ID As Long) As Boolean
        Dim SQL As String = "SELECT COUNT(ID) FROM placeskladniki WHERE GRUPA_ID=" & ID
        Dim dt As DataTable = GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        If dt.Rows.Count = 0 Then Return True
        If dt.Rows(0)(0) > 0 Then Return False
        Return True
    End Function
#End Region
End Class
