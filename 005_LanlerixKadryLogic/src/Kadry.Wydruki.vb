Imports System.Data.SqlClient
Imports Lanlerix.Common

''' <summary>
''' The data of the personnel printouts: each list holds exactly the columns the printout
''' shows, in its order.
''' </summary>
Partial Public Class Kadry

    ''' <summary>How a contract of employment ended (pracownicyumowy.rozw_typ, dictionary wypowiedzeniarodzaj).</summary>
    Public Enum enRozwiazanieTyp
        ''' <summary>
        ''' The numbers are written out so that each member keeps its stored value in rozw_typ if
        ''' members are added or moved.
        ''' </summary>
        PorozumienieStron = 0
        ZaWypowiedzeniem = 1
        BezPowodu = 2
        ZADBZeWskazaniem = 3
        ZLinijki = 4
    End Enum

    ''' <summary>
    ''' Lists the group's employees as id and "surname firstname", sorted by surname and first name.
    ''' A Data left at its default (Nothing, the minimum Date) drops the employment test, so
    ''' everyone in the group is listed.
    ''' </summary>
    Private Function Pracownicy(ByVal GroupID As Long, Optional ByVal Data As Date = Nothing) As DataTable
        Dim Sql As String = "SELECT id,nazwisko + ' ' + imie1 AS name FROM pracownicy WHERE " & GetSqlPracownicyIDFromGroupDet(GroupID)
        ' An open end date counts as employed. A person taken on before Data, with no leaving date
        ' or one on or after Data, passes.
        If Data <> Nothing Then Sql &= " and (dataprzyjecia IS NULL OR dataprzyjecia<=@d) and (datazwolnienia IS NULL OR datazwolnienia>=@d)"
        ' @d is always supplied, as DBNull when no date is given, because the query helper gets
        ' the same parameter list whether or not the date clause was appended.
        Return LogicSql.Query(ConnectionString, Sql & " ORDER BY nazwisko,imie1", LogicSql.P("@d", IIf(Data = Nothing, DBNull.Value, Data)))
    End Function

    ''' <summary>
    ''' Who lacks a valid entry on Data (kind, employee, last done, last valid to): every employee
    ''' of the group employed then, for the kind ID (0: each kind); OnReport counts only the entries
    ''' marked for the printouts.
    ''' </summary>
    Private Function BrakWaznych(ByVal Rodzaje As String, ByVal Wpisy As String, ByVal KolRodzaju As String, ByVal Data As Date, ByVal GroupID As Long, ByVal ID As Long, ByVal OnReport As Boolean) As DataTable
        ' Builds the result by hand, because it also lists employees who have no entry at all.
        ' Those rows keep both dates as DBNull.
        Dim Ret As New DataTable("brak")
        Ret.Columns.Add("nazwa", GetType(String)) : Ret.Columns.Add("pracownik", GetType(String))
        Ret.Columns.Add("datawykonania", GetType(Date)) : Ret.Columns.Add("datawaznosci", GetType(Date))
        ' Rodzaje, Wpisy and KolRodzaju are pasted into the SQL as text, not passed as parameters,
        ' so callers pass fixed table and column names. @id is passed even when ID is 0 and the
        ' WHERE clause is left out.
        Dim Kinds As DataTable = LogicSql.Query(ConnectionString, "SELECT id,nazwa FROM " & Rodzaje & IIf(ID > 0, " WHERE id=@id", "") & " ORDER BY nazwa", LogicSql.P("@id", ID))
        ' Runs one query per employee and kind, so the work grows with the number of employees
        ' times the number of kinds.
        For Each P As DataRow In Pracownicy(GroupID, Data).Rows
            For Each K As DataRow In Kinds.Rows
                ' Takes the entry with the latest datawaznosci. In SQL Server NULLs sort last in
                ' DESC order, so an entry with no validity date is picked only when the employee
                ' has no dated entry of that kind.
                Dim Last As DataTable = LogicSql.Query(ConnectionString, "SELECT TOP 1 datawykonania,datawaznosci FROM " & Wpisy & " WHERE prac_id=@p and " & KolRodzaju & "=@k" & IIf(OnReport, " and onreport=1", "") & " ORDER BY datawaznosci DESC", LogicSql.P("@p", P("id")), LogicSql.P("@k", K("id")))
                ' Skips the pair when the latest validity reaches Data. If Data is the 10th,
                ' validity to the 10th is still valid, validity to the 9th is listed, and a NULL
                ' validity is listed too.
                If Last.Rows.Count > 0 AndAlso Not IsDBNull(Last.Rows(0)(1)) AndAlso CDate(Last.Rows(0)(1)) >= Data Then Continue For
                ' Listed rows show the last entry's dates, or empty dates when the employee never
                ' had an entry of this kind.
                Ret.Rows.Add(K("nazwa"), P("name"), If(Last.Rows.Count > 0, Last.Rows(0)(0), DBNull.Value), If(Last.Rows.Count > 0, Last.Rows(0)(1), DBNull.Value))
            Next
        Next
        Return Ret
    End Function

    Public Function BadaniaListWgTerminuWaznosciBrak(ByVal Data As Date, ByVal GroupID As Long, ByVal BadanieID As Long, ByVal OnReport As Boolean) As DataTable
        ' Points the shared check at the examination kinds, the employees' examinations and their
        ' kind column.
        Return BrakWaznych("badania", "pracownicybadania", "badanie_id", Data, GroupID, BadanieID, OnReport)
    End Function
    Public Function SzkoleniaListWgTerminuWaznosciBrak(ByVal Data As Date, ByVal GroupID As Long, ByVal SzkolenieID As Long, ByVal OnReport As Boolean) As DataTable
        ' The same check over the training kinds and the employees' training entries.
        Return BrakWaznych("szkolenia", "szkoleniapracownicy", "szkolenie_id", Data, GroupID, SzkolenieID, OnReport)
    End Function

    ''' <summary>
    ''' Shared start of the examination listings, ending in WHERE so callers append their
    ''' conditions. The INNER JOIN drops entries without an existing employee; the LEFT JOIN keeps
    ''' entries whose kind row is gone, with an empty name.
    ''' </summary>
    Private Const SqlBadania As String = "SELECT badania.nazwa,pracownicy.nazwisko + ' ' + pracownicy.imie1 AS pracownik,pracownicybadania.datawykonania,pracownicybadania.datawaznosci FROM pracownicybadania INNER JOIN pracownicy ON pracownicybadania.prac_id=pracownicy.id LEFT JOIN badania ON pracownicybadania.badanie_id=badania.id WHERE "
    ''' <summary>
    ''' Same shape as SqlBadania for training, so both listings yield name, employee, done and
    ''' valid-to in that order.
    ''' </summary>
    Private Const SqlSzkolenia As String = "SELECT szkolenia.nazwa,pracownicy.nazwisko + ' ' + pracownicy.imie1 AS pracownik,szkoleniapracownicy.datawykonania,szkoleniapracownicy.datawaznosci FROM szkoleniapracownicy INNER JOIN pracownicy ON szkoleniapracownicy.prac_id=pracownicy.id LEFT JOIN szkolenia ON szkoleniapracownicy.szkolenie_id=szkolenia.id WHERE "

    ''' <summary>Entries not done yet (OnReport: only those marked for the printouts).</summary>
    Public Function BadaniaListNieWykonane(ByVal OnReport As Boolean) As DataTable
        ' An entry is "not done" when it has no datawykonania. This listing takes no group filter
        ' and covers all employees.
        Return ADONET.GetQuery(ConnectionString, SqlBadania & "pracownicybadania.datawykonania IS NULL" & IIf(OnReport, " and pracownicybadania.onreport=1", "") & " ORDER BY badania.nazwa,pracownicy.nazwisko", False, "ADO.NET")
    End Function
    Public Function SzkoleniaListNieWykonane(ByVal OnReport As Boolean) As DataTable
        ' The training counterpart of BadaniaListNieWykonane, sorted by training name, then
        ' surname.
        Return ADONET.GetQuery(ConnectionString, SqlSzkolenia & "szkoleniapracownicy.datawykonania IS NULL" & IIf(OnReport, " and szkoleniapracownicy.onreport=1", "") & " ORDER BY szkolenia.nazwa,pracownicy.nazwisko", False, "ADO.NET")
    End Function

    ''' <summary>Entries done, of the kind ID (0: all), of the group's employees.</summary>
    Public Function BadaniaListZrealizowane(ByVal BadanieID As Long, ByVal GroupID As Long) As DataTable
        ' The single @k covers both cases: 0 makes "@k=0" true for every row, and any other value
        ' limits the list to that kind. The group's employee ids come as SQL text placed inside IN
        ' (...).
        Return LogicSql.Query(ConnectionString, SqlBadania & "pracownicybadania.datawykonania IS NOT NULL and (@k=0 OR pracownicybadania.badanie_id=@k) and pracownicy.id IN (" & GetSqlPracownicyIDFromGroup(GroupID) & ") ORDER BY badania.nazwa,pracownicybadania.datawykonania", LogicSql.P("@k", BadanieID))
    End Function
    Public Function SzkoleniaListWykonane(ByVal SzkolenieID As Long, ByVal GroupID As Long) As DataTable
        ' Same filters as BadaniaListZrealizowane over training entries, sorted by training name,
        ' then date done.
        Return LogicSql.Query(ConnectionString, SqlSzkolenia & "szkoleniapracownicy.datawykonania IS NOT NULL and (@k=0 OR szkoleniapracownicy.szkolenie_id=@k) and pracownicy.id IN (" & GetSqlPracownicyIDFromGroup(GroupID) & ") ORDER BY szkolenia.nazwa,szkoleniapracownicy.datawykonania", LogicSql.P("@k", SzkolenieID))
    End Function

    ''' <summary>An employee's examinations (name, done, valid to): the entry of id BadanieID (the form's current row), or all (0).</summary>
    Public Function BadaniaPracownika(ByVal PracID As Long, ByVal BadanieID As Long) As DataTable
        ' Unlike the group listings, @k here matches the entry's own id (pracownicybadania.id),
        ' not the kind id, so a non-zero value returns at most that one entry.
        Return LogicSql.Query(ConnectionString, "SELECT badania.nazwa,pracownicybadania.datawykonania,pracownicybadania.datawaznosci FROM pracownicybadania LEFT JOIN badania ON pracownicybadania.badanie_id=badania.id WHERE pracownicybadania.prac_id=@p and (@k=0 OR pracownicybadania.id=@k) ORDER BY pracownicybadania.datawykonania", LogicSql.P("@p", PracID), LogicSql.P("@k", BadanieID))
    End Function
    Public Function SzkoleniaPracownika(ByVal PracID As Long, ByVal SzkolenieID As Long) As DataTable
        ' Carries the certificate number as a second column, so this table has four columns where
        ' the examination one has three. Printouts indexing columns by position must allow for
        ' this.
        Return LogicSql.Query(ConnectionString, "SELECT szkolenia.nazwa,szkoleniapracownicy.nrzaswiadczenia,szkoleniapracownicy.datawykonania,szkoleniapracownicy.datawaznosci FROM szkoleniapracownicy LEFT JOIN szkolenia ON szkoleniapracownicy.szkolenie_id=szkolenia.id WHERE szkoleniapracownicy.prac_id=@p and (@k=0 OR szkoleniapracownicy.id=@k) ORDER BY szkoleniapracownicy.datawykonania", LogicSql.P("@p", PracID), LogicSql.P("@k", SzkolenieID))
    End Function

    Public Function WyposazenieDlaOsoby(ByVal PracID As Long) As DataTable
        ' Lists the equipment issued to one employee. The LEFT JOIN keeps issues whose equipment
        ' row is gone, with an empty name.
        Return LogicSql.Query(ConnectionString, "SELECT wyposazenie.name,pracownicywyposazenie.ilosc,pracownicywyposazenie.datawypozyczenia,pracownicywyposazenie.datazwrotu FROM pracownicywyposazenie LEFT JOIN wyposazenie ON pracownicywyposazenie.wyp_id=wyposazenie.id WHERE pracownicywyposazenie.prac_id=@p ORDER BY wyposazenie.name", LogicSql.P("@p", PracID))
    End Function
    Public Function WyposazenieListWgosob() As DataTable
        ' Holds the same issues as WyposazenieListWgWyposazenia, but with the employee first and
        ' sorted by person, then item.
        Return ADONET.GetQuery(ConnectionString, "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,wyposazenie.name,pracownicywyposazenie.ilosc,pracownicywyposazenie.datawypozyczenia,pracownicywyposazenie.datazwrotu FROM pracownicywyposazenie INNER JOIN pracownicy ON pracownicywyposazenie.prac_id=pracownicy.id LEFT JOIN wyposazenie ON pracownicywyposazenie.wyp_id=wyposazenie.id ORDER BY pracownicy.nazwisko,pracownicy.imie1,wyposazenie.name", False, "ADO.NET")
    End Function
    Public Function WyposazenieListWgWyposazenia() As DataTable
        ' Item first and sorted by item, then surname, for the listing by equipment.
        Return ADONET.GetQuery(ConnectionString, "SELECT wyposazenie.name,pracownicywyposazenie.ilosc,pracownicy.nazwisko + ' ' + pracownicy.imie1,pracownicywyposazenie.datawypozyczenia,pracownicywyposazenie.datazwrotu FROM pracownicywyposazenie INNER JOIN pracownicy ON pracownicywyposazenie.prac_id=pracownicy.id LEFT JOIN wyposazenie ON pracownicywyposazenie.wyp_id=wyposazenie.id ORDER BY wyposazenie.name,pracownicy.nazwisko", False, "ADO.NET")
    End Function

    Public Function Wypadki() As DataTable
        ' Lists all accidents, oldest first, with no group or date filter.
        Return ADONET.GetQuery(ConnectionString, "SELECT data,opis FROM wypadki ORDER BY data", False, "ADO.NET")
    End Function

    ''' <summary>Persons taken on in the year in their first job (pierwsza_praca), by the kind of school: kind, men, women, together.</summary>
    Public Function PierwszaPracaList(ByVal Rok As Integer) As DataTable
        ' Has one row per member of enumTypSzkoly, so every school kind appears even with zero
        ' persons.
        Dim Ret As New DataTable("pierwszapraca")
        Ret.Columns.Add("typ", GetType(String)) : Ret.Columns.Add("m", GetType(Integer)) : Ret.Columns.Add("k", GetType(Integer)) : Ret.Columns.Add("razem", GetType(Integer))
        ' The year comes from dataprzyjecia, so a person taken on in the year is counted only when
        ' marked as a first job.
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT szk_typ_id,plec FROM pracownicy WHERE pierwsza_praca=1 and year(dataprzyjecia)=@r", LogicSql.P("@r", Rok))
        For Each Typ As enumTypSzkoly In [Enum].GetValues(GetType(enumTypSzkoly))
            Dim M As Integer = 0, K As Integer = 0
            For Each R As DataRow In DT.Rows
                ' A NULL school kind is read as 0 and counted under the enumTypSzkoly member with
                ' value 0, if there is one. Rows of a kind with no enum member are never counted.
                If CInt(Val(ADONET.CorrectNull(R(0), 0))) <> CInt(Typ) Then Continue For
                ' plec = 1 goes to the "k" column; every other value, NULL included, goes to "m".
                ' For example, three rows of one kind with plec 1, 0 and NULL give k=1, m=2,
                ' razem=3.
                If CInt(Val(ADONET.CorrectNull(R(1), 0))) = 1 Then K += 1 Else M += 1
            Next
            ' The member's name becomes the row label.
            Ret.Rows.Add(Typ.ToString, M, K, M + K)
        Next
        Return Ret
    End Function

    ''' <summary>Work in special conditions in the year: name, born, PESEL, NIP, document, from, to, code.</summary>
    Public Function ZusSzczegolneWarunkiLista(ByVal Rok As Integer, ByVal GroupID As Long) As DataTable
        ' A period is listed when it overlaps the year at all: it starts by 31 December and has no
        ' end or ends on or after 1 January. A period running from the previous October into March
        ' is included.
        Return LogicSql.Query(ConnectionString, "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,pracownicy.dataurodz,pracownicy.pesel,pracownicy.nip,pracownicy.doknumer,zusszczegolnewarunki.data_od,zusszczegolnewarunki.data_do,zusszczegolnewarunki.kod FROM zusszczegolnewarunki INNER JOIN pracownicy ON zusszczegolnewarunki.prac_id=pracownicy.id " & _
            "WHERE zusszczegolnewarunki.data_od<=@k and (zusszczegolnewarunki.data_do IS NULL OR zusszczegolnewarunki.data_do>=@p) and pracownicy.id IN (" & GetSqlPracownicyIDFromGroup(GroupID) & ") ORDER BY pracownicy.nazwisko,zusszczegolnewarunki.data_od", _
            LogicSql.P("@p", DateSerial(Rok, 1, 1)), LogicSql.P("@k", DateSerial(Rok, 12, 31)))
    End Function

    ''' <summary>The posts of work in special conditions on a day: code, description, number of persons.</summary>
    Public Function ZusSzczegolneWarunkiStanowiska(ByVal Data As Date, ByVal GroupID As Long) As DataTable
        ' Passing the same day as both ends makes the overlap test mean "the period covers this
        ' day".
        Return StanowiskaSzczegolne(Data, Data, GroupID)
    End Function
    ''' <summary>The same over a year.</summary>
    Public Function ZusSzczegolneWarunkiStanowiska(ByVal Rok As Integer, ByVal GroupID As Long) As DataTable
        ' The year form spans 1 January to 31 December of Rok, with the same overlap rule as
        ' ZusSzczegolneWarunkiLista.
        Return StanowiskaSzczegolne(DateSerial(Rok, 1, 1), DateSerial(Rok, 12, 31), GroupID)
    End Function
    Private Function StanowiskaSzczegolne(ByVal Od As Date, ByVal DoDnia As Date, ByVal GroupID As Long) As DataTable
        Dim Ret As New DataTable("stanowiska")
        Ret.Columns.Add("kod", GetType(String)) : Ret.Columns.Add("opis", GetType(String)) : Ret.Columns.Add("liczba", GetType(Integer))
        ' The descriptions are optional. If the dictionary file cannot be loaded, Dic stays
        ' Nothing and every row gets an empty description instead of failing the printout.
        Dim Dic As Lanlerix.Common.Xml.Dictionary = Nothing
        Try
            Dic = New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        Catch
        End Try
        ' COUNT(DISTINCT prac_id) counts a person once per code even with several periods under
        ' that code. A person with two codes is counted under each.
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT kod,COUNT(DISTINCT prac_id) FROM zusszczegolnewarunki WHERE data_od<=@k and (data_do IS NULL OR data_do>=@p) and prac_id IN (" & GetSqlPracownicyIDFromGroup(GroupID) & ") GROUP BY kod ORDER BY kod", LogicSql.P("@p", Od), LogicSql.P("@k", DoDnia)).Rows
            Dim Opis As String = ""
            Try
                ' A code missing from the dictionary, or any lookup error, leaves the description
                ' empty.
                If Dic IsNot Nothing Then Opis = Dic.GetName("szczegolnewarunki", CStr(R(0)))
            Catch
            End Try
            Ret.Rows.Add(R(0), Opis, R(1))
        Next
        Return Ret
    End Function

    ''' <summary>The labour court of the employee (sad_pracy_ind), as the contract printouts quote it.</summary>
    Public Function SadPracyPracownika(ByVal PracID As Long) As String
        ' Reads the employee's record and returns sad_pracy_ind with surrounding spaces removed.
        ' The second argument is the fallback passed to the record's accessor.
        Dim Prac As New cPracownik(PracID)
        Return CStr(Prac("sad_pracy_ind", "")).Trim
    End Function

    Public Function RodzinaList(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' Lists family members by birth date: name, birth date, relationship.
        Return LogicSql.Query(ConnectionString, "SELECT nazwisko + ' ' + imie1,dataurodz,pokrewienstwo FROM pracownicyrodzina WHERE prac_id=@p ORDER BY dataurodz", LogicSql.P("@p", PracID))
    End Function
    Public Function RodzinaCzlonek(ByVal ID As Long) As DataRow
        ' Returns the whole row, all columns, or Nothing when the id does not exist, so callers
        ' test for Nothing before reading it.
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT * FROM pracownicyrodzina WHERE id=@id", LogicSql.P("@id", ID))
        If DT.Rows.Count = 0 Then Return Nothing
        Return DT.Rows(0)
    End Function
    ''' <summary>The family member to be notified (dopowiadomienia), Nothing when none is marked.</summary>
    Public Function OsobaDoPowiadomieniaRow(ByVal PracID As Long) As DataRow
        ' If several members are marked, the one with the lowest id is returned.
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT TOP 1 * FROM pracownicyrodzina WHERE prac_id=@p and dopowiadomienia=1 ORDER BY id", LogicSql.P("@p", PracID))
        If DT.Rows.Count = 0 Then Return Nothing
        Return DT.Rows(0)
    End Function

    ''' <summary>Earlier employment: from, to, employer, post (Filtr as on the screen: 1 this firm, 2 other firms, 3 branch).</summary>
    Public Function HistoriaZatrudnieniaList(ByVal PracID As Long, ByVal Filtr As Integer) As DataTable
        ' Values other than 1, 2 and 3 add no condition, so the list holds every earlier
        ' employment.
        Dim Warunek As String = ""
        Select Case Filtr
            Case 1 : Warunek = " and staz_tafirma=1"
            ' isnull makes entries with an empty staz_tafirma count as other firms.
            Case 2 : Warunek = " and isnull(staz_tafirma,0)=0"
            Case 3 : Warunek = " and staz_branzowy=1"
        End Select
        Return LogicSql.Query(ConnectionString, "SELECT data_od,data_do,zakladnazwa,stanowisko FROM HistoriaZatrudnienia WHERE prac_id=@p" & Warunek & " ORDER BY data_od", LogicSql.P("@p", PracID))
    End Function
    Public Function HistoriaZatrudnieniaReport(ByVal PracID As Long) As DataTable
        ' The report form adds the working-time fraction and the staz_fl, staz_fm and staz_fd
        ' columns, and lists every entry regardless of the screen filter.
        Return LogicSql.Query(ConnectionString, "SELECT data_od,data_do,zakladnazwa,stanowisko,etat,staz_fl,staz_fm,staz_fd FROM HistoriaZatrudnienia WHERE prac_id=@p ORDER BY data_od", LogicSql.P("@p", PracID))
    End Function
    Public Function HistoriaBranzowaReport(ByVal PracID As Long) As DataTable
        ' Keeps only entries marked staz_branzowy, with the same columns as
        ' HistoriaZatrudnieniaReport.
        Return LogicSql.Query(ConnectionString, "SELECT data_od,data_do,zakladnazwa,stanowisko,etat,staz_fl,staz_fm,staz_fd FROM HistoriaZatrudnienia WHERE prac_id=@p and staz_branzowy=1 ORDER BY data_od", LogicSql.P("@p", PracID))
    End Function

    ''' <summary>Persons on child-care and on unpaid leave on the day, and their etaty.</summary>
    Public Function GetZatrudnienieNieobecnosci(ByVal Data As Date) As structZatrudnienieNieobecnosci
        Dim S As New structZatrudnienieNieobecnosci
        Dim Cp As New CzasPracy(ConnectionString)
        ' Makes two passes over the same day: True counts child-care leave, False counts unpaid
        ' leave, each with its own group of absence types.
        For Each Wychowawczy As Boolean In New Boolean() {True, False}
            Dim Typy() As CzasPracy.enNieobecnosciTypy = IIf(Wychowawczy, CzasPracy.GrupaWychowawcze, CzasPracy.GrupaTypy(CzasPracy.enGrupyNieobecnosci.UrlopBezplatny))
            ' Column 0 of each returned row is used as the employee id.
            For Each R As DataRow In Cp.OsobyNaNieobecnosci(Data, Typy, 0).Rows
                ' Reads etat and etat1 for each person, which EtatZWiersza turns into the person's
                ' share of a full-time post. Persons no longer in pracownicy are skipped.
                Dim P As DataTable = LogicSql.Query(ConnectionString, "SELECT etat,etat1 FROM pracownicy WHERE id=@id", LogicSql.P("@id", R(0)))
                If P.Rows.Count = 0 Then Continue For
                If Wychowawczy Then
                    ' A person absent under both groups on the day is counted in both totals.
                    S.OsobyNaWychowawczym += 1 : S.OsobyNaWychowawczymEtaty += EtatZWiersza(P.Rows(0))
                Else
                    S.OsobyNaBezplatnym += 1 : S.OsobyNaBezplatnymEtaty += EtatZWiersza(P.Rows(0))
                End If
            Next
        Next
        Return S
    End Function

    ''' <summary>Employment by department on the day: group, persons, etaty (the flags as in ZatrudnieniNaDzienListID).</summary>
    Public Function ZatrudnienieWDzialach(ByVal Data As Date, ByVal UsunWychowawcze As Boolean, ByVal UsunUczniow As Boolean) As DataTable
        Dim Ret As New DataTable("dzialy")
        Ret.Columns.Add("grupa", GetType(String)) : Ret.Columns.Add("osoby", GetType(Integer)) : Ret.Columns.Add("etaty", GetType(Decimal))
        ' ZatrudnieniNaDzienListID returns the id list as SQL text that already includes its
        ' parentheses, since it follows IN directly.
        Dim Lista As String = ZatrudnieniNaDzienListID(Data, UsunWychowawcze, UsunUczniow)
        ' Employees without a department, or whose department row is gone, fall under "(bez
        ' grupy)".
        For Each R As DataRow In ADONET.GetQuery(ConnectionString, "SELECT isnull(dzialy.name,'(bez grupy)') AS grupa,pracownicy.etat,pracownicy.etat1 FROM pracownicy LEFT JOIN dzialy ON pracownicy.grupa_id=dzialy.id WHERE pracownicy.id IN " & Lista & " ORDER BY dzialy.name", False, "ADO.NET").Rows
            Dim Wiersz As DataRow = Nothing
            ' Looks for the department's row by its name, so two departments with the same name
            ' are merged into one row.
            For Each W As DataRow In Ret.Rows
                If CStr(W(0)) = CStr(R(0)) Then Wiersz = W
            Next
            ' Opens a row with zero persons and zero posts the first time a name appears.
            If Wiersz Is Nothing Then Wiersz = Ret.Rows.Add(R(0), 0, 0D)
            ' For example, three persons with posts of 1, 0.5 and 0.5 give osoby 3 and etaty 2.0.
            Wiersz(1) += 1 : Wiersz(2) += EtatZWiersza(R)
        Next
        Return Ret
    End Function

    ''' <summary>Documents of the personal file marked missing (state 3): employee, document.</summary>
    Public Function MD_brakDokumentow(ByVal GroupID As Long) As DataTable
        ' The LEFT JOIN keeps a missing document whose definition row is gone, with an empty name.
        Return ADONET.GetQuery(ConnectionString, "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,md_dokumenty.name FROM md_dokumentypracownika INNER JOIN pracownicy ON md_dokumentypracownika.prac_id=pracownicy.id LEFT JOIN md_dokumenty ON md_dokumentypracownika.dok_id=md_dokumenty.id WHERE md_dokumentypracownika.stan=3 and pracownicy.id IN (" & GetSqlPracownicyIDFromGroup(GroupID) & ") ORDER BY pracownicy.nazwisko,md_dokumenty.name", False, "ADO.NET")
    End Function

    ''' <summary>The documents of part Czesc (1 A, 2 B, 3 C) of the personal file: name, number in the file.</summary>
    Public Function MdAkta(ByVal PracID As Long, ByVal Czesc As Integer) As DataTable
        ' Maps the part number to its letter: 1→A, 2→B, 3→C. Zero or negatives become A, and 4
        ' would give D because only the lower end is held.
        Dim Litera As String = Chr(AscW("A"c) + Math.Max(0, Czesc - 1))
        Return LogicSql.Query(ConnectionString, "SELECT md_dokumenty.name,md_dokumentypracownika.akta_numer FROM md_dokumentypracownika LEFT JOIN md_dokumenty ON md_dokumentypracownika.dok_id=md_dokumenty.id WHERE md_dokumentypracownika.prac_id=@p and md_dokumentypracownika.akta=@a ORDER BY md_dokumentypracownika.akta_numer", LogicSql.P("@p", PracID), LogicSql.P("@a", Litera))
    End Function

    ''' <summary>The seizures of pay as the certificate of earnings states them.</summary>
    Public Function ZajeciaKomorniczeSt2r(ByVal PracID As Long) As String
        ' Returns the text built by ZajeciaKomorniczeStr unchanged.
        Return ZajeciaKomorniczeStr(PracID)
    End Function

    ''' <summary>Employees of the group whose documents are no longer valid on NaDzien: employee, document, valid to.</summary>
    Public Function MD_brakWaznychDokumentow(ByVal GroupID As Long, ByVal NaDzien As Date) As DataTable
        ' NaDzien.Date drops the time of day, and the comparison is strict, so a document valid to
        ' NaDzien itself is not listed while one valid to the day before is. Documents with no
        ' validity date never match.
        Return LogicSql.Query(ConnectionString, "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,md_dokumenty.name,md_dokumentypracownika.data_waznosci FROM md_dokumentypracownika INNER JOIN pracownicy ON md_dokumentypracownika.prac_id=pracownicy.id LEFT JOIN md_dokumenty ON md_dokumentypracownika.dok_id=md_dokumenty.id " & _
            "WHERE md_dokumentypracownika.data_waznosci<@d and pracownicy.id IN (" & GetSqlPracownicyIDFromGroup(GroupID) & ") ORDER BY pracownicy.nazwisko,md_dokumenty.name", LogicSql.P("@d", NaDzien.Date))
    End Function

    ''' <summary>
    ''' The persons employed on Data by place of work (pracownicy.miejscepracy, an address of the
    ''' firm; the seat when empty): voivodeship, county, commune, town, number of persons.
    ''' </summary>
    Public Function GetZatrudnienieCIT(ByVal Data As Date) As DataTable
        ' The column order here is the order the printout shows.
        Dim Ret As New DataTable("cit")
        For Each c As String In New String() {"wojewodztwo", "powiat", "gmina", "miasto", "liczba"}
            ' liczba holds counts; every address column is text.
            Ret.Columns.Add(c, IIf(c = "liczba", GetType(Integer), GetType(String)))
        Next
        ' Addresses are read through the Firma object's connection, while the counts come from
        ' this class's own connection.
        Dim Fm As New Firma(False)
        ' Groups the persons employed on Data by place of work, with NULL folded into 0, so
        ' persons with no place form a single group.
        For Each R As DataRow In ADONET.GetQuery(ConnectionString, "SELECT isnull(miejscepracy,0),COUNT(id) FROM pracownicy WHERE id IN " & ZatrudnieniNaDzienListID(Data, False, False) & " GROUP BY isnull(miejscepracy,0)", False, "ADO.NET").Rows
            Dim ID As Integer = CInt(Val(ADONET.CorrectNull(R(0), 0)))
            ' Id 0 selects the firm's seat, the address of typ 1, instead of an address by id. @id
            ' is passed in both cases.
            Dim A As DataTable = LogicSql.Query(Fm.ConnectionString, IIf(ID > 0, "SELECT * FROM adresy WHERE id=@id", "SELECT * FROM adresy WHERE typ=1"), LogicSql.P("@id", ID))
            ' A place whose address cannot be found still yields its count, with every address
            ' column left empty.
            If A.Rows.Count = 0 Then
                Ret.Rows.Add("", "", "", "", CInt(R(1)))
            Else
                With A.Rows(0)
                    ' Two places of work at the same town stay separate rows, because grouping is
                    ' by address id, not by the address text.
                    Ret.Rows.Add(ADONET.CorrectNull(.Item("wojewodztwo"), ""), ADONET.CorrectNull(.Item("powiat"), ""), ADONET.CorrectNull(.Item("gminadzielnica"), ""), ADONET.CorrectNull(.Item("miasto"), ""), CInt(R(1)))
                End With
            End If
        Next
        Return Ret
    End Function

End Class
