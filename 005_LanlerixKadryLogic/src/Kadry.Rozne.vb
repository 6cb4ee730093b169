Imports System.Data.SqlClient
Imports Lanlerix.Common

''' <summary>
''' What the personnel screens ask of the logic besides their lists: groups and the hand-picked
''' set, PESEL, service periods, contracts, examinations, trainings, documents, the start-up checks.
''' </summary>
Partial Public Class Kadry

#Region "Wybór osób"

    ''' <summary>The ids picked by hand in the chooser (group -11), kept while the program runs.</summary>
    Private Shared _WybraniPracownicy As String = ""

    Public Sub PracChoosenIdSave(ByVal IDs As String)
        Dim Lista As New List(Of String)
        For Each s As String In IDs.Split(","c, ";"c, " "c)
            If IsNumeric(s) Then Lista.Add(CLng(s).ToString)
        Next
        _WybraniPracownicy = String.Join(",", Lista.ToArray)
    End Sub

    ''' <summary>The condition for the hand-picked set (no one when nothing is picked).</summary>
    Friend Shared Function WybraniPracownicySql() As String
        If _WybraniPracownicy = "" Then Return "1=0"
        Return "id IN (" & _WybraniPracownicy & ")"
    End Function

    ''' <summary>
    ''' The groups for the pickers: id, name, poziom, image. The fixed groups (negative ids, see
    ''' GetSqlPracownicyIDFromGroupDet), the hand-picked set (-11) unless BezWyboru, then the
    ''' departments. poziom and image stay empty: the pickers draw such rows flat, without an icon.
    ''' </summary>
    Public Function GrupyPracownikowTreeList(ByVal BezWyboru As Boolean) As DataTable
        Dim DT As New DataTable("grupy")
        DT.Columns.Add("id", GetType(Long))
        DT.Columns.Add("name", GetType(String))
        DT.Columns.Add("poziom", GetType(Integer))
        DT.Columns.Add("image", GetType(Integer))
        For Each ID As Long In New Long() {-1, -2, -13, -14, -21, -22, -23, -24}
            DT.Rows.Add(ID, GroupName(ID), DBNull.Value, DBNull.Value)
        Next
        If Not BezWyboru Then DT.Rows.Add(-11L, "Wybrani ...", DBNull.Value, DBNull.Value)
        For Each R As DataRow In GrupyList().Rows
            DT.Rows.Add(CLng(R("id")), R("name"), DBNull.Value, DBNull.Value)
        Next
        Return DT
    End Function

    Public Function GrupyList() As DataTable
        Return ADONET.GetQuery(ConnectionString, "SELECT id,name FROM dzialy ORDER BY name", False, "ADO.NET")
    End Function

    Public Function IsGrupaPusta(ByVal GrupaID As Long) As Boolean
        Return LogicSql.Query(ConnectionString, "SELECT id FROM pracownicy WHERE grupa_id=@id", LogicSql.P("@id", GrupaID)).Rows.Count = 0
    End Function

    ''' <summary>The kinds of profession in use (typzawodowy), with "Brak filtru" (no filter) first.</summary>
    Public Function TypyZawodoweTreeList() As DataTable
        Dim DT As New DataTable("typy")
        DT.Columns.Add("id", GetType(String))
        DT.Columns.Add("name", GetType(String))
        DT.Rows.Add("", "Brak filtru")
        For Each R As DataRow In ADONET.GetQuery(ConnectionString, "SELECT DISTINCT typzawodowy FROM pracownicy WHERE isnull(typzawodowy,'')<>'' ORDER BY typzawodowy", False, "ADO.NET").Rows
            DT.Rows.Add(R(0), R(0))
        Next
        Return DT
    End Function

    ''' <summary>The employees a group operation reaches: Typ 0 everybody, 1 the group ID, 2 the employee ID.</summary>
    Private Function WarunekOperacji(ByVal Typ As Integer, ByVal ID As Long) As String
        Select Case Typ
            Case 1 : Return GetSqlPracownicyIDFromGroupDet(ID)
            Case 2 : Return "id=" & ID
            Case Else : Return "1=1"
        End Select
    End Function

    Private Sub UstawPole(ByVal Typ As Integer, ByVal ID As Long, ByVal Pole As String, ByVal Wartosc As Object)
        LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET " & Pole & "=@v WHERE " & WarunekOperacji(Typ, ID), LogicSql.P("@v", Wartosc))
    End Sub

    Public Sub SetBank(ByVal Typ As Integer, ByVal ID As Long, ByVal BankID As Long)
        UstawPole(Typ, ID, "bank_id", BankID)
    End Sub
    Public Sub SetUS(ByVal Typ As Integer, ByVal ID As Long, ByVal UsID As Long)
        UstawPole(Typ, ID, "us_id", UsID)
    End Sub
    Public Sub SetIdentyfikatorPIT(ByVal Typ As Integer, ByVal ID As Long, ByVal Identyfikator As Long)
        UstawPole(Typ, ID, "identyfikatorpit", Identyfikator)
    End Sub
    Public Sub SetTypZawodowy(ByVal Typ As Integer, ByVal ID As Long, ByVal TypZawodowy As String)
        UstawPole(Typ, ID, "typzawodowy", TypZawodowy)
    End Sub
    Public Sub SetDzial(ByVal Typ As Integer, ByVal ID As Long, ByVal DzialID As Long)
        UstawPole(Typ, ID, "grupa_id", DzialID)
    End Sub

#End Region

#Region "Pracownicy"

    ''' <summary>Whether the firm has any employee (an empty firm opens the start wizard).</summary>
    Public Function PracownicySa() As Boolean
        Return ADONET.GetQuery(ConnectionString, "SELECT TOP 1 id FROM pracownicy", False, "ADO.NET").Rows.Count > 0
    End Function

    Public Function PracownicyNieZwolnieniCount() As Integer
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT COUNT(id) FROM pracownicy WHERE datazwolnienia IS NULL OR datazwolnienia>=@d", LogicSql.P("@d", Now.Date))
        If DT.Rows.Count = 0 Then Return 0
        Return CInt(ADONET.CorrectNull(DT.Rows(0)(0), 0))
    End Function

    ''' <summary>The next free card number (numerkartoteki), as text.</summary>
    Public Function GetMaxNumerKartoteki() As String
        Dim Max As Long = 0
        For Each R As DataRow In ADONET.GetQuery(ConnectionString, "SELECT numerkartoteki FROM pracownicy", False, "ADO.NET").Rows
            Dim s As String = CStr(ADONET.CorrectNull(R(0), "")).Trim
            If s <> "" AndAlso IsNumeric(s) AndAlso CLng(Val(s)) > Max Then Max = CLng(Val(s))
        Next
        Return (Max + 1).ToString
    End Function

    Public Function SprCzyJestPesel(ByVal PESEL As String) As Boolean
        If PESEL.Trim = "" Then Return False
        Return LogicSql.Query(ConnectionString, "SELECT id FROM pracownicy WHERE pesel=@p", LogicSql.P("@p", PESEL.Trim)).Rows.Count > 0
    End Function

    ''' <summary>
    ''' The date of birth a PESEL holds: YYMMDD, the month raised by 80 (1800s), 20 (2000s),
    ''' 40 (2100s) or 60 (2200s). Nothing when the number does not hold a valid date.
    ''' </summary>
    Public Function DataZPesel(ByVal PESEL As String) As Object
        Dim s As String = PESEL.Replace("-", "").Replace(" ", "").Trim
        If s.Length < 6 OrElse Not IsNumeric(s.Substring(0, 6)) Then Return Nothing
        Dim Rok As Integer = CInt(s.Substring(0, 2)), Mies As Integer = CInt(s.Substring(2, 2)), Dzien As Integer = CInt(s.Substring(4, 2))
        Dim Wiek As Integer = 1900
        Select Case Mies
            Case 81 To 92 : Wiek = 1800 : Mies -= 80
            Case 21 To 32 : Wiek = 2000 : Mies -= 20
            Case 41 To 52 : Wiek = 2100 : Mies -= 40
            Case 61 To 72 : Wiek = 2200 : Mies -= 60
        End Select
        If Mies < 1 OrElse Mies > 12 Then Return Nothing
        If Dzien < 1 OrElse Dzien > Date.DaysInMonth(Wiek + Rok, Mies) Then Return Nothing
        Return New Date(Wiek + Rok, Mies, Dzien)
    End Function

    Public Sub PracownikChangeDziennaNormaCZP(ByVal PracID As Long, ByVal Norma As Decimal)
        LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET dziennanormaczp=@n WHERE id=@id", LogicSql.P("@n", Norma), LogicSql.P("@id", PracID))
    End Sub

    Public Sub PracownikDataZwolnieniaChange(ByVal PracID As Long, ByVal Data As Date)
        LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET datazwolnienia=@d WHERE id=@id", LogicSql.P("@d", Data.Date), LogicSql.P("@id", PracID))
    End Sub

    ''' <summary>A new post or etat from an annex or notice goes into the employee's data (an empty value changes nothing).</summary>
    Public Sub PracownikStazStanowiskoChange(ByVal PracID As Long, ByVal Stanowisko As String, ByVal WymiarEtatu As String)
        If Stanowisko IsNot Nothing AndAlso Stanowisko.Trim <> "" Then
            LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET stanowisko=@s WHERE id=@id", LogicSql.P("@s", Stanowisko.Trim), LogicSql.P("@id", PracID))
        End If
        Dim Licznik As Integer, Mianownik As Integer
        If WymiarEtatu IsNot Nothing AndAlso RozbierzEtat(WymiarEtatu, Licznik, Mianownik) Then
            LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET etat=@e,etat1=@e1 WHERE id=@id", LogicSql.P("@e", Licznik), LogicSql.P("@e1", Mianownik), LogicSql.P("@id", PracID))
        End If
    End Sub

    ''' <summary>Reads an etat written "1/2", "3/4" or "1" (a whole number over 1).</summary>
    Public Shared Function RozbierzEtat(ByVal Tekst As String, ByRef Licznik As Integer, ByRef Mianownik As Integer) As Boolean
        Dim Czesci() As String = Tekst.Trim.Split("/"c)
        If Czesci.Length = 1 AndAlso IsNumeric(Czesci(0)) Then
            Licznik = CInt(Czesci(0)) : Mianownik = 1
        ElseIf Czesci.Length = 2 AndAlso IsNumeric(Czesci(0)) AndAlso IsNumeric(Czesci(1)) Then
            Licznik = CInt(Czesci(0)) : Mianownik = CInt(Czesci(1))
        Else
            Return False
        End If
        Return Licznik > 0 AndAlso Mianownik > 0
    End Function

    Public Function PracownikWlascicelString() As String
        Dim R As DataRow = PracownikWlascicel()
        If R Is Nothing Then Return ""
        Return (CStr(ADONET.CorrectNull(R("imie1"), "")) & " " & CStr(ADONET.CorrectNull(R("nazwisko"), ""))).Trim
    End Function

    ''' <summary>The values of one column of a table, for picking one (id, name).</summary>
    Public Function GetDictionaryFromTable(ByVal TableName As String, ByVal Field As String) As DataTable
        Return ADONET.GetQuery(ConnectionString, "SELECT DISTINCT " & Field & " AS id," & Field & " AS name FROM " & TableName & " WHERE isnull(" & Field & ",'')<>'' ORDER BY " & Field, False, "ADO.NET")
    End Function

#End Region

#Region "Ustawienia"

    ''' <summary>The notepad file opened at start, when settings ask for it (notatnikautomat).</summary>
    Public Function NotepadFile() As String
        If Not CBool(Ustawienie("notatnikautomat", False)) Then Return ""
        Return CStr(Ustawienie("notatnikplik", ""))
    End Function

    ''' <summary>The folder of the document templates, ending with a backslash.</summary>
    Public Function DocTemplatePath() As String
        Dim Sciezka As String = CStr(Ustawienie("pathdoctemplate", ""))
        If Sciezka = "" Then Sciezka = MyApplication.CurrentDirectory() & "wzory" & System.IO.Path.DirectorySeparatorChar
        If Not Sciezka.EndsWith("\") AndAlso Not Sciezka.EndsWith("/") Then Sciezka &= "\"
        Return Sciezka
    End Function

    ''' <summary>
    ''' The validity checks at start: True when something is due within a month of Data (contracts,
    ''' examinations, trainings, documents, equipment, ID cards, licences); Rozszerzone adds the
    ''' notices of contracts ending and the anniversaries of service.
    ''' </summary>
    Public Function TestyWaznosci(ByVal Data As Date, ByVal Rozszerzone As Boolean) As Boolean
        If UmowyListPrzeterminowane(Data, 1).Rows.Count > 0 Then Return True
        If BadaniaListWgTerminuWaznosci(Data, 1, False).Rows.Count > 0 Then Return True
        If SzkoleniaListWgTerminuWaznosci(Data, 1, False).Rows.Count > 0 Then Return True
        If MD_brakWaznychDokumentow(Data, 1).Rows.Count > 0 Then Return True
        If WyposazeniePracownikaPrzekroczonaDataZwrotu(Data, 1).Rows.Count > 0 Then Return True
        If LegitymacjePrzekroczonaDataWaznosci(Data, 1).Rows.Count > 0 Then Return True
        If UprawnieniaPrzekroczonaDataWaznosci(Data, 1).Rows.Count > 0 Then Return True
        If Rozszerzone Then
            If UmowyListRozwiazania(Data, 1).Rows.Count > 0 Then Return True
            If StazeJubileuszoweList(Data, 1).Rows.Count > 0 Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' What the first-start wizard sets up and Data's year lacks: True when there is no working-time
    ''' calendar, no public holidays of the year, no pay periods of the year or no accident rate on Data.
    ''' </summary>
    Public Function TestyWaznosciWymagane(ByVal Data As Date) As Boolean
        Dim Czas As New CzasPracy(ConnectionString), Pl As New Place
        Return Czas.KalendarzList().Rows.Count = 0 OrElse Not Czas.isSwietaStandardowe(Data.Year) OrElse Pl.OkresyList(Data.Year).Rows.Count = 0 _
            OrElse Pl.StalaFinansowaGet(Place.enStaleFinansowe.ubezpieczenie_wypadkowe_procent, Data, False) = 0
    End Function

#End Region

#Region "Listy terminów (do zrobienia)"

    ''' <summary>Day 1 of Data's month .. the last day of the month MiesForward months on.</summary>
    Private Shared Sub ZakresMiesiecy(ByVal Data As Date, ByVal MiesForward As Integer, ByRef Od As Date, ByRef DoDnia As Date)
        Od = DateSerial(Data.Year, Data.Month, 1)
        Dim K As Date = Od.AddMonths(Math.Max(0, MiesForward))
        DoDnia = DateSerial(K.Year, K.Month, Date.DaysInMonth(K.Year, K.Month))
    End Sub

    Private Function ListaTerminow(ByVal Sql As String, ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Dim Od, DoDnia As Date
        ZakresMiesiecy(Data, MiesForward, Od, DoDnia)
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@od", Od), LogicSql.P("@do", DoDnia))
    End Function

    Private Const Zatrudnieni As String = " and isnull(pracownicy.pracodawca_typ,0)<>4 and isnull(pracownicy.prac_typ,0)<>3 and (pracownicy.datazwolnienia IS NULL OR pracownicy.datazwolnienia>=@od)"

    ''' <summary>Contracts of employment (in force) whose term ends by the end of the range.</summary>
    Public Function UmowyListPrzeterminowane(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return RodzajeUmow(ListaTerminow("SELECT pracownicy.imie1 + ' ' + pracownicy.nazwisko AS pracownik,'' AS rodzaj,pracownicyumowy.okres_do,pracownicyumowy.okres_pracy_typ FROM pracownicyumowy INNER JOIN pracownicy ON pracownicyumowy.prac_id=pracownicy.id " & _
            "WHERE isnull(pracownicyumowy.rodzaj,1)=1 and isnull(pracownicyumowy.rozwiazana,0)=0 and pracownicyumowy.okres_do IS NOT NULL and pracownicyumowy.okres_do<=@do" & Zatrudnieni & " ORDER BY pracownicyumowy.okres_do", Data, MiesForward))
    End Function

    ''' <summary>The kind of contract (okres_pracy_typ) by its name in the dictionary "umowyrodzaj", put in rodzaj.</summary>
    Private Shared Function RodzajeUmow(ByVal DT As DataTable) As DataTable
        Dim DC As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        For Each R As DataRow In DT.Rows
            If Not IsDBNull(R("okres_pracy_typ")) Then R("rodzaj") = DC.GetName("umowyrodzaj", R("okres_pracy_typ"))
        Next
        DT.Columns.Remove("okres_pracy_typ")
        Return DT
    End Function

    ''' <summary>Employed persons with no contract of employment in force on Data, with the kind and end of their last one (empty: none).</summary>
    Public Function UmowyListPrzeterminowaneBrak(ByVal Data As Date) As DataTable
        Return RodzajeUmow(LogicSql.Query(ConnectionString, "SELECT pracownicy.imie1 + ' ' + pracownicy.nazwisko AS pracownik,'' AS rodzaj,u.okres_do,u.okres_pracy_typ FROM pracownicy LEFT JOIN pracownicyumowy u ON u.id=(SELECT TOP 1 id FROM pracownicyumowy WHERE prac_id=pracownicy.id and isnull(rodzaj,1)=1 ORDER BY okres_od DESC,id DESC) " & _
            "WHERE isnull(pracownicy.pracodawca_typ,0)=0 and isnull(pracownicy.prac_typ,0) IN (0,1) and (pracownicy.datazwolnienia IS NULL OR pracownicy.datazwolnienia>=@od) " & _
            "and pracownicy.id NOT IN (SELECT prac_id FROM pracownicyumowy WHERE isnull(rodzaj,1)=1 and isnull(rozwiazana,0)=0 and (okres_od IS NULL OR okres_od<=@od) and (okres_do IS NULL OR okres_do>=@od)) ORDER BY pracownicy.nazwisko,pracownicy.imie1", LogicSql.P("@od", Data.Date)))
    End Function

    ''' <summary>Contracts being ended (rozw_data) within the range.</summary>
    Public Function UmowyListRozwiazania(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return ListaTerminow("SELECT pracownicy.imie1 + ' ' + pracownicy.nazwisko AS pracownik,pracownicyumowy.dataumowy,pracownicyumowy.rozw_data FROM pracownicyumowy INNER JOIN pracownicy ON pracownicyumowy.prac_id=pracownicy.id " & _
            "WHERE pracownicyumowy.rozw_data>=@od and pracownicyumowy.rozw_data<=@do ORDER BY pracownicyumowy.rozw_data", Data, MiesForward)
    End Function

    ''' <summary>
    ''' Examinations (kind, employee, done, valid to) expiring by the end of the range, only the
    ''' latest of each kind of each employee; OnReport keeps the entries marked for the printouts.
    ''' </summary>
    Public Function BadaniaListWgTerminuWaznosci(ByVal Data As Date, ByVal MiesForward As Integer, ByVal OnReport As Boolean) As DataTable
        Dim Sql As String = "SELECT badania.nazwa,pracownicy.nazwisko + ' ' + pracownicy.imie1 AS pracownik,pracownicybadania.datawykonania,pracownicybadania.datawaznosci FROM pracownicybadania INNER JOIN pracownicy ON pracownicybadania.prac_id=pracownicy.id LEFT JOIN badania ON pracownicybadania.badanie_id=badania.id " & _
            "WHERE pracownicybadania.datawaznosci<=@do" & Zatrudnieni & _
            " and NOT EXISTS (SELECT id FROM pracownicybadania b2 WHERE b2.prac_id=pracownicybadania.prac_id and b2.badanie_id=pracownicybadania.badanie_id and b2.datawaznosci>pracownicybadania.datawaznosci)"
        If OnReport Then Sql &= " and pracownicybadania.onreport=1"
        Return ListaTerminow(Sql & " ORDER BY pracownicybadania.datawaznosci", Data, MiesForward)
    End Function

    Public Function SzkoleniaListWgTerminuWaznosci(ByVal Data As Date, ByVal MiesForward As Integer, ByVal OnReport As Boolean) As DataTable
        Dim Sql As String = "SELECT szkolenia.nazwa,pracownicy.nazwisko + ' ' + pracownicy.imie1 AS pracownik,szkoleniapracownicy.datawykonania,szkoleniapracownicy.datawaznosci FROM szkoleniapracownicy INNER JOIN pracownicy ON szkoleniapracownicy.prac_id=pracownicy.id LEFT JOIN szkolenia ON szkoleniapracownicy.szkolenie_id=szkolenia.id " & _
            "WHERE szkoleniapracownicy.datawaznosci<=@do" & Zatrudnieni & _
            " and NOT EXISTS (SELECT id FROM szkoleniapracownicy s2 WHERE s2.prac_id=szkoleniapracownicy.prac_id and s2.szkolenie_id=szkoleniapracownicy.szkolenie_id and s2.datawaznosci>szkoleniapracownicy.datawaznosci)"
        If OnReport Then Sql &= " and szkoleniapracownicy.onreport=1"
        Return ListaTerminow(Sql & " ORDER BY szkoleniapracownicy.datawaznosci", Data, MiesForward)
    End Function

    Public Function MD_brakWaznychDokumentow(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return ListaTerminow("SELECT pracownicy.imie1 + ' ' + pracownicy.nazwisko AS pracownik,md_dokumenty.name,md_dokumentypracownika.data_waznosci FROM md_dokumentypracownika INNER JOIN pracownicy ON md_dokumentypracownika.prac_id=pracownicy.id LEFT JOIN md_dokumenty ON md_dokumentypracownika.dok_id=md_dokumenty.id " & _
            "WHERE md_dokumentypracownika.data_waznosci<=@do" & Zatrudnieni & " ORDER BY md_dokumentypracownika.data_waznosci", Data, MiesForward)
    End Function

    Public Function WyposazeniePracownikaPrzekroczonaDataZwrotu(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return ListaTerminow("SELECT pracownicy.imie1 + ' ' + pracownicy.nazwisko AS pracownik,wyposazenie.name,pracownicywyposazenie.datazwrotu FROM pracownicywyposazenie INNER JOIN pracownicy ON pracownicywyposazenie.prac_id=pracownicy.id LEFT JOIN wyposazenie ON pracownicywyposazenie.wyp_id=wyposazenie.id " & _
            "WHERE pracownicywyposazenie.datazwrotu<=@do" & Zatrudnieni & " ORDER BY pracownicywyposazenie.datazwrotu", Data, MiesForward)
    End Function

    Public Function LegitymacjePrzekroczonaDataWaznosci(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return ListaTerminow("SELECT imie1 + ' ' + nazwisko AS pracownik,legitymacja_numer,legitymacja_datawaznosci FROM pracownicy WHERE legitymacja_datawaznosci<=@do" & Zatrudnieni & " ORDER BY legitymacja_datawaznosci", Data, MiesForward)
    End Function

    ''' <summary>Professional licences (numerprawozawodu) whose date (dataprawozawodu) falls by the end of the range.</summary>
    Public Function UprawnieniaPrzekroczonaDataWaznosci(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return ListaTerminow("SELECT imie1 + ' ' + nazwisko AS pracownik,numerprawozawodu,dataprawozawodu FROM pracownicy WHERE dataprawozawodu<=@do and isnull(numerprawozawodu,'')<>''" & Zatrudnieni & " ORDER BY dataprawozawodu", Data, MiesForward)
    End Function

    ''' <summary>
    ''' The employees whose total service (staz_l/m/d, as of the last calculation at Data) reaches a
    ''' whole number of years within the range: name, service in the firm and total service (years,
    ''' months, days). Jubileusze keeps only the jubilee years (20, 25, 30 ... 45).
    ''' </summary>
    Private Function StazeList(ByVal Data As Date, ByVal MiesForward As Integer, ByVal Jubileusze As Boolean) As DataTable
        Dim Od, DoDnia As Date
        ZakresMiesiecy(Data, MiesForward, Od, DoDnia)
        Dim Ret As New DataTable("staze")
        For Each c As String In New String() {"pracownik", "staz_fl", "staz_fm", "staz_fd", "staz_l", "staz_m", "staz_d"}
            Ret.Columns.Add(c, IIf(c = "pracownik", GetType(String), GetType(Integer)))
        Next
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT nazwisko + ' ' + imie1 AS pracownik,staz_fl,staz_fm,staz_fd,staz_l,staz_m,staz_d FROM pracownicy WHERE (datazwolnienia IS NULL OR datazwolnienia>=@od) ORDER BY nazwisko,imie1", LogicSql.P("@od", Od)).Rows
            Dim L As Integer = CInt(ADONET.CorrectNull(R("staz_l"), 0)), M As Integer = CInt(ADONET.CorrectNull(R("staz_m"), 0)), D As Integer = CInt(ADONET.CorrectNull(R("staz_d"), 0))
            Dim Pelne As Date = DataPelnegoRoku(Data, M, D)
            Dim Lat As Integer = IIf(M = 0 AndAlso D = 0, L, L + 1)
            If Pelne < Od OrElse Pelne > DoDnia OrElse Lat < 1 Then Continue For
            If Jubileusze AndAlso Not (Lat >= 20 AndAlso Lat Mod 5 = 0 AndAlso Lat <= 45) Then Continue For
            Ret.Rows.Add(R("pracownik"), ADONET.CorrectNull(R("staz_fl"), 0), ADONET.CorrectNull(R("staz_fm"), 0), ADONET.CorrectNull(R("staz_fd"), 0), L, M, D)
        Next
        Return Ret
    End Function

    ''' <summary>The day the service of M months and D days over whole years (as of Data) makes the next whole year.</summary>
    Public Shared Function DataPelnegoRoku(ByVal Data As Date, ByVal M As Integer, ByVal D As Integer) As Date
        If M = 0 AndAlso D = 0 Then Return Data
        Return Data.AddMonths(-M).AddDays(-D).AddYears(1)
    End Function

    ''' <summary>Adds to a list of StazePracyPelneList/StazeJubileuszoweList the day the year is reached.</summary>
    Public Function StazeAddDataPrzekroczenia(ByVal Tabela As DataTable, ByVal Data As Date) As DataTable
        If Not Tabela.Columns.Contains("przekroczenie") Then Tabela.Columns.Add("przekroczenie", GetType(Date))
        For Each R As DataRow In Tabela.Rows
            R("przekroczenie") = DataPelnegoRoku(Data, CInt(R("staz_m")), CInt(R("staz_d")))
        Next
        Return Tabela
    End Function

    Public Function StazePracyPelneList(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return StazeList(Data, MiesForward, False)
    End Function

    Public Function StazeJubileuszoweList(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        Return StazeList(Data, MiesForward, True)
    End Function

#End Region

#Region "Staż pracy"

    ''' <summary>Carries 30 days into a month and 12 months into a year.</summary>
    Public Sub KorektaSumLatMiesDni(ByRef Lat As Integer, ByRef Mies As Integer, ByRef Dni As Integer)
        Mies += Dni \ 30 : Dni = Dni Mod 30
        Lat += Mies \ 12 : Mies = Mies Mod 12
    End Sub

    ''' <summary>
    ''' Whole years, months and days from Od to DoDnia, both days included (1.01-31.12 is one year;
    ''' 15.03-14.04 one month).
    ''' </summary>
    Public Shared Sub OkresLatMiesDni(ByVal Od As Date, ByVal DoDnia As Date, ByRef Lat As Integer, ByRef Mies As Integer, ByRef Dni As Integer)
        Lat = 0 : Mies = 0 : Dni = 0
        If DoDnia < Od Then Exit Sub
        Dim Koniec As Date = DoDnia.AddDays(1)
        Dim Miesiecy As Integer = CInt(DateDiff(DateInterval.Month, Od, Koniec))
        If Od.AddMonths(Miesiecy) > Koniec Then Miesiecy -= 1
        Dni = CInt(DateDiff(DateInterval.Day, Od.AddMonths(Miesiecy), Koniec))
        Lat = Miesiecy \ 12 : Mies = Miesiecy Mod 12
    End Sub

    ''' <summary>
    ''' Service in other firms (HistoriaZatrudnienia without staz_tafirma) and in the branch
    ''' (staz_branzowy): the stored years, months and days of each period, or its dates when none
    ''' are stored, added up.
    ''' </summary>
    Public Function HistoriaZatrudnieniaObliczStaz(ByVal PracID As Long) As structStaz
        Dim S As New structStaz
        Dim L, M, D, BL, BM, BD As Integer
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT * FROM HistoriaZatrudnienia WHERE prac_id=@id and isnull(staz_tafirma,0)=0", LogicSql.P("@id", PracID)).Rows
            Dim pl As Integer = CInt(ADONET.CorrectNull(R("staz_fl"), 0)), pm As Integer = CInt(ADONET.CorrectNull(R("staz_fm"), 0)), pd As Integer = CInt(ADONET.CorrectNull(R("staz_fd"), 0))
            If pl = 0 AndAlso pm = 0 AndAlso pd = 0 AndAlso Not IsDBNull(R("data_od")) AndAlso Not IsDBNull(R("data_do")) Then
                OkresLatMiesDni(R("data_od"), R("data_do"), pl, pm, pd)
            End If
            L += pl : M += pm : D += pd
            If CBool(ADONET.CorrectNull(R("staz_branzowy"), False)) Then BL += pl : BM += pm : BD += pd
        Next
        KorektaSumLatMiesDni(L, M, D) : KorektaSumLatMiesDni(BL, BM, BD)
        S.NieFirmaLat = L : S.NieFirmaMiesiecy = M : S.NieFirmaDni = D
        S.BranzowyLat = BL : S.BranzowyMiesiecy = BM : S.BranzowyDni = BD
        Return S
    End Function

    ''' <summary>
    ''' Service in this firm up to NaDzien (from dataprzyjecia, or the first contract, to NaDzien
    ''' or the release), stored in staz_fl/fm/fd; the total (staz_l/m/d) is that plus the service
    ''' in other firms, the branch total (staz_brl/brm/brd) plus the branch service. Pokaz reports a
    ''' failure. Returns False when the employee has no date of employment.
    ''' </summary>
    Public Function StazOblicz(ByVal PracID As Long, ByVal NaDzien As Date, Optional ByVal Pokaz As Boolean = False) As Boolean
        Dim Prac As New cPracownik(PracID)
        Dim Od As Date = Prac.DataZatrudnienia
        If Od = Nothing Then
            If Pokaz Then MsgBox("Brak daty zatrudnienia pracownika: " & Prac.Name, MsgBoxStyle.Exclamation, "Staż pracy")
            Return False
        End If
        Dim DoDnia As Date = NaDzien
        Dim Zwolniony As Date = Prac("datazwolnienia", Nothing)
        If Zwolniony <> Nothing AndAlso Zwolniony < DoDnia Then DoDnia = Zwolniony
        Dim FL, FM, FD As Integer
        OkresLatMiesDni(Od, DoDnia, FL, FM, FD)
        Dim Inne As structStaz = HistoriaZatrudnieniaObliczStaz(PracID)
        Dim L As Integer = FL + Inne.NieFirmaLat, M As Integer = FM + Inne.NieFirmaMiesiecy, D As Integer = FD + Inne.NieFirmaDni
        KorektaSumLatMiesDni(L, M, D)
        Dim BL As Integer = FL + Inne.BranzowyLat, BM As Integer = FM + Inne.BranzowyMiesiecy, BD As Integer = FD + Inne.BranzowyDni
        KorektaSumLatMiesDni(BL, BM, BD)
        LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET staz_fl=@fl,staz_fm=@fm,staz_fd=@fd,staz_hzl=@hl,staz_hzm=@hm,staz_hzd=@hd,staz_l=@l,staz_m=@m,staz_d=@d,staz_bl=@bl,staz_bm=@bm,staz_bd=@bd,staz_brl=@brl,staz_brm=@brm,staz_brd=@brd WHERE id=@id", _
            LogicSql.P("@fl", FL), LogicSql.P("@fm", FM), LogicSql.P("@fd", FD), LogicSql.P("@hl", Inne.NieFirmaLat), LogicSql.P("@hm", Inne.NieFirmaMiesiecy), LogicSql.P("@hd", Inne.NieFirmaDni), _
            LogicSql.P("@l", L), LogicSql.P("@m", M), LogicSql.P("@d", D), LogicSql.P("@bl", Inne.BranzowyLat), LogicSql.P("@bm", Inne.BranzowyMiesiecy), LogicSql.P("@bd", Inne.BranzowyDni), _
            LogicSql.P("@brl", BL), LogicSql.P("@brm", BM), LogicSql.P("@brd", BD), LogicSql.P("@id", PracID))
        Return True
    End Function

    ''' <summary>The same for the persons chosen: one (Jeden and its other names), a group, or everybody;
    ''' one person with no ID (0, as the seniority reports pass it) means each person.</summary>
    Public Function StazOblicz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal NaDzien As Date, ByVal Pokaz As Boolean) As Boolean
        If OsobaTyp = enTypWyboruOsoby.Jeden AndAlso ID > 0 Then Return StazOblicz(ID, NaDzien, Pokaz)
        Dim Ok As Boolean = True
        For Each R As DataRow In PracownicyIDFromGroup(IIf(OsobaTyp = enTypWyboruOsoby.Grupa, ID, -1L)).Rows
            Ok = StazOblicz(CLng(R(0)), NaDzien, Pokaz) And Ok
        Next
        Return Ok
    End Function

    ''' <summary>Stores the service in other firms (staz_hzl/hzm/hzd) of the persons chosen.</summary>
    Public Sub HistoriaZatrudnieniaZapiszStaz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long)
        Dim Osoby As New List(Of Long)
        If OsobaTyp = enTypWyboruOsoby.Jeden Then
            Osoby.Add(ID)
        Else
            For Each R As DataRow In PracownicyIDFromGroup(IIf(OsobaTyp = enTypWyboruOsoby.Grupa, ID, -1L)).Rows
                Osoby.Add(CLng(R(0)))
            Next
        End If
        For Each PracID As Long In Osoby
            Dim S As structStaz = HistoriaZatrudnieniaObliczStaz(PracID)
            LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET staz_hzl=@l,staz_hzm=@m,staz_hzd=@d,staz_bl=@bl,staz_bm=@bm,staz_bd=@bd WHERE id=@id", _
                LogicSql.P("@l", S.NieFirmaLat), LogicSql.P("@m", S.NieFirmaMiesiecy), LogicSql.P("@d", S.NieFirmaDni), _
                LogicSql.P("@bl", S.BranzowyLat), LogicSql.P("@bm", S.BranzowyMiesiecy), LogicSql.P("@bd", S.BranzowyDni), LogicSql.P("@id", PracID))
        Next
    End Sub

    ''' <summary>The day after the last period of the employment history (Nothing when none).</summary>
    Public Function HistoriaZatrudnieniaLastDate(ByVal PracID As Long) As Date
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT MAX(data_do) FROM HistoriaZatrudnienia WHERE prac_id=@id", LogicSql.P("@id", PracID))
        If DT.Rows.Count = 0 OrElse IsDBNull(DT.Rows(0)(0)) Then Return Nothing
        Return CDate(DT.Rows(0)(0)).AddDays(1)
    End Function

    Public Function HistoriaZatrudnieniaFirstDate(ByVal PracID As Long) As Date
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT MIN(data_od) FROM HistoriaZatrudnienia WHERE prac_id=@id", LogicSql.P("@id", PracID))
        If DT.Rows.Count = 0 OrElse IsDBNull(DT.Rows(0)(0)) Then Return Nothing
        Return CDate(DT.Rows(0)(0))
    End Function

#End Region

#Region "Umowy - wersje"

    ''' <summary>
    ''' The terms of a contract as they stand now: the contract overlaid with its annexes (rodzaj 3)
    ''' by date; a term an annex leaves empty stays as it was.
    ''' </summary>
    Public Function UmowaIncrementalVersion(ByVal UmowaID As Long) As structUmowaoPrace
        Dim U As structUmowaoPrace = UmowaGet(UmowaID)
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT * FROM pracownicyumowy WHERE umowa_id=@id and rodzaj=3 ORDER BY dataumowy,id", LogicSql.P("@id", UmowaID)).Rows
            Dim A As structUmowaoPrace = UmowaFromRow(R)
            If A.RodzajPracy <> "" Then U.RodzajPracy = A.RodzajPracy
            If A.MiejscePracy <> "" Then U.MiejscePracy = A.MiejscePracy
            If A.WymiarEtatu <> "" Then U.WymiarEtatu = A.WymiarEtatu
            If A.Wynagrodzenie <> "" Then U.Wynagrodzenie = A.Wynagrodzenie
            If A.InneWarunki <> "" Then U.InneWarunki = A.InneWarunki
            If A.GodzinDodatku <> "" Then U.GodzinDodatku = A.GodzinDodatku
            If A.Postanowienia <> "" Then U.Postanowienia = A.Postanowienia
        Next
        Return U
    End Function

    ''' <summary>
    ''' The last annex of the contract that changed the post or the etat (its DataZatrudnienia is
    ''' when the change applies); the contract itself when none did.
    ''' </summary>
    Public Function UmowaIncrementalVersionFindZmianyStanowiskoWymiar(ByVal UmowaID As Long) As structUmowaoPrace
        Dim Ret As structUmowaoPrace = UmowaGet(UmowaID)
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT * FROM pracownicyumowy WHERE umowa_id=@id and rodzaj=3 ORDER BY dataumowy,id", LogicSql.P("@id", UmowaID)).Rows
            Dim A As structUmowaoPrace = UmowaFromRow(R)
            If A.RodzajPracy <> "" OrElse A.WymiarEtatu <> "" Then Ret = A
        Next
        Return Ret
    End Function

    ''' <summary>The posts held in Od..Do, as the work certificate lists them ("stanowisko (etat) od .. do ..; ").</summary>
    Public Function WykonywanaPracaSP(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date) As String
        Dim Ret As String = ""
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT * FROM pracownicyumowy WHERE prac_id=@id and isnull(rodzaj,1) IN (1,3) and (okres_do IS NULL OR okres_do>=@od) and (isnull(okres_od,datazatrudnienia) IS NULL OR isnull(okres_od,datazatrudnienia)<=@do) ORDER BY dataumowy,id", _
                                                 LogicSql.P("@id", PracID), LogicSql.P("@od", Od.Date), LogicSql.P("@do", DoDnia.Date)).Rows
            Dim Stanowisko As String = CStr(ADONET.CorrectNull(R("rodzajpracy"), "")).Trim
            If Stanowisko = "" Then Continue For
            Dim Etat As String = CStr(ADONET.CorrectNull(R("wymiaretatu"), "")).Trim
            Ret &= Stanowisko & IIf(Etat <> "", " (" & Etat & ")", "") & "; "
        Next
        Return Ret
    End Function

    ''' <summary>The open seizures of pay, for the work certificate: "sygnatura, komornik, kwota; " or " brak".</summary>
    Public Function ZajeciaKomorniczeStr(ByVal PracID As Long) As String
        Dim Ret As String = ""
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT * FROM Zajecia_komornicze WHERE prac_id=@id and zamkniecie_sprawy IS NULL ORDER BY datazajecia", LogicSql.P("@id", PracID)).Rows
            Ret &= " sygn. " & CStr(ADONET.CorrectNull(R("sygnatura"), "")).Trim & ", wierzyciel: " & CStr(ADONET.CorrectNull(R("wierzyciel_nazwa"), "")).Trim & _
                   ", kwota: " & Format(CDec(ADONET.CorrectNull(R("wartosc"), 0)), "#,##0.00") & ";"
        Next
        If Ret = "" Then Return " brak"
        Return Ret
    End Function

#End Region

#Region "Badania, szkolenia, dokumenty (kreatory)"

    Public Function BadaniaList() As DataTable
        Return ADONET.GetQuery(ConnectionString, "SELECT id,nazwa AS name FROM badania ORDER BY nazwa", False, "ADO.NET")
    End Function

    Public Function SzkoleniaList() As DataTable
        Return ADONET.GetQuery(ConnectionString, "SELECT id,nazwa AS name FROM szkolenia ORDER BY nazwa", False, "ADO.NET")
    End Function

    Public Function SzkoleniaProwadzacy() As String()
        Dim L As New List(Of String)
        For Each R As DataRow In ADONET.GetQuery(ConnectionString, "SELECT DISTINCT prowadzacy FROM szkolenia WHERE isnull(prowadzacy,'')<>''", False, "ADO.NET").Rows
            L.Add(CStr(R(0)))
        Next
        Return L.ToArray
    End Function

    ''' <summary>Done on DataWykonania, valid for the months of the kind (no term: Nothing).</summary>
    Private Function DataWaznosci(ByVal Tabela As String, ByVal ID As Long, ByVal DataWykonania As Date) As Object
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT okreswaznoscimies FROM " & Tabela & " WHERE id=@id", LogicSql.P("@id", ID))
        If DT.Rows.Count = 0 Then Return Nothing
        Dim Mies As Integer = CInt(ADONET.CorrectNull(DT.Rows(0)(0), 0))
        If Mies <= 0 Then Return Nothing
        Return DataWykonania.AddMonths(Mies)
    End Function

    Public Function BadanieCalculateDataWaznosci(ByVal BadanieID As Long, ByVal DataWykonania As Date) As Object
        Return DataWaznosci("badania", BadanieID, DataWykonania)
    End Function

    Public Function SzkolenieCalculateDataWaznosci(ByVal SzkolenieID As Long, ByVal DataWykonania As Date) As Object
        Return DataWaznosci("szkolenia", SzkolenieID, DataWykonania)
    End Function

    ''' <summary>The employees a wizard works on: one (Jeden and its other names), a group, or everybody.</summary>
    Private Function OsobyWyboru(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long) As List(Of Long)
        Dim L As New List(Of Long)
        If OsobaTyp = enTypWyboruOsoby.Jeden Then
            L.Add(ID)
        Else
            For Each R As DataRow In PracownicyIDFromGroup(IIf(OsobaTyp = enTypWyboruOsoby.Grupa, ID, -1L)).Rows
                L.Add(CLng(R(0)))
            Next
        End If
        Return L
    End Function

    Private Function NowyRekord(ByVal Sql As String, ByVal ParamArray P() As SqlParameter) As Long
        Dim DT As DataTable = LogicSql.Query(ConnectionString, Sql & "; SELECT SCOPE_IDENTITY() AS ID", P)
        If DT.Rows.Count = 0 Then Return 0
        Return CLng(ADONET.CorrectNull(DT.Rows(0)(0), 0))
    End Function

    ''' <summary>A done date of 1.01.2000 or earlier means "not done yet" (the wizards pass it so).</summary>
    Private Shared Function Wykonane(ByVal Data As Date) As Object
        If Data <= New Date(2000, 1, 1) Then Return Nothing
        Return Data
    End Function

    ''' <summary>A new kind of examination, then entered for the persons chosen.</summary>
    Public Sub BadanieWprowadz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal Nazwa As String, ByVal DataRozpoczecia As Date, ByVal Waznosc As Integer, ByVal DataWykonania As Date)
        Dim BadanieID As Long = NowyRekord("INSERT INTO badania (nazwa,okreswaznoscimies,datarozpoczecia) VALUES (@n,@w,@d)", LogicSql.P("@n", Nazwa), LogicSql.P("@w", Waznosc), LogicSql.P("@d", DataRozpoczecia.Date))
        If BadanieID > 0 Then BadanieWprowadz(OsobaTyp, ID, BadanieID, DataWykonania)
    End Sub

    ''' <summary>An examination of an existing kind entered for the persons chosen.</summary>
    Public Sub BadanieWprowadz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal BadanieID As Long, ByVal DataWykonania As Date)
        For Each PracID As Long In OsobyWyboru(OsobaTyp, ID)
            Dim Wyk As Object = Wykonane(DataWykonania)
            LogicSql.Execute(ConnectionString, "INSERT INTO pracownicybadania (prac_id,badanie_id,datawykonania,datawaznosci,onreport) VALUES (@p,@b,@wyk,@waz,1)", _
                LogicSql.P("@p", PracID), LogicSql.P("@b", BadanieID), LogicSql.P("@wyk", Wyk), LogicSql.P("@waz", IIf(Wyk Is Nothing, Nothing, BadanieCalculateDataWaznosci(BadanieID, DataWykonania))))
        Next
    End Sub

    ''' <summary>Marks the examination done on DataWykonania for the persons chosen (their open entries).</summary>
    Public Sub BadanieWprowadzRealizacje(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal BadanieID As Long, ByVal DataWykonania As Date)
        For Each PracID As Long In OsobyWyboru(OsobaTyp, ID)
            LogicSql.Execute(ConnectionString, "UPDATE pracownicybadania SET datawykonania=@wyk,datawaznosci=@waz WHERE prac_id=@p and badanie_id=@b and datawykonania IS NULL", _
                LogicSql.P("@wyk", DataWykonania.Date), LogicSql.P("@waz", BadanieCalculateDataWaznosci(BadanieID, DataWykonania)), LogicSql.P("@p", PracID), LogicSql.P("@b", BadanieID))
        Next
    End Sub

    ''' <summary>For everybody who has the examination open.</summary>
    Public Sub BadanieWprowadzRealizacje(ByVal OsobaTyp As enTypWyboruOsoby, ByVal BadanieID As Long, ByVal DataWykonania As Date)
        LogicSql.Execute(ConnectionString, "UPDATE pracownicybadania SET datawykonania=@wyk,datawaznosci=@waz WHERE badanie_id=@b and datawykonania IS NULL", _
            LogicSql.P("@wyk", DataWykonania.Date), LogicSql.P("@waz", BadanieCalculateDataWaznosci(BadanieID, DataWykonania)), LogicSql.P("@b", BadanieID))
    End Sub

    Public Sub SzkoleniaWprowadz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal Nazwa As String, ByVal Prowadzacy As String, ByVal DataRozpoczecia As Date, ByVal Waznosc As Integer, ByVal DataWykonania As Date, ByVal Ocena As String)
        Dim SzkolenieID As Long = NowyRekord("INSERT INTO szkolenia (nazwa,prowadzacy,okreswaznoscimies,datarozpoczecia) VALUES (@n,@p,@w,@d)", LogicSql.P("@n", Nazwa), LogicSql.P("@p", Prowadzacy), LogicSql.P("@w", Waznosc), LogicSql.P("@d", DataRozpoczecia.Date))
        If SzkolenieID > 0 Then SzkoleniaWprowadz(OsobaTyp, ID, SzkolenieID, DataWykonania, Ocena)
    End Sub

    Public Sub SzkoleniaWprowadz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal SzkolenieID As Long, ByVal DataWykonania As Date, ByVal Ocena As String)
        For Each PracID As Long In OsobyWyboru(OsobaTyp, ID)
            Dim Wyk As Object = Wykonane(DataWykonania)
            LogicSql.Execute(ConnectionString, "INSERT INTO szkoleniapracownicy (prac_id,szkolenie_id,datawykonania,datawaznosci,ocena,onreport) VALUES (@p,@s,@wyk,@waz,@o,1)", _
                LogicSql.P("@p", PracID), LogicSql.P("@s", SzkolenieID), LogicSql.P("@wyk", Wyk), LogicSql.P("@waz", IIf(Wyk Is Nothing, Nothing, SzkolenieCalculateDataWaznosci(SzkolenieID, DataWykonania))), LogicSql.P("@o", Ocena))
        Next
    End Sub

    Public Sub SzkoleniaWprowadzRealizacje(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal SzkolenieID As Long, ByVal DataWykonania As Date, ByVal Ocena As String)
        For Each PracID As Long In OsobyWyboru(OsobaTyp, ID)
            LogicSql.Execute(ConnectionString, "UPDATE szkoleniapracownicy SET datawykonania=@wyk,datawaznosci=@waz,ocena=@o WHERE prac_id=@p and szkolenie_id=@s and datawykonania IS NULL", _
                LogicSql.P("@wyk", DataWykonania.Date), LogicSql.P("@waz", SzkolenieCalculateDataWaznosci(SzkolenieID, DataWykonania)), LogicSql.P("@o", Ocena), LogicSql.P("@p", PracID), LogicSql.P("@s", SzkolenieID))
        Next
    End Sub

    ''' <summary>For everybody who has the training open.</summary>
    Public Sub SzkoleniaWprowadzRealizacje(ByVal OsobaTyp As enTypWyboruOsoby, ByVal SzkolenieID As Long, ByVal DataWykonania As Date, ByVal Ocena As String)
        LogicSql.Execute(ConnectionString, "UPDATE szkoleniapracownicy SET datawykonania=@wyk,datawaznosci=@waz,ocena=@o WHERE szkolenie_id=@s and datawykonania IS NULL", _
            LogicSql.P("@wyk", DataWykonania.Date), LogicSql.P("@waz", SzkolenieCalculateDataWaznosci(SzkolenieID, DataWykonania)), LogicSql.P("@o", Ocena), LogicSql.P("@s", SzkolenieID))
    End Sub

    ''' <summary>A document of the personal file entered for the persons chosen.</summary>
    Public Sub MdPracDokWprowadz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal DokumentID As Long, ByVal Stan As Integer, ByVal DataWystawienia As Object, ByVal DataWaznosci As Object)
        For Each PracID As Long In OsobyWyboru(OsobaTyp, ID)
            ' A document the person already has gets the new state and dates; only a missing one is added.
            Dim Ps() As SqlParameter = {LogicSql.P("@p", PracID), LogicSql.P("@d", DokumentID), LogicSql.P("@s", Stan), LogicSql.P("@w", DataLubNic(DataWystawienia)), LogicSql.P("@z", DataLubNic(DataWaznosci))}
            If LogicSql.Execute(ConnectionString, "UPDATE md_dokumentypracownika SET stan=@s,data_wystawienia=@w,data_waznosci=@z WHERE prac_id=@p AND dok_id=@d", Ps) = 0 Then
                LogicSql.Execute(ConnectionString, "INSERT INTO md_dokumentypracownika (prac_id,dok_id,stan,data_wystawienia,data_waznosci) VALUES (@p,@d,@s,@w,@z)", Ps)
            End If
        Next
    End Sub

    ''' <summary>Every document of a set entered for the persons chosen.</summary>
    Public Sub MdPracZestWprowadz(ByVal OsobaTyp As enTypWyboruOsoby, ByVal ID As Long, ByVal ZestawID As Long, ByVal Stan As Integer, ByVal DataWystawienia As Object, ByVal DataWaznosci As Object)
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT id_dokumentu FROM md_zestawydokumenty WHERE id_zestawu=@z", LogicSql.P("@z", ZestawID)).Rows
            MdPracDokWprowadz(OsobaTyp, ID, CLng(R(0)), Stan, DataWystawienia, DataWaznosci)
        Next
    End Sub

    Private Shared Function DataLubNic(ByVal Wartosc As Object) As Object
        If Wartosc Is Nothing OrElse IsDBNull(Wartosc) OrElse Not IsDate(Wartosc) Then Return Nothing
        Dim D As Date = CDate(Wartosc)
        If D <= New Date(2000, 1, 1) Then Return Nothing
        Return D
    End Function

#End Region

End Class
