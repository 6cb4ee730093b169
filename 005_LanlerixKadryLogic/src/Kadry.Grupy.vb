Imports System.Data.SqlClient
Imports Lanlerix.Common

''' <summary>
''' Employee groups, settings, contracts and the lists the declarations draw from.
''' A group id chooses employees this way: a positive id is a department (dzialy.id, the
''' pracownicy.grupa_id column); -1 (and 0 or any id not listed) is everybody; -2 those employed
''' today; -11 the persons picked by hand (PracChoosenIdSave); -13 employees proper (pracodawca_typ 0); -14 owners, partners and co-operating persons
''' (pracodawca_typ 1-3); the GUS Z-06 groups: -20 apprentices (pracodawca_typ 5), -21 its total (a contract
''' of employment, apprentices apart) and -22 manual posts (stanowisko_robotnicze=1); -23 persons
''' with a contract of employment (prac_typ 0 or 1); -24 persons with a civil contract (prac_typ 0 or 2).
''' </summary>
Partial Public Class Kadry

    Public Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

#Region "Grupy pracowników"

    ''' <summary>The condition on pracownicy (no WHERE) that picks the group.</summary>
    Public Function GetSqlPracownicyIDFromGroupDet(ByVal GroupID As Long) As String
        If GroupID > 0 Then Return "grupa_id=" & GroupID
        Select Case GroupID
            Case -2 : Return "(datazwolnienia IS NULL OR datazwolnienia>=" & Formating.ToDBDate(Now.Date, True) & ")"
            Case -13 : Return "isnull(pracodawca_typ,0)=0"
            Case -14 : Return "isnull(pracodawca_typ,0) NOT IN (1,2,3)"
            Case -15 : Return "pracodawca_typ IN (1,2,3)"
            Case -20 : Return "pracodawca_typ=5"
            Case -21 : Return "isnull(prac_typ,0) IN (0,1) and isnull(pracodawca_typ,0)<>5"
            Case -22 : Return "stanowisko_robotnicze=1"
            Case -23 : Return "isnull(prac_typ,0) IN (0,1)"
            Case -24 : Return "isnull(prac_typ,0) IN (0,2)"
            Case -11 : Return WybraniPracownicySql()
            Case Else : Return "1=1"
        End Select
    End Function

    ''' <summary>
    ''' A SELECT of Field over the group, to be put inside IN (...). TylkoZatrudnieni keeps those
    ''' not released before today; BezZwolnionych also drops the persons marked as released
    ''' (pracodawca_typ 4 or prac_typ 3).
    ''' </summary>
    Public Function GetSqlPracownicyIDFromGroup(ByVal GroupID As Long, Optional ByVal Field As String = "id", Optional ByVal TylkoZatrudnieni As Boolean = False, Optional ByVal BezZwolnionych As Boolean = False) As String
        Dim Sql As String = "SELECT " & Field & " FROM pracownicy WHERE " & GetSqlPracownicyIDFromGroupDet(GroupID)
        If TylkoZatrudnieni Then Sql &= " and (datazwolnienia IS NULL OR datazwolnienia>=" & Formating.ToDBDate(Now.Date, True) & ")"
        If BezZwolnionych Then Sql &= " and isnull(pracodawca_typ,0)<>4 and isnull(prac_typ,0)<>3"
        Return Sql
    End Function

    ''' <summary>Ids of the group (column 0), with the name beside it when ZNazwa, by name.</summary>
    Public Function PracownicyIDFromGroup(ByVal GroupID As Long, Optional ByVal ZNazwa As Boolean = False) As DataTable
        Dim Sql As String = "SELECT id" & IIf(ZNazwa, ",nazwisko + ' ' + imie1 AS name", "") & " FROM pracownicy WHERE " & GetSqlPracownicyIDFromGroupDet(GroupID) & " ORDER BY nazwisko,imie1"
        Return ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
    End Function

    Public Function PracownicyNameFromGrup(ByVal GroupID As Long) As DataTable
        Return PracownicyIDFromGroup(GroupID, True)
    End Function

    ''' <summary>
    ''' The group's people for one month. Filtr -1 takes GroupID as one employee's id; otherwise
    ''' those employed at some time in the month of Data. OkresID above 0 keeps those with pay
    ''' calculated in that period (Filtr 5, the contract pay lists: with a bill in it); Szukaj is a further SQL condition of the caller's (e.g.
    ''' "pracownicy.pracodawca_typ<>1" or "typzawodowy='Biuro'").
    ''' </summary>
    Public Function PracownicyIDFromGroupFIltr(ByVal GroupID As Long, ByVal Filtr As Integer, ByVal Data As Date, ByVal OkresID As Long, Optional ByVal Szukaj As String = "") As DataTable
        Dim Params As New List(Of SqlParameter)
        Dim Sql As String = "SELECT id,nazwisko + ' ' + imie1 AS name FROM pracownicy WHERE "
        If Filtr = -1 Then
            Sql &= "id=@id"
            Params.Add(LogicSql.P("@id", GroupID))
        Else
            Sql &= GetSqlPracownicyIDFromGroupDet(GroupID)
            If Data <> Nothing Then
                Sql &= " and (dataprzyjecia IS NULL OR dataprzyjecia<=@koniec) and (datazwolnienia IS NULL OR datazwolnienia>=@poczatek)"
                Params.Add(LogicSql.P("@poczatek", DateSerial(Data.Year, Data.Month, 1)))
                Params.Add(LogicSql.P("@koniec", DateSerial(Data.Year, Data.Month, Date.DaysInMonth(Data.Year, Data.Month))))
            End If
        End If
        If OkresID > 0 Then
            Sql &= " and id IN (SELECT prac_id FROM " & IIf(Filtr = 5, "umowyzleceniarachunki", "pl_obliczone") & " WHERE okres_id=@okres)"
            Params.Add(LogicSql.P("@okres", OkresID))
        End If
        If Szukaj <> "" Then Sql &= " and (" & Szukaj & ")"
        Sql &= " ORDER BY nazwisko,imie1"
        Return LogicSql.Query(ConnectionString, Sql, Params.ToArray)
    End Function

    Public Function GroupName(ByVal GroupID As Long) As String
        If GroupID > 0 Then
            Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT name FROM dzialy WHERE id=@id", LogicSql.P("@id", GroupID))
            If DT.Rows.Count > 0 Then Return ADONET.CorrectNull(DT.Rows(0)(0), "")
            Return ""
        End If
        Select Case GroupID
            Case -2 : Return "Zatrudnieni"
            Case -13 : Return "Pracownicy"
            Case -14 : Return "Bez właścicieli i wspólników"
            Case -15 : Return "Właściciele i wspólnicy"
            Case -20 : Return "Uczniowie"
            Case -21 : Return "Umowy o pracę bez uczniów"
            Case -22 : Return "Stanowiska robotnicze"
            Case -23 : Return "Umowy o pracę"
            Case -24 : Return "Umowy cywilnoprawne"
            Case Else : Return "Wszyscy"
        End Select
    End Function

    ''' <summary>The first owner (pracodawca_typ 1), else the first partner or co-operating person.</summary>
    Public Function PracownikWlascicel() As DataRow
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT TOP 1 * FROM pracownicy WHERE pracodawca_typ IN (1,2,3) ORDER BY pracodawca_typ,id", False, "ADO.NET")
        If DT.Rows.Count = 0 Then Return Nothing
        Return DT.Rows(0)
    End Function

    ''' <summary>The employees whose health fund (kasach_kod) is NFZ; all when NFZ is empty.</summary>
    Public Function PracownicyFromNFZ(ByVal NFZ As String) As DataTable
        If NFZ = "" Then Return ADONET.GetQuery(ConnectionString, "SELECT id FROM pracownicy ORDER BY nazwisko,imie1", False, "ADO.NET")
        Return LogicSql.Query(ConnectionString, "SELECT id FROM pracownicy WHERE kasach_kod=@nfz ORDER BY nazwisko,imie1", LogicSql.P("@nfz", NFZ))
    End Function

    ''' <summary>
    ''' The tax offices the employees are assigned to, as a list of ids for IN (...) in the common
    ''' database (where pracownicy is not to be seen); "0" when there is none.
    ''' </summary>
    Public Function SQlPracownicyUSZBazy() As String
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT DISTINCT us_id FROM pracownicy WHERE us_id IS NOT NULL", False, "ADO.NET")
        Dim Ids As New List(Of String)
        For Each R As DataRow In DT.Rows
            Ids.Add(CLng(R(0)).ToString)
        Next
        If Ids.Count = 0 Then Return "0"
        Return String.Join(",", Ids.ToArray)
    End Function

#End Region

#Region "Ustawienia (settings)"

    Private Function Ustawienie(ByVal Kolumna As String, ByVal Domyslna As Object) As Object
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT TOP 1 " & Kolumna & " FROM settings ORDER BY id", True, "ADO.NET")
        If DT.Rows.Count = 0 Then Return Domyslna
        Return ADONET.CorrectNull(DT.Rows(0)(0), Domyslna)
    End Function

    ''' <summary>True when working time is kept in hours and minutes (7,30 = 7 h 30 min).</summary>
    Public Function SystemGodzinowy() As Boolean
        Return CBool(Ustawienie("systemgodzinowy", False))
    End Function
    Public Function ExportDirectory() As String
        Return CStr(Ustawienie("exportdir", ""))
    End Function
    Public Function LOGPath() As String
        Return CStr(Ustawienie("pathlog", ""))
    End Function

#End Region

#Region "Umowy o pracę"

    Private Function UmowaFromRow(ByVal R As DataRow) As structUmowaoPrace
        Dim U As New structUmowaoPrace
        If R Is Nothing Then Return U
        U.ID = ADONET.CorrectNull(R("id"), 0)
        U.DoUmowyID = ADONET.CorrectNull(R("umowa_id"), 0)
        U.PracID = ADONET.CorrectNull(R("prac_id"), 0)
        U.DataUmowy = ADONET.CorrectNull(R("dataumowy"), Nothing)
        U.DataZatrudnienia = ADONET.CorrectNull(R("datazatrudnienia"), Nothing)
        U.RodzajID = ADONET.CorrectNull(R("okres_pracy_typ"), 0)
        U.DataOd = ADONET.CorrectNull(R("okres_od"), Nothing)
        U.DataDo = ADONET.CorrectNull(R("okres_do"), Nothing)
        U.RodzajPracy = ADONET.CorrectNull(R("rodzajpracy"), "")
        U.MiejscePracy = ADONET.CorrectNull(R("miejscepracy"), "")
        U.WymiarEtatu = ADONET.CorrectNull(R("wymiaretatu"), "")
        U.Wynagrodzenie = ADONET.CorrectNull(R("wynagrodzenie"), "")
        U.InneWarunki = ADONET.CorrectNull(R("innewarunki"), "")
        U.GodzinDodatku = ADONET.CorrectNull(R("godzindododatku"), "")
        U.Postanowienia = ADONET.CorrectNull(R("postanowienia"), "")
        U.RozwiazanieOkres = ADONET.CorrectNull(R("rozw_okres"), "")
        U.RozwiazanieData = ADONET.CorrectNull(R("rozw_data"), "")
        U.ROzwiazaniePrzyczyny = ADONET.CorrectNull(R("rozw_przyczyny"), "")
        U.RozwiazanieTyp = ADONET.CorrectNull(R("rozw_typ"), 0)
        Return U
    End Function

    Public Function UmowaGet(ByVal UmowaID As Long) As structUmowaoPrace
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT * FROM pracownicyumowy WHERE id=@id", LogicSql.P("@id", UmowaID))
        If DT.Rows.Count = 0 Then Return New structUmowaoPrace
        Return UmowaFromRow(DT.Rows(0))
    End Function

    ''' <summary>
    ''' The employee's latest contract of employment (rodzaj 1; 2 are notices, 3 annexes), by the
    ''' start of its term; ID 0 when there is none. RodzajID is the kind of contract (okres_pracy_typ).
    ''' </summary>
    Public Function UmowaAktualna(ByVal PracID As Long) As structUmowaoPrace
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT TOP 1 * FROM pracownicyumowy WHERE prac_id=@id and isnull(rodzaj,1)=1 ORDER BY okres_od DESC,dataumowy DESC,id DESC", LogicSql.P("@id", PracID))
        If DT.Rows.Count = 0 Then Return New structUmowaoPrace
        Return UmowaFromRow(DT.Rows(0))
    End Function

#End Region

#Region "ZUS - praca w szczególnych warunkach (ZSWA)"
    ' zusszczegolnewarunki.status: 0 to report, 1 reported, 2 to correct.

    ''' <summary>Employees (prac_id, status) with periods in Rok still to report; PracIDSql is "(...)" or "".</summary>
    Public Function ZusSzczegolneWarunkiListaDeklaracjaZUSPrac(ByVal PracIDSql As String, ByVal Rok As Integer) As DataTable
        Dim Sql As String = "SELECT prac_id,status FROM zusszczegolnewarunki WHERE status IN (0,2) and data_od<=@koniec and (data_do IS NULL OR data_do>=@poczatek)"
        If PracIDSql <> "" Then Sql &= " and prac_id IN " & PracIDSql
        Sql &= " GROUP BY prac_id,status ORDER BY prac_id,status"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@poczatek", DateSerial(Rok, 1, 1)), LogicSql.P("@koniec", DateSerial(Rok, 12, 31)))
    End Function

    Public Function ZusSzczegolneWarunkiListaDeklaracjaZUSDetale(ByVal PracID As Long, ByVal Status As Integer, ByVal Rok As Integer) As DataTable
        Return LogicSql.Query(ConnectionString, "SELECT kod,data_od,data_do,etat,etat1 FROM zusszczegolnewarunki WHERE prac_id=@id and status=@status and data_od<=@koniec and (data_do IS NULL OR data_do>=@poczatek) ORDER BY data_od", _
            LogicSql.P("@id", PracID), LogicSql.P("@status", Status), LogicSql.P("@poczatek", DateSerial(Rok, 1, 1)), LogicSql.P("@koniec", DateSerial(Rok, 12, 31)))
    End Function

    ''' <summary>Marks the periods of Rok as reported once the declaration is written.</summary>
    Public Sub ZusSzczegolneWarunkiListaDeklaracjaZeruj(ByVal PracIDSql As String, ByVal Rok As Integer)
        Dim Sql As String = "UPDATE zusszczegolnewarunki SET status=1 WHERE status IN (0,2) and data_od<=@koniec and (data_do IS NULL OR data_do>=@poczatek)"
        If PracIDSql <> "" Then Sql &= " and prac_id IN " & PracIDSql
        LogicSql.Execute(ConnectionString, Sql, LogicSql.P("@poczatek", DateSerial(Rok, 1, 1)), LogicSql.P("@koniec", DateSerial(Rok, 12, 31)))
    End Sub

#End Region

End Class

Partial Public Class Kadry
    ''' <summary>
    ''' One employee as a one-row list (id, name), as the pay calculation fills its list for a single person.
    ''' </summary>
    Public Function PracownikListFromID(ByVal PracID As Long) As DataTable
        Return PracownicyIDFromGroupFIltr(PracID, -1, Nothing, 0)
    End Function

    ''' <summary>
    ''' First name and surname of the firm's owner (pracodawca_typ 1), or "" when there is none.
    ''' </summary>
    Public ReadOnly Property WlascicielImieNazwisko() As String
        Get
            Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT TOP 1 imie1 + ' ' + nazwisko FROM pracownicy WHERE pracodawca_typ=@typ ORDER BY id", LogicSql.P("@typ", CInt(enPracodawcaTyp.Właściciel)))
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then Return ""
            Return ADONET.CorrectNull(DT.Rows(0).Item(0), "")
        End Get
    End Property
End Class
